' Draws one page of a purchase order for a print job, and is called once per page. It takes one
' page's PrintPageEventArgs. It stacks a letterhead (from TituloFactura), the order and supplier
' blocks, optional payment terms, a column header, and then as many item rows from Objtt as fit.
' The shared fields Cory, CorX, ItemsImpresos, ItemsActuales and Page1 carry position and progress
' from one call to the next, so ItemsImpresos must be 0 before the first page. On the last page it
' adds the totals, the currency note, the amount in words and a barcode, then resets the counters.
' On other pages it writes a continuation note and asks for another page.
Partial Public Class Facturacion


    ''' <summary>
    ''' Each call renders one page; ItemsImpresos is the index of the next Objtt row to draw, so
    ''' rows resume where the previous page stopped.
    ''' </summary>
    Private Sub OrdendeCompra_leg(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim TextoSobrante As String

        Dim printFormatt As New StringFormat()
        Dim fontt As New Font("Arial", 8, FontStyle.Bold)
        ' NoClip format used when text is drawn into a rectangle (address, item description) so it
        ' wraps within the given width.
        Dim cLeftAInr1 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        cLeftAInr1.Alignment = StringAlignment.Near  'Como cLeft
        ' Far alignment makes the X passed to DrawString the right edge of the text, which is how
        ' amounts and the order, date and page lines are right-aligned.
        printFormatt.Alignment = StringAlignment.Far 'Como cRight

        Cory = 20
        ' Left edge is the margin moved 70 units left; the (0 * 10) term adds nothing.
        CorX = ev.MarginBounds.Left + (0 * 10) - 70
        ' TituloFactura returns the Y position below the letterhead, and every later block stacks
        ' downward from it.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))

        ' Width of rules and frames: the margin width plus 140, matching the left shift of 70;
        ' e.g. a 650-wide margin gives 790.
        Dim WmaxLin As Single = ev.MarginBounds.Width + 140
        fontt = New Font("Arial", 12, FontStyle.Bold)
        ' Option flags are compared with 1, so any other value hides the element.
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString("Orden de Compra # " & PedNum1, fontt, Brushes.Black, Plt_Opciones(23), Cory, printFormatt)
            Cory += fontt.GetHeight(ev.Graphics) + 2
        End If

        fontt = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, fontt, Brushes.Black, Plt_Opciones(23), Cory, printFormatt)
        Cory += fontt.GetHeight(ev.Graphics) + 1

        fontt = New Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawString("Página: " & Page1, fontt, Brushes.Black, Plt_Opciones(23), Cory, printFormatt)
        Cory += fontt.GetHeight(ev.Graphics) + 2

        Cory += 2
        CorX = Plt_Opciones(22)
        fontt = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Proveedor", fontt, Brushes.Black, CorX, Cory)
        Cory += fontt.GetHeight(ev.Graphics)

        fontt = New Font("Arial", 10, FontStyle.Bold)

        ev.Graphics.DrawString(IDpais.ToString & ": " & Cii1.ToString & " - " & Clinti1.ToString, fontt, Brushes.Black, CorX, Cory)
        Cory += fontt.GetHeight(ev.Graphics) + 2

        CorX = Plt_Opciones(71)
        fontt = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", fontt, Brushes.Black, CorX, Cory)
        Cory += fontt.GetHeight(ev.Graphics)

        fontt = New Font("Arial", 8, FontStyle.Bold)
        ' Address box is exactly two lines of this font tall; e.g. a 13-unit line height gives 26.
        Dim altoDir As Single = Val(fontt.GetHeight(ev.Graphics)) * 2
        Dim Dir As Rectangle
        ' Box runs from CorX to the widened right edge, so the address wraps inside that width.
        Dir = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 140 - CorX, altoDir)
        ev.Graphics.DrawString(Diri1.ToString.ToUpper(), fontt, Brushes.Black, Dir, cLeftAInr1)
        ' Cory advances by two lines whatever the address length.
        Cory += (altoDir + 2)


        CorX = Plt_Opciones(72)
        fontt = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", fontt, Brushes.Black, CorX, Cory)
        Cory += fontt.GetHeight(ev.Graphics)

        fontt = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(Tili1.ToString & "    " & vendedor1.ToString, fontt, Brushes.Black, CorX, Cory)
        Cory += fontt.GetHeight(ev.Graphics) + 3
        ' Optional payment-terms block, shown when Plt_Opciones(1) is 1.
        If Plt_Opciones(1) = 1 Then
            CorX = Plt_Opciones(22)
            fontt = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("Acuerdos y/o Metodos de Pago", fontt, Brushes.Black, CorX, Cory)
            Cory += fontt.GetHeight(ev.Graphics)

            fontt = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Transportes1.ToString & "    " & CajasBulticos1.ToString & "    " & NdetallesExtras.ToString, fontt, Brushes.Black, CorX, Cory)
            Cory += fontt.GetHeight(ev.Graphics) + 8
        End If


        CorX = ev.MarginBounds.Left + (0 * 10) - 70
        ' Gap before the table is Plt_Opciones(18) lines of whichever font was set last. That is
        ' 10 pt bold if the payment block printed and 9 pt bold otherwise, so the gap size depends
        ' on that flag.
        Cory += fontt.GetHeight(ev.Graphics) * Plt_Opciones(18)


        If Plt_Opciones(58) = 1 Then
            ' Header frame height uses the current font before the header font is chosen.
            ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, WmaxLin, fontt.GetHeight(ev.Graphics) + 2)
        End If
        fontt = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)

        ' Column header prints only when Plt_Opciones(69) is 0; column X positions come from
        ' Plt_Opciones 33–39 and 46, the same positions used for the rows.
        If Plt_Opciones(69) = 0 Then
            Cory += 2

            fontt = New Font("Arial", 7, FontStyle.Bold)
            ev.Graphics.DrawString("Cantidad", fontt, Brushes.Black, Plt_Opciones(33), Cory, printFormatt)
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString("Código", fontt, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            ev.Graphics.DrawString("Descripción", fontt, Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(32) = 1 Then
                ev.Graphics.DrawString(IVApais.ToString, fontt, Brushes.Black, Plt_Opciones(39), Cory, printFormatt)
            End If
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString("Prts", fontt, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            If Plt_Opciones(30) = 1 Then
                ev.Graphics.DrawString("Costo " & MonedaSe.ToString, fontt, Brushes.Black, Plt_Opciones(37), Cory, printFormatt)
            End If
            If Plt_Opciones(31) = 1 Then
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, fontt, Brushes.Black, Plt_Opciones(38), Cory, printFormatt)
            End If
            If Plt_Opciones(45) = 1 Then
                ev.Graphics.DrawString("Tipo", fontt, Brushes.Black, Plt_Opciones(46), Cory)
            End If
            Cory += (fontt.GetHeight(ev.Graphics) + 7)
        End If


        ' The exit test sits at the end, so at least one row is drawn on every page even if Cory
        ' is already near the bottom.
        Do
            ' The regular font created next is disposed again before use; the row is drawn in the
            ' bold font.
            fontt.Dispose()
            fontt = New Font("Arial", 7, FontStyle.Regular)
            Cory += 2

            fontt.Dispose()
            fontt = New Font("Arial", 7, FontStyle.Bold)
            ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value, fontt, Brushes.Black, Plt_Opciones(33), Cory, printFormatt)
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(Objtt(1, ItemsImpresos).Value, fontt, Brushes.Black, Plt_Opciones(34), Cory)
            End If

            Dim alto As Single = fontt.GetHeight(ev.Graphics)
            ' A description longer than Plt_Opciones(42) characters gets a double-height row; e.g.
            ' a limit of 40 and a 55-character text gives two lines. Text needing three or more
            ' lines still gets only two line heights.
            If Len(Objtt(2, ItemsImpresos).Value) > Plt_Opciones(42) Then alto = fontt.GetHeight(ev.Graphics) * 2
            ' Box width is measured from a run of "E" characters as long as the character limit,
            ' so it fits roughly that many characters.
            Dim DescripArticulo As String = StrDup(Plt_Opciones(42), "E")
            Dim MedidaArticulo As SizeF = ev.Graphics.MeasureString(DescripArticulo, fontt)
            Dim Area1 As Rectangle = New Rectangle(Plt_Opciones(35), Cory, MedidaArticulo.Width, alto)
            ev.Graphics.DrawString(Objtt(2, ItemsImpresos).Value, fontt, Brushes.Black, Area1, cLeftAInr1)
            If Plt_Opciones(32) = 1 Then
                ev.Graphics.DrawString(My_Formati(Objtt(10, ItemsImpresos).Value, DecTot, 1) & " %", fontt, Brushes.Black, Plt_Opciones(39), Cory, printFormatt)
            End If
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt(4, ItemsImpresos).Value, fontt, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            If Plt_Opciones(30) = 1 Then
                ev.Graphics.DrawString(My_Formati(Objtt(5, ItemsImpresos).Value, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(37), Cory, printFormatt)
            End If
            If Plt_Opciones(31) = 1 Then
                ev.Graphics.DrawString(My_Formati(Objtt(6, ItemsImpresos).Value, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(38), Cory, printFormatt)
            End If
            If Plt_Opciones(45) = 1 Then
                ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, fontt, Brushes.Black, Plt_Opciones(46), Cory)
            End If
            ' ItemsImpresos counts rows over the whole document; ItemsActuales counts rows on this
            ' page and is used for padding.
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales += 1
            Cory += alto
            ' Stops 85 units above the bottom margin, or once the last row has been drawn. The
            ' counter is incremented before the test, so with MaximoTotal = 9 the rows 0 through 9
            ' are printed; MaximoTotal is the last row index.
            If Cory >= (ev.MarginBounds.Bottom - 85) OrElse ItemsImpresos > MaximoTotal Then Exit Do
        Loop

        ' All rows are done: this page gets the totals. Otherwise the next branch continues the
        ' order on a new page.
        If ItemsImpresos > MaximoTotal Then
            '--- ESTO ES PARA QUE RELLENE LA HOJA BLANCA
            Cory += (Math.Max(0, MaxItems - ItemsActuales) * fontt.GetHeight(ev.Graphics))

            CorX = ev.MarginBounds.Left + (0 * 10) - 70
            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, WmaxLin, Cory)
            End If
            Cory += fontt.GetHeight(ev.Graphics)

            fontt = New Font("Arial", 8, FontStyle.Bold)
            CorX = Plt_Opciones(24)
            ' Saves the top of the totals area so the right-hand amount column can restart at the
            ' same height after the left-hand lines.
            Dim altoX As Integer = Cory
            If Plt_Opciones(4) = 1 Then
                ' Here ItemsImpresos equals the number of rows printed, since it is one past the
                ' last index.
                ev.Graphics.DrawString("Total Items / Renglones: " & ItemsImpresos, fontt, Brushes.Black, CorX, Cory)
                Cory += (fontt.GetHeight(ev.Graphics) + 1)
            End If

            ev.Graphics.DrawString("Total Productos / Articulos: " & mensajeNuevo1.ToString, fontt, Brushes.Black, CorX, Cory)
            Cory += (fontt.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener " & MonedaSe.ToString & ": " & My_Formati(RetIva, DecTot, 1), fontt, Brushes.Black, CorX, Cory)
            Cory += (fontt.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & ": " & My_Formati(RetIslr, DecTot, 1), fontt, Brushes.Black, CorX, Cory)
            Cory += (fontt.GetHeight(ev.Graphics) + 1)
            ' Half of the absolute value of Plt_Opciones(23) shifts CorX; the shifted CorX is the
            ' start point of the rules drawn under the totals.
            Dim tama2 As Int32 = Math.Abs(Plt_Opciones(23)) / 2
            CorX += tama2

            Cory = altoX

            fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, fontt, Brushes.Black, Plt_Opciones(82), Cory)
            fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(montoSub, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(25), Cory, printFormatt)
            Cory += fontt.GetHeight(ev.Graphics) + 2

            ' The exempt line and the second and third rate lines appear only for positive bases;
            ' the first rate line always prints.
            If Be > 0 Then
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, fontt, Brushes.Black, Plt_Opciones(82), Cory)
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(Be, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(84), Cory, printFormatt)
                Cory += fontt.GetHeight(ev.Graphics) + 2
            End If

            fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
            ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(B1, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(82), Cory)
            fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(I1, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(84), Cory, printFormatt)
            Cory += fontt.GetHeight(ev.Graphics) + 2

            If B2 > 0 Then
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(B2, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(82), Cory)
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(I2, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(84), Cory, printFormatt)
                Cory += fontt.GetHeight(ev.Graphics) + 2
            End If
            If B3 > 0 Then
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(B3, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(82), Cory)
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(I3, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(84), Cory, printFormatt)
                Cory += fontt.GetHeight(ev.Graphics) + 2
            End If
            If B4 > 0 Then
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' For the fourth base, the tax name and the amount are drawn as one string at the
                ' amount column.
                ev.Graphics.DrawString("TOTAL " & DevTaxNameSTR(4) & " " & My_Formati(B4, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(84), Cory)
                fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                Cory += fontt.GetHeight(ev.Graphics) + 2
            End If

            fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
            ev.Graphics.DrawString("RETENIDO " & MonedaSe.ToString, fontt, Brushes.Black, Plt_Opciones(82), Cory)
            fontt = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
            ' Retained amount is the sum of both retentions; e.g. 12.50 and 3.00 print as 15.50.
            ev.Graphics.DrawString(My_Formati(RetIva + RetIslr, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(84), Cory, printFormatt)
            Cory += fontt.GetHeight(ev.Graphics) + 2

            fontt = New Font("Arial", Plt_Opciones(53) + 2, FontStyle.Bold)

            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, WmaxLin, Cory)
            End If
            Cory += fontt.GetHeight(ev.Graphics) / 2
            ev.Graphics.DrawString("TOTAL ORDEN " & MonedaSe.ToString, fontt, Brushes.Black, Plt_Opciones(83), Cory)
            fontt = New Font("Arial", Plt_Opciones(53) + 2, FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(MontoApagar1, DecTot, 1), fontt, Brushes.Black, Plt_Opciones(85), Cory, printFormatt)
            ' Space after the grand total is Plt_Opciones(60) lines of the enlarged font.
            Cory += fontt.GetHeight(ev.Graphics) * Plt_Opciones(60)

            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, WmaxLin, Cory)
            End If
            Cory += fontt.GetHeight(ev.Graphics)

            CorX = ev.MarginBounds.Left + (0 * 10) - 70
            fontt = New Font("Arial", 8, FontStyle.Regular)

            ' The national-currency note needs Plt_Opciones(56) set and Mone different from
            ' MonedaSe. The exchange rate is looked up for Monex1 when MonedaSe equals Monex1, and
            ' for Monex2 otherwise.
            If Plt_Opciones(56) = 1 Then
                If Mone.ToString <> MonedaSe.ToString Then
                    If MonedaSe.ToString = Monex1.ToString Then

                        ev.Graphics.DrawString("Total General en Moneda Nacional " & MonedaSe.ToString & " " & My_Formati(MontoApagar1, DecTot, 1) & " Calculado en Base a " & MonedaSe.ToString & " " & DevMonedaValorcambioInternaDBL(Monex1.ToString) & " Por " & MonedaSe.ToString, fontt, Brushes.Black, CorX, Cory)

                    Else
                        ev.Graphics.DrawString("Total General en Moneda Nacional " & MonedaSe.ToString & " " & My_Formati(MontoApagar1, DecTot, 1) & " Calculado en Base a " & MonedaSe.ToString & " " & DevMonedaValorcambioInternaDBL(Monex2.ToString) & " Por " & MonedaSe.ToString, fontt, Brushes.Black, CorX, Cory)

                    End If
                    Cory += (fontt.GetHeight(ev.Graphics) + 2)
                End If
            End If

            If Plt_Opciones(2) = 1 Then
                fontt = New Font("Arial", 9, FontStyle.Bold)
                ' Amount in words from Num2Text, shown when Plt_Opciones(2) is 1.
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(MontoApagar1), fontt, Brushes.Black, CorX, Cory)
                Cory += (fontt.GetHeight(ev.Graphics) + 1)
            End If


            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, WmaxLin, Cory)
            End If
            ' Code 128 barcode of the order number, 100 by 50, roughly centered. Any exception is
            ' swallowed, so a barcode failure leaves the page without the barcode but still
            ' finishes it.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += fontt.GetHeight(ev.Graphics)

                    Dim ancho As Int16 = 100
                    Dim alto As Int16 = 50
                    ' Center offset; e.g. a 650-wide margin gives (710 / 2) − 50 = 305 from CorX.
                    Dim mitX As Int32 = (ev.MarginBounds.Width + 60) / 2 - (ancho / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + mitX, Cory, ancho, alto)
                    Cory += alto
                Catch ex As Exception

                End Try
            End If

            ' Resets the shared position and counters so a later print run starts at row 0 at the
            ' top; Page1 is not reset here.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            '--- continua en la siguiente pagina
            TextoSobrante = "Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página "
            ev.Graphics.DrawString(TextoSobrante, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ItemsActuales = 0
            Cory = 20
            Page1 += 1
            ' Setting HasMorePages tells the print document to raise the page event again; Page1
            ' has already been advanced for the next header.
            ev.HasMorePages = True

        End If


    End Sub

End Class
