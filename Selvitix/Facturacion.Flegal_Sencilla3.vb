' Prints one page of a sales document (invoice, credit note or debit note) as a PrintPage handler,
' drawing a header, a customer block and item rows from the grid Objtt, then totals, tax lines,
' legends and an optional barcode on the last page. Every position and on/off switch comes from an
' index of Plt_Opciones. Paging state lives in fields: ItemsImpresos is the next grid row,
' ItemsActuales the lines used on this page, and CorX/CorY the pen position. The printing
' framework calls the handler again while HasMorePages is True, so the header is redrawn on each
' page and the counters are cleared after the last one.
Imports System.Drawing.Printing

Partial Public Class Facturacion

    'Impresion venezuela
    Private Sub Flegal_Sencilla3(ByVal sender As System.Object, ByVal ev As PrintPageEventArgs)
        ' With Far alignment and a point origin, DrawString ends the text at X, so
        ' Plt_Opciones(23) works as a right edge for every line drawn with Frt.
        Dim Frt As New StringFormat()
        Dim Font As Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' Line spacings come from font sizes: header spacing from option 47 plus 8, item spacing
        ' from option 48 plus 7, and totals spacing from option 53 plus 7. For example, option 47
        ' = 9 gives LIna5 = 17.
        Dim LIna5 As Integer = Plt_Opciones(47) + 8
        Dim Linea6 As Integer = Plt_Opciones(48) + 7
        Dim LIna7 As Integer = Plt_Opciones(53) + 7
        ' FrtIzq is used only with rectangles (address, payment forms, exchange-rate note). Near
        ' alignment left-aligns the wrapped text, and NoClip lets text that is taller than the
        ' rectangle still draw below it.
        Dim FrtIzq As New StringFormat(StringFormatFlags.NoClip)
        Dim alta As Integer

        FrtIzq.Alignment = StringAlignment.Near
        Frt.Alignment = StringAlignment.Far
        ' The start Y is option 17 times 20, so 3 gives 60. The left X sits 70 units left of the
        ' page margin.
        CorY = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70

        'Nuevas funciones de titulo
        CorY = TituloFactura(ev, Plt_Opciones(3), CorY, CorX, Plt_Opciones(9), Plt_Opciones(40), Plt_Opciones(41), Plt_Opciones(44))

        ' Option 0 adds a right-aligned series line in 10 pt bold below the title block.
        If Plt_Opciones(0) = 1 Then
            CorY = CorY + LIna5
            Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Serie " + NserieLocal.ToString, Font, Brushes.Black, Plt_Opciones(23), CorY, Frt)
        End If

        'Nueva impresion punto de Venta
        CorY += LIna5
        Dim cab As String
        Dim cade2 As String
        cab = ""
        ' The text in Plt_Datos(1) is appended to the document label only when option 11 is 1.
        If Plt_Opciones(11) = 1 Then
            cab = Plt_Datos(1)

        End If
        Dim cade As String
        Dim NumDMX As String
        cade = ModMain.DocSTR.ToString + " "
        cade2 = ModMain.NFacturaGeneral
        ' EtipoDoc chooses the label and the number: 1 is a credit note, 2 a debit note, and any
        ' other value an invoice built from DocSTR and NFacturaGeneral.
        If EtipoDoc = 1 Then
            cade = "Nota de Crédito " + cab
            cade2 = ModMain.NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            cade = "Nota de Débito " + cab
            cade2 = ModMain.NDebitogeneral
        Else
            cade = ModMain.DocSTR.ToString + " " + cab
            cade2 = ModMain.NFacturaGeneral
        End If
        ' Zero-pads the number to option 19 digits, so 8 digits turns "1234" into "00001234". A
        ' non-numeric number, or an option value of 0, leaves it as it is.
        If Plt_Opciones(19) > 0 And IsNumeric(cade2) = True Then
            NumDMX = Format(Val(cade2), StrDup(Plt_Opciones(19), "0"))
            cade2 = NumDMX
        End If

        'Nro documento Afectado
        Dim NumDMXAFECTADO As String
        Dim cade3 As String
        cade3 = NdocAfectado1.ToString
        ' The affected-document number is padded the same way and is used only in the linkage
        ' sentence printed for notes.
        If Plt_Opciones(19) > 0 And IsNumeric(cade3) = True Then
            NumDMXAFECTADO = Format(Val(cade3), StrDup(Plt_Opciones(19), "0"))
            cade3 = NumDMXAFECTADO
        End If
        Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim cade4 As String
        cade4 = ""
        ' With digital invoicing on and a non-empty control number, the control number is added to
        ' the title text, and a gray italic note naming ImpFact is drawn one header line above it.
        If ModMain.UsingDigInvoice = True And ModMain.NControlft <> "" Then
            cade4 = "    Nro. Control: " + ModMain.NControlft
            Dim CorYaalfrente As Integer
            CorYaalfrente = Cory - LIna5
            Font = New System.Drawing.Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " + ModMain.ImpFact.ToString, Font, Brushes.Gray, Plt_Opciones(23), CorYaalfrente, Frt)
            Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        End If
        ' The title and the control number are drawn only when option 8 is 1. The Y still advances
        ' either way.
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(cade + cade2 + cade4, Font, Brushes.Black, Plt_Opciones(23), Cory, Frt)
        End If

        CorY += LIna5 + 5
        Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString, Font, Brushes.Black, Plt_Opciones(23), Cory, Frt)
        'Cliente
        CorY += LIna5
        Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ' Drawn without a StringFormat, so the customer name starts at column 22 plus 85.
        ev.Graphics.DrawString(Clinti1.ToString, Font, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        'Direccion
        CorY += LIna5 * 2
        Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ' The address wraps inside a box that starts at column 22 plus 85 and ends 5 units before
        ' the right edge (option 23), and is two font sizes tall. With options 22 = 50 and 23 =
        ' 700, it is 560 wide from X = 135. The Y then advances three font sizes.
        Dim rectp As Rectangle = New Rectangle(Plt_Opciones(22) + 85, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Plt_Opciones(47) * 2)
        ev.Graphics.DrawString(Diri1.ToString, New System.Drawing.Font("Arial", Plt_Opciones(47)), Brushes.Black, rectp, FrtIzq)
        CorY += Plt_Opciones(47) * 3
        'codigo del cliente
        Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(Cii1.ToString, Font, Brushes.Black, Plt_Opciones(22) + 85, Cory)

        ' alta is the X offset of the right-hand column of the customer block (seller label,
        ' email), measured from column 22.
        alta = 420

        ' In VB, comparing a String with Nothing using <> treats Nothing as "", so this is a
        ' non-empty test. The label ends at the offset, and the name, cut to 25 characters, starts
        ' 5 units to its right.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Vendedor:", Font, Brushes.Black, Plt_Opciones(22) + alta, Cory, Frt)

            Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(vendedor1.ToString, 25), Font, Brushes.Black, Plt_Opciones(22) + (alta + 5), Cory)

        End If
        ' Advances one and a half header lines before the phone/email row.
        CorY += LIna5 * 1.5
        'Telefono

        If Tili1.ToString <> Nothing Then
            Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ' The phone goes in the left column and the email in the right one, each cut to 30
            ' characters.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Tili1.ToString, 30), Font, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        End If

        If Icorreo1.ToString <> Nothing Then
            Font = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Icorreo1.ToString, 30), Font, Brushes.Black, Plt_Opciones(22) + (alta + 10), Cory)
        End If

        CorY += LIna5
        ' Invoices show the payment terms, with the due date when on credit. Notes show instead a
        ' sentence linking them to the padded affected document and its date. Both use the bold
        ' header font set above.
        If EtipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("Condición de Pago: CREDITO" + ",   Vence: " + FechaVence1.ToString, Font, Brushes.Black, Plt_Opciones(23), Cory, Frt)
            Else
                ev.Graphics.DrawString("Condición de Pago: CONTADO", Font, Brushes.Black, Plt_Opciones(23), Cory, Frt)
            End If

        Else
            ev.Graphics.DrawString(cade + " Vinculada a la " + ModMain.DocSTR.ToString + " " + cade3 + ", de Fecha: " + FechaAfecta1.ToString, Font, Brushes.Black, Plt_Opciones(23), Cory, Frt)
        End If

        CorY += LIna5
        Dim PintadoSerial As Boolean
        PintadoSerial = False
        'PRODUCTOS
        alta = 80
        CorY += LIna5
        ' Option 18 inserts that many blank header lines before the first item row.
        CorY += LIna5 * Plt_Opciones(18)
        ' Each pass prints grid rows starting at row ItemsImpresos, which carries over from the
        ' previous page. ItemsActuales counts printed lines on this page, and the loop stops when
        ' it reaches or passes MaxItems or when the row index passes MaximoTotal. One row can use up
        ' to five lines: its own line, a wrapped description, a lot line and two serial lines.
        While ItemsActuales < MaxItems
            ' Rows are indexed from 0, and MaximoTotal is the last row index printed. The check
            ' sits at the top, so a row that takes several lines is never split across pages.
            If ItemsImpresos > MaximoTotal Then
                Exit While
            End If
            ' The item font (option 48) is rebuilt for each row.
            Font.Dispose()
            Font = New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            Dim Piezadibujo = False
            Dim IMPRMS As String
            ' A quantity above zero marks a product row. Rows with zero quantity print only the
            ' description, the extra column, lots and serials, and Piezadibujo records which kind
            ' of row this is for the code column.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                IMPRMS = ""
                ' Option 49 appends the text of column 6 to the quantity. Column 22 replaces it
                ' when column 23 holds a value greater than 1.
                If Plt_Opciones(49) = 1 Then
                    IMPRMS = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then
                        IMPRMS = "  " & Objtt(22, ItemsImpresos).Value
                    End If

                End If
                Piezadibujo = True
                ' The quantity is right-aligned so that it ends at column 33.
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & IMPRMS, Font, Brushes.Black, Plt_Opciones(33), Cory, Frt)

            End If
            If Plt_Opciones(27) = 1 And Piezadibujo = True Then
                ' The product code is cut to 15 characters and shown only for product rows.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt(1, ItemsImpresos).Value, 15), Font, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            Dim LOTES As String
            LOTES = ""
            If Plt_Opciones(10) = 1 Then
                ' The lot text is built only when both columns 18 and 19 are non-empty.
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    LOTES = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            Dim textos As String
            textos = Objtt(2, ItemsImpresos).Value
            ' Only the exact lowercase and uppercase forms are replaced, so "Total" prints
            ' unchanged. The wrapped second line gets the same replacement.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(textos.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), Font, Brushes.Black, Plt_Opciones(35), Cory)
            ' A description longer than option 42 characters gets a second line with the next
            ' chunk, and text past twice the limit is not printed. With a limit of 40, a
            ' 95-character text prints characters 1–40 and then 41–80. The Y has already moved, so
            ' the price columns below land on the second line.
            If textos.Length > Plt_Opciones(42) Then
                ItemsActuales = ItemsActuales + 1
                Cory += Linea6
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(textos.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), Font, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, Font, Brushes.Black, Plt_Opciones(36), Cory)
            End If

            ' Price, discount and tax columns are drawn only for product rows.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                If Plt_Opciones(30) = 1 Then
                    ' Each amount is passed through ModMain.LTmonedaCH with LocalVmoneda1 and
                    ' MonedaSe, then formatted with thousands separators and two decimals.
                    ev.Graphics.DrawString(Format(ModMain.LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(37), Cory, Frt)
                End If

                ' The two alternate-currency price columns appear only when the selected currency
                ' MonedaSe equals Mone. Each one uses its own currency's rate from
                ' DevMonedaValorcambioDeCobroDBL.
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then
                        ev.Graphics.DrawString(My_Formati(ModMain.LTmonedaCH(ModMain.DevMonedaValorcambioDeCobroDBL(Monex1.ToString), Objtt(3, ItemsImpresos).Value, Monex1.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(14), Cory, Frt)
                    End If
                    If Plt_Opciones(13) = 1 Then
                        ev.Graphics.DrawString(My_Formati(ModMain.LTmonedaCH(ModMain.DevMonedaValorcambioDeCobroDBL(Monex2.ToString), Objtt(3, ItemsImpresos).Value, Monex2.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(15), Cory, Frt)
                    End If
                End If

                If Plt_Opciones(31) = 1 Then
                    ev.Graphics.DrawString(Format(ModMain.LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(38), Cory, Frt)
                End If

                ' IsNumeric guards CDbl, so a blank or text value in column 16 is skipped instead
                ' of raising. A value of 5 prints as "05.00".
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                        ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), Font, Brushes.Black, Plt_Opciones(51), Cory)
                    End If
                End If
            End If
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim COD As Double
                    ' The tax cell shows "(E)" when DevTaxNowValorDbl returns zero or less for the
                    ' code in column 5, and otherwise shows the formatted value.
                    COD = ModMain.DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim CO As String
                    CO = "(E)"
                    If COD > 0 Then
                        CO = ModMain.My_Formati(COD, ModMain.DecTot, 0)
                    End If
                    ev.Graphics.DrawString(CO, Font, Brushes.Black, Plt_Opciones(39), Cory, Frt)
                End If
            End If

            ' The lot line goes below the row, is cut to 90 characters, and counts as one page
            ' line.
            If LOTES <> "" Then
                CorY += Linea6
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(LOTES, 90), Font, Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales = ItemsActuales + 1
            End If
            'SERIALES
            If ModMain.Serfact = False And ModMain.PREPARAsERIAL = False Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    CorY += Linea6
                    Dim Cades As String
                    Cades = "S/N: " + Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Cades, 90), Font, Brushes.Black, Plt_Opciones(35), Cory)
                    ItemsActuales = ItemsActuales + 1
                    If Cades.Length > 90 Then
                        CorY += Linea6
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(Cades, 91, 90), Font, Brushes.Black, Plt_Opciones(35), Cory)
                        ItemsActuales = ItemsActuales + 1
                    End If
                End If
            End If
            ' Moves to the next grid row and counts the row's own line, so one row can use one to
            ' five page lines.
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1
            CorY += Linea6
        End While

        ' The discount-coupon line is drawn after the item rows on every page, not only the last
        ' one.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CuponDesco.ToString, 90), Font, Brushes.Black, Plt_Opciones(35), Cory)
            CorY += Linea6
        End If

        ' This is the last page once the row index has passed MaximoTotal. Only then are totals
        ' and legends printed, the counters reset and HasMorePages set to False.
        If ItemsImpresos > MaximoTotal Then
            ' Pads the Y down to where MaxItems lines would end, so the totals always start at the
            ' same height. With MaxItems 20, 12 lines used and Linea6 = 16, the Y moves 128
            ' further.
            CorY += Math.Max(0, MaxItems - ItemsActuales) * Linea6
            Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            If Plt_Opciones(4) = 1 Then
                ' At this point ItemsImpresos is MaximoTotal + 1, which is the count of rows from
                ' index 0, including text-only rows.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, Font, Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Option 55 controls the whole money block. The legends, messages and barcode after it
            ' print either way.
            If Plt_Opciones(55) = 1 Then
                If Plt_Opciones(1) = 1 Then
                    CorY += LIna5
                    ' The box width is 800 minus option 25 plus 300, so option 25 = 700 gives 400.
                    ' The box is 20 high and uses a 6 pt font.
                    Dim rectpb As Rectangle = New Rectangle(Plt_Opciones(24), Cory, 800 - Val(Plt_Opciones(25)) + 300, 20)
                    Font = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString("Forma de Pago/Cobro: " + MontosPagos1.ToString, Font, Brushes.Black, rectpb, FrtIzq)
                    CorY += 22
                End If

                CorY += LIna5
                Dim RET As Integer
                RET = Cory
                If RetIva > 0 Then
                End If

                If RetIslr > 0 Then
                End If
                Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ' The discount text sits on the left, and montoSub is right-aligned at column 25
                ' on the same row.
                ev.Graphics.DrawString("Descuentos " & prdes1 & " %  " & Mone.ToString & " " & ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Val(Plt_Opciones(24)), Cory)

                Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(ModMain.LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                CorY += LIna7
                ' The surcharge row appears only when the surcharge total is above zero.
                If Tot_Recargo1 > 0 Then
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(Format(ModMain.LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                    CorY += LIna7
                End If

                ' The alternate-currency totals use their own Y, 15 units apart, and CorY then
                ' moves below them. The next row is drawn below the last of them.
                If Plt_Opciones(59) > 0 Then
                    ' Each enabled, non-empty alternate currency gets one line with MontoApagar1
                    ' converted at that currency's rate.
                    If MonedaSe.ToString = Mone.ToString Then
                        Dim CorYAlt As Integer
                        CorYAlt = Cory
                        Dim FontDo As System.Drawing.Font
                        FontDo = New System.Drawing.Font("Arial", 7, FontStyle.Bold)
                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex1.ToString + " " + ModMain.My_Formati(ModMain.LTmonedaCH(ModMain.DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1, Monex1.ToString), ModMain.DecTot, 1), FontDo, Brushes.Black, Plt_Opciones(24), CorYAlt)
                            CorYAlt = CorYAlt + 15
                        End If

                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex2.ToString + " " + ModMain.My_Formati(ModMain.LTmonedaCH(ModMain.DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), ModMain.DecTot, 1), FontDo, Brushes.Black, Plt_Opciones(24), CorYAlt)
                            CorYAlt = CorYAlt + 15
                        End If
                        Cory = CorYAlt
                    End If
                End If

                Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ' This row holds the exempt total on the left, the first tax label and base
                ' (smaller font, padded with 39 spaces, ending 150 units before column 25), and
                ' the first tax amount at column 25.
                ev.Graphics.DrawString("TOTAL EXENTO     " + MonedaSe.ToString + " " + My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Val(Plt_Opciones(24)), Cory)

                Font = New System.Drawing.Font("Arial", Plt_Opciones(53) - 2, FontStyle.Regular)

                ev.Graphics.DrawString(ModMain.Iva1 & Space(39) & My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(25) - 150, Cory, Frt)

                Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Mone.ToString + " " + My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                CorY += LIna7
                ' The second and third rates each take two rows, base then tax, and appear only
                ' when their base is above zero.
                If B2 > 0 Then
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva2 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                    CorY += LIna7
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                    CorY += LIna7
                End If

                If B3 > 0 Then
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva3 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                    CorY += LIna7
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                    CorY += LIna7
                End If

                ' The fourth base prints as a single row named by DevTaxNameSTR(4), with no tax
                ' amount row.
                If B4 > 0 Then
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("BASE IMPONIBLE " + ModMain.DevTaxNameSTR(4), Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Font = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), ModMain.DecTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                    CorY += LIna7
                End If

                Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
                ' The grand total is right-aligned in 12 pt bold. Option 60 sets how many totals
                ' lines to skip after it, so 2 skips two.
                ev.Graphics.DrawString(Format(ModMain.LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, Frt)
                CorY += LIna7 * Plt_Opciones(60)

                'Coletilla acumulada Taza de cambio
                If Plt_Opciones(56) = 1 Then
                    CorY += LIna7
                    Dim rectc As Rectangle = New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)
                    Font = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                    ' ColetillaTasaCambio builds the note from the total, the first base and tax,
                    ' the exempt amount and LocalTaxIGTF. It wraps in a box 40 high, but the Y
                    ' moves only 20 afterward.
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), Font, Brushes.Black, rectc, FrtIzq)
                    CorY += 20
                End If

                If Plt_Opciones(2) = 1 Then
                    CorY += LIna5
                    Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
                    ' The amount in words is formatted with DecTot and flag 0, then passed to
                    ' Num2Text.
                    ev.Graphics.DrawString("Son " + MonedaSe.ToString + " " + Num2Text(My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), ModMain.DecTot, 0)), Font, Brushes.Black, Plt_Opciones(24), Cory)

                End If
            End If
            'Parte nueva de condiciones libres de Venezuela
            Dim leyendafiscal As String
            ' The Venezuelan free-form legend is drawn at CorX, while the messages below it use
            ' column 24.
            leyendafiscal = DevolverLeyendaformlIbreVzla()
            If leyendafiscal <> "" Then
                CorY += LIna7
                Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(leyendafiscal, Font, Brushes.Black, CorX, CorY)
            End If

            ' Each optional message gets its own line and is skipped when empty.
            If FisMsgDynamic.ToString <> Nothing Then
                CorY += LIna5
                Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, Font, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If mensajeNuevo1.ToString <> Nothing Then
                CorY += LIna5
                Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, Font, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If ModMain.MensajeEnFacturayNotas.ToString <> Nothing Then
                CorY += LIna5
                Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(ModMain.MensajeEnFacturayNotas.ToString, Font, Brushes.Black, Plt_Opciones(24), Cory)
            End If


            If Plt_Opciones(16) = 1 Then

                Try
                    CorY += LIna5
                    Dim wWi As Int16 = 100
                    Dim wHi As Int16 = 50
                    ' Centers a 100×50 barcode: with a margin width of 650, XX = (650 + 60) / 2 −
                    ' 50 = 305, added to CorX. Any exception while building or drawing it only
                    ' leaves the barcode out.
                    Dim XX As Integer = ((ev.MarginBounds.Width + 60) / 2) - (wWi / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + XX, Cory, wWi, wHi)

                Catch ex As Exception
                End Try

            End If
            'Esta parte cero los contadores de lineas Importante
            '20-12-2017
            ItemsImpresos = 0
            ' Clearing the counters and coordinates lets the next print of this form start again
            ' at row 0 with a fresh page.
            ItemsActuales = 0
            CorX = 0
            Cory = 0

            ' Ends the print job after this page.
            ev.HasMorePages = False
        Else
            ' With option 4, non-final pages show how many rows have printed so far and a
            ' continuation note.
            If Plt_Opciones(4) = 1 Then
                CorY = CorY + LIna5
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Only the page line count and the Y are cleared. ItemsImpresos is kept, so the next
            ' call resumes at the next grid row.
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If

    End Sub

End Class
