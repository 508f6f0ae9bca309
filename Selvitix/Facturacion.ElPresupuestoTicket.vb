' Prints a quote ("Presupuesto") on narrow ticket paper, one page per PrintPage event. Each call
' draws a header: optional title, store message, quote number, date, client and seller. It then
' draws item rows read from Objtt until the page margin or the last item is reached. The vertical
' cursor Cory and the row index ItemsImpresos are held outside the method, so when HasMorePages is
' set the next call resumes at the first unprinted row. Totals, messages and the barcode are drawn
' only on the page that prints the last row, and then the cursor and index are reset.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Drawing
Imports More

Partial Public Class Facturacion
    ''' <summary>
    ''' Handles a PrintDocument PrintPage event, which is raised again for each page while
    ''' ev.HasMorePages is True. The whole body runs again on each page, so continuation pages
    ''' repeat the header block above the next item rows.
    ''' </summary>
    Private Sub ElPresupuestoTicket(sender As Object, ev As PrintPageEventArgs)

        Dim fuente As String = "Arial"

        Dim font As New Font(fuente, 8, FontStyle.Bold)

        ' With Far alignment at a point, text ends at that x. Drawing at AnchoTotal therefore
        ' right-aligns amounts against the ticket's right edge. Center and Near are used with
        ' rectangles.
        Dim drawFormatRight As New StringFormat
        Dim drawFormatCenter As New StringFormat(StringFormatFlags.NoClip)
        Dim drawFormatLeft As New StringFormat(StringFormatFlags.NoClip)
        drawFormatCenter.Alignment = StringAlignment.Center
        drawFormatLeft.Alignment = StringAlignment.Near
        drawFormatRight.Alignment = StringAlignment.Far

        ' The top offset is Plt_Opciones(17) steps of 20 units. For example, a value of 3 starts
        ' drawing at y = 60. The same formula resets the cursor when a new page begins.
        Cory = Plt_Opciones(17) * 20
        CorX = 0


        ' TamanoLetra is the character budget per line used to truncate and wrap text, and
        ' AnchoTotal is the drawing width. Type 0 gives 280 wide with 40 characters and type 1
        ' gives 190 with 30. Any other type keeps the 280/40 defaults.
        Dim TamanoLetra As Integer = 40
        Dim AnchoTotal = 280
        If TipoTicket = 0 Then
            AnchoTotal = 280
            TamanoLetra = 40
        ElseIf TipoTicket = 1 Then
            AnchoTotal = 190
            TamanoLetra = 30
        End If
        If Plt_Opciones(3) = 1 Then


            ' The title routine draws from the current cursor and returns the y position below
            ' what it drew, which becomes the new cursor.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, TamanoLetra, AnchoTotal, Val(Plt_Opciones(44)))

        End If


        Dim Mensajetienda As Rectangle

        ' Only store messages of two or more characters are printed.
        If mensajeNuevo1.Length > 1 Then
            Dim ka As Integer
            Dim llb As Integer
            Dim ent As Integer
            Dim MensajeAreprintAr = Len(mensajeNuevo1.ToString)

            ' Estimates how many lines the message needs at TamanoLetra characters per line. For a
            ' 50-character message with TamanoLetra 40, the counter reaches 40 at index 40 (ka 1),
            ' and index 50 equals the length (ka 2). The increment after the loop then gives 3. An
            ' exactly 40-character message gives 2.
            For llb = 0 To MensajeAreprintAr
                If ent = TamanoLetra Or llb = mensajeNuevo1.ToString.Length Then
                    ka = ka + 1
                    ent = 0
                Else
                    ent = ent + 1
                End If
            Next
            ka = ka + 1
            font = New Font("Arial", 9, FontStyle.Regular)
            ' The rectangle reserves ka lines of the 9-point font, and DrawString wraps and
            ' centres the text inside it. The cursor then moves by the full reserved height, not
            ' by the lines actually used.
            Mensajetienda = New Rectangle(CorX, Cory, AnchoTotal, ka * font.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeNuevo1.ToString, font, Brushes.Black, Mensajetienda, drawFormatCenter)

            Cory += ka * font.GetHeight(ev.Graphics)
        End If

        font = New Font(fuente, 9, FontStyle.Bold)
        Dim formato As String = ""

        If Plt_Opciones(11) = 1 Then
            formato = Plt_Datos(1)
        End If
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Presupuesto " & PedNum1, TamanoLetra), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
        End If

        ' The cursor advances whether or not option 8 drew the quote number, so the layout below
        ' does not shift.
        Cory += font.GetHeight(ev.Graphics) + 2


        font = New Font(fuente, 8, FontStyle.Regular)
        ' The date line is always printed, right-aligned and cut to TamanoLetra characters.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Fecha: " & FechaEmite1.ToString, TamanoLetra), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)


        Cory += font.GetHeight(ev.Graphics) + 2
        ' In Visual Basic, comparing a string with Nothing treats Nothing as an empty string, so
        ' this check and the similar ones below test for non-empty text. Without a client name the
        ' whole client block is skipped.
        If Clinti1.ToString <> Nothing Then
            font = New Font(fuente, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ClienteSTR.ToString, TamanoLetra), font, Brushes.Black, 0, Cory)

            Cory += font.GetHeight(ev.Graphics) + 2
            font = New Font(fuente, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Clinti1.ToString.ToUpper, TamanoLetra), font, Brushes.Black, 0, Cory)

            Cory += font.GetHeight(ev.Graphics) + 2

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & " " & Cii1.ToString.ToUpper, TamanoLetra), font, Brushes.Black, 0, Cory)

            Cory += font.GetHeight(ev.Graphics) + 2
            If Diri1.ToString <> Nothing Then
                font = New Font(fuente, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Dirección: " & Diri1.ToString, TamanoLetra), font, Brushes.Black, 0, Cory)

                Cory += font.GetHeight(ev.Graphics) + 2
                ' "Dirección: " takes 11 characters, so the first line holds TamanoLetra - 11
                ' address characters and Mid continues at the next one. With TamanoLetra 40,
                ' characters 1–29 go on the first line and 30–69 on the second; anything past that
                ' is not drawn.
                If Microsoft.VisualBasic.Len(Diri1.ToString) > TamanoLetra - 11 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(Diri1.ToString, TamanoLetra - 10, TamanoLetra), font, Brushes.Black, 0, Cory)

                    Cory += font.GetHeight(ev.Graphics)
                End If
            End If
            If Tili1.ToString <> Nothing Then
                font = New Font(fuente, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Teléfono: " & Tili1.ToString, TamanoLetra), font, Brushes.Black, 0, Cory)

                Cory += font.GetHeight(ev.Graphics) + 2
            End If
        End If

        font = New Font(fuente, 8, FontStyle.Regular)

        ' And evaluates both sides, and the seller line needs both a non-empty seller and option 5
        ' set to 1.
        If vendedor1.ToString() <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Vendedor: " & vendedor1.ToString, TamanoLetra), font, Brushes.Black, 0, Cory)
            Cory += font.GetHeight(ev.Graphics) + 2
        End If

        ev.Graphics.DrawLine(Pens.Black, 0, Cory, AnchoTotal, Cory)
        Dim espacioRect As Rectangle = New Rectangle(0, Cory, AnchoTotal, 5)

        font = New Font(fuente, 7, FontStyle.Bold)
        Dim tit1 = "Descripción"
        ev.Graphics.DrawString(tit1, font, Brushes.Black, 0, Cory)

        ' Option 31 controls the price column: this header and the right-aligned amount on each
        ' row in the loop.
        If Plt_Opciones(31) = 1 Then

            ev.Graphics.DrawString("PRECIOS " & MonedaSe.ToString, font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)

        End If


        Cory += font.GetHeight(ev.Graphics)
        Dim strTAM As String
        Dim StrCAN As Double
        Dim STRPRE As String
        font = New Font(fuente, 8, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, 0, Cory, AnchoTotal, Cory)

        Cory += 2

        ' Each pass prints one row, index ItemsImpresos, reading cells as Objtt(column, row).
        ' MaximoTotal is the last row index to print, so the check at the top also stops at once
        ' when nothing is left.
        Do


            'Detalle
            If ItemsImpresos > MaximoTotal Then
                Exit Do
            End If

            Dim strtit As String = ""
            ' A lot line is built only when option 10 is on and columns 14 and 15 both hold text.
            If Plt_Opciones(10) = 1 Then
                If CStr(Objtt(14, ItemsImpresos).Value) <> "" And CStr(Objtt(15, ItemsImpresos).Value) <> "" Then
                    strtit = "Lote # " & Objtt(14, ItemsImpresos).Value & "-" & Objtt(15, ItemsImpresos).Value
                End If
            End If


            Dim strSERIAL As String = ""
            If Plt_Opciones(27) = 1 Then
                strSERIAL = Objtt(1, ItemsImpresos).Value & " "
            End If
            strTAM = strSERIAL & Objtt(2, ItemsImpresos).Value
            StrCAN = CDbl(Objtt(4, ItemsImpresos).Value)
            ' The first line of a row shows columns 0 and 6, then "X", the currency and column 4
            ' formatted by My_Formati with DecTot. CDbl raises an exception if column 4 is not
            ' numeric.
            STRPRE = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(StrCAN, DecTot)
            ev.Graphics.DrawString(STRPRE, font, Brushes.Black, 0, Cory)

            Cory += font.GetHeight(ev.Graphics)

            'Muestro Precio Unitario en Otra Moneda de Cambio

            If MonedaSe.ToString = Mone.ToString Then


                ' These lines appear only when the quote's currency equals Mone. Option 12 shows
                ' the column 4 unit price converted to Monex1, and option 13 shows it in Monex2.
                ' Each conversion uses the rate returned by DevMonedaValorcambioDeCobroDBL.
                Dim mensajePrecioBol As String

                If Plt_Opciones(12) = 1 Then
                    mensajePrecioBol = "Precio Unitario en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), StrCAN, Monex1.ToString()), DecTot)
                    ev.Graphics.DrawString(mensajePrecioBol, font, Brushes.Black, 0, Cory)

                    Cory += font.GetHeight(ev.Graphics)
                End If
                If Plt_Opciones(13) = 1 Then
                    Dim mensajePrecioDol = "Precio Unitario en " & Monex2.ToString() & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), StrCAN, Monex2.ToString()), DecTot)
                    ev.Graphics.DrawString(mensajePrecioDol, font, Brushes.Black, 0, Cory)

                    Cory += font.GetHeight(ev.Graphics)
                End If
            End If
            ' The description's first line gets TamanoLetra - 14 characters, padded with spaces
            ' and cut to that width, leaving room for the right-aligned amount. That is 26
            ' characters at 40 and 16 at 30.
            Dim LarTip As Int16 = TamanoLetra - 14
            Dim strNOM As String = Microsoft.VisualBasic.Left(strTAM + Microsoft.VisualBasic.Space(LarTip), LarTip)
            ev.Graphics.DrawString(strNOM, font, Brushes.Black, 0, Cory)
            If Plt_Opciones(31) = 1 Then
                Dim Totaltit As String = My_Formati(Objtt(5, ItemsImpresos).Value, DecTot)
                ev.Graphics.DrawString(Totaltit, font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
            End If

            ' A longer description continues on one more line from character LarTip + 1, up to
            ' TamanoLetra characters. At 40 that is characters 27–66, and the rest is dropped.
            If strTAM.Length > LarTip Then
                Cory += font.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(strTAM, LarTip + 1, TamanoLetra), font, Brushes.Black, 0, Cory)
            End If
            If strtit <> "" Then
                Cory += font.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(strtit, TamanoLetra), font, Brushes.Black, 0, Cory)
                ' ItemsActuales is increased for each extra lot line drawn.
                ItemsActuales += 1
            End If
            ' IsNumeric guards the CDbl conversion, so an empty or non-numeric discount cell skips
            ' the discount line. Format with "00.00" pads, so 5 prints as 05.00.
            If IsNumeric(Objtt(16, ItemsImpresos).Value) Then

                If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                    Cory += font.GetHeight(ev.Graphics)
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("** Descuento ** " & Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), TamanoLetra), font, Brushes.Black, 0, Cory)
                End If
            End If
            ' Adds a 2-unit gap between rows. The page-break test below runs only after a whole
            ' row, so a row that starts above ev.MarginBounds.Bottom may run past it.
            Cory += font.GetHeight(ev.Graphics) + 2

            ItemsImpresos += 1


        Loop Until Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > MaximoTotal

        ' The non-invoice notice is drawn in light gray in a centred two-line box on every page,
        ' including pages that only continue the item list.
        Dim MensajePrecioV As Rectangle = New Rectangle(0, Cory, AnchoTotal, font.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString("PRESUPUESTO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", font, Brushes.LightGray, MensajePrecioV, drawFormatCenter)

        Cory += font.GetHeight(ev.Graphics) * 2

        ev.Graphics.DrawLine(Pens.Black, 0, Cory, AnchoTotal, Cory)


        ' Totals appear only once every row has been printed; otherwise the Else branch requests
        ' another page.
        If ItemsImpresos > MaximoTotal Then


            If Plt_Opciones(4) = 1 Then
                font = New Font(fuente, 6, FontStyle.Bold)
                ' After the loop ItemsImpresos equals MaximoTotal + 1, which is the row count when
                ' rows start at 0. For MaximoTotal 4 it prints Total Items 5.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, font, Brushes.Black, 0, Cory)
                Cory += font.GetHeight(ev.Graphics)
                font = New Font(fuente, 8, FontStyle.Regular)
            End If
            ' Option 55 gates the whole totals block, including the TOTAL line, the amount in
            ' words and the exchange-rate note. Each line puts a 7-point bold label at the left
            ' and an 8-point amount right-aligned at AnchoTotal, then advances by the 8-point
            ' height.
            If Plt_Opciones(55) = 1 Then
                Cory += 2
                font = New Font(fuente, 7, FontStyle.Bold)
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString(), font, Brushes.Black, 0, Cory)
                font = New Font(fuente, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(montoSub, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                Cory += font.GetHeight(ev.Graphics)
                ' Withholding, discount, surcharge and exempt lines appear only for amounts above
                ' zero.
                If RetIva > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Monto " & IVApais.ToString() & " a Retener " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(RetIva, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If
                If RetIslr > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(RetIslr, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If
                If Tot_Desc1 > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(Tot_Desc1, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If
                If Tot_Recargo1 > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(Tot_Recargo1, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If

                If Be > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(Be, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If

                ' For each of the three rates, the base and tax lines print only when the tax I1,
                ' I2 or I3 is above zero, so a rate with a base but no tax is not listed. The
                ' fourth base B4 is checked on its own amount and named by DevTaxNameSTR(4).
                If I1 > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(B1, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)


                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(I1, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If
                If I2 > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(B2, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)

                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(I2, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If
                If I3 > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(B3, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)

                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(I3, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)

                End If
                If B4 > 0 Then
                    font = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & DevTaxNameSTR(4) & " " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                    font = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(B4, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                    Cory += font.GetHeight(ev.Graphics)
                End If
                font = New Font(fuente, 10, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, font, Brushes.Black, 0, Cory)
                font = New Font(fuente, 10, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(MontoApagar1, DecTot), font, Brushes.Black, AnchoTotal, Cory, drawFormatRight)
                font = New Font(fuente, 7, FontStyle.Regular)
                ' After the total, the cursor drops Plt_Opciones(60) extra lines plus two more,
                ' all measured with the 7-point font, before the separator rule.
                Cory += font.GetHeight(ev.Graphics) * Plt_Opciones(60)
                Cory += font.GetHeight(ev.Graphics)
                Cory += font.GetHeight(ev.Graphics)
                ev.Graphics.DrawLine(Pens.Black, 0, Cory, AnchoTotal, Cory)

                If Plt_Opciones(2) = 1 Then
                    font = New Font(fuente, 7, FontStyle.Regular)
                    Dim RectFinal As Rectangle = New Rectangle(CorX, Cory, AnchoTotal, font.GetHeight(ev.Graphics) * 2)
                    ' Num2Text gives MontoApagar1 in words inside a left-aligned two-line box.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(MontoApagar1), font, Brushes.Black, RectFinal, drawFormatLeft)
                    Cory += font.GetHeight(ev.Graphics) * 2
                End If

                If Plt_Opciones(56) = 1 Then

                    Cory += font.GetHeight(ev.Graphics)
                    ' The amounts start in the quote's currency. When that differs from Mone they
                    ' are converted with LocalVmoneda1, which is fetched once when zero and then
                    ' kept for later calls.
                    Dim MontoFinal As Double = MontoApagar1
                    Dim MontoLocalBase1 As Double = B1
                    Dim MontoLocalimpuesto1 As Double = I1
                    Dim MontoLocalExento As Double = Be
                    Dim MontoLocalTaxIGTF As Double = LocalTaxIGTF
                    If MonedaSe.ToString <> Mone.ToString Then
                        If LocalVmoneda1 = 0 Then
                            LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)
                        End If
                        MontoFinal = PriceInDifMoneyUPS(MontoApagar1, LocalVmoneda1)
                        MontoLocalBase1 = PriceInDifMoneyUPS(B1, LocalVmoneda1)
                        MontoLocalimpuesto1 = PriceInDifMoneyUPS(I1, LocalVmoneda1)
                        MontoLocalExento = PriceInDifMoneyUPS(Be, LocalVmoneda1)
                        MontoLocalTaxIGTF = PriceInDifMoneyUPS(LocalTaxIGTF, LocalVmoneda1)
                    End If
                    Dim ColetillaT As String = ColetillaTasaCambio(MontoFinal, MontoLocalBase1, MontoLocalimpuesto1, MontoLocalExento, MontoLocalTaxIGTF)

                    ' The note box grows with text length: up to 60 characters gets 20 units,
                    ' 61–80 gets 40 and over 80 gets 60.
                    Dim LineasC As Int32 = 20
                    If ColetillaT.Length > 60 Then
                        LineasC = 40
                    End If
                    If ColetillaT.Length > 80 Then
                        LineasC = 60
                    End If
                    Dim ColectillaRec As Rectangle = New Rectangle(0, Cory, AnchoTotal, LineasC)
                    font = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaT, font, Brushes.Black, ColectillaRec, drawFormatCenter)
                    ' The full box height is added to Cory.
                    Cory += LineasC
                End If

            End If

            ' The fiscal message, notes and barcode sit outside option 55 but still print only on
            ' the final page.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += font.GetHeight(ev.Graphics)
                font = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString(), font, Brushes.Black, 0, Cory)
                Cory += font.GetHeight(ev.Graphics)
            End If
            If MensajeEnFacturayNotas.ToString() <> "" Then

                Dim ka As Integer
                Dim llb As Integer
                Dim ent As Integer
                ' Uses the same line estimate as the store message: TamanoLetra characters per
                ' line plus a spare line, in a centred 9-point box.
                Dim MensajeAreprintAr = Len(MensajeEnFacturayNotas.ToString)

                For llb = 0 To MensajeAreprintAr
                    If ent = TamanoLetra Or llb = MensajeEnFacturayNotas.ToString.Length Then
                        ka = ka + 1
                        ent = 0
                    Else
                        ent = ent + 1
                    End If
                Next
                ka = ka + 1
                font = New Font("Arial", 9, FontStyle.Regular)
                Dim MensajeNotas As Rectangle = New Rectangle(CorX, Cory, AnchoTotal, ka * font.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, font, Brushes.Black, MensajeNotas, drawFormatCenter)

                Cory += ka * font.GetHeight(ev.Graphics)

            End If

            If Plt_Opciones(16) = 1 Then

                ' The 100 by 50 barcode is centred in AnchoTotal, at x = 90 for width 280 and 45
                ' for 190. Any exception is swallowed so the page still finishes, but the cursor
                ' then skips the 50-unit advance.
                Try
                    Cory += font.GetHeight(ev.Graphics)
                    Dim Ancho As Int16 = 100
                    Dim Alto As Int16 = 50
                    Dim Centro As Int32 = (AnchoTotal / 2) - (Ancho / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + Centro, Cory, Ancho, Alto)
                    Cory += Alto

                Catch ex As Exception

                End Try
            End If
            ' Feeds Plt_Opciones(21) blank lines, then draws a "-" so the page has content at the
            ' end of that feed.
            Cory += Val(Plt_Opciones(21)) * font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", font, Brushes.Black, 0, Cory)
            ' Resetting the row index and cursor and clearing HasMorePages ends the job and leaves
            ' these fields ready for the next quote.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False

        Else

            ' On a page break the cursor returns to the top offset while ItemsImpresos keeps its
            ' value. The next PrintPage call then redraws the header and continues from the first
            ' unprinted row.
            font = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
    End Sub

End Class
