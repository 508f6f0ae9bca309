' Prints one page of a sales document (invoice, credit note or debit note) as a PrintPage handler.
' It draws the header through TituloFactura, a title with a zero-padded number, the customer block
' and then the item rows of Objtt, starting at row ItemsImpresos. Positions, fonts and on/off
' switches come from Plt_Opciones, and the class fields Cory, CorX, ItemsImpresos and
' ItemsActuales carry the cursor and row counters between calls. When the last row has been drawn,
' the page gets the totals, legends, messages and an optional barcode, the counters are reset and
' HasMorePages is False. Otherwise a continuation note may be printed, only the per-page counters
' are reset and HasMorePages is True, so the next call resumes at the same row and redraws the
' header.
Partial Public Class Facturacion
    Private Sub Flegal_Sencilla5(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' drecha is right-aligned, so every DrawString that uses it treats the given X (mostly
        ' Plt_Opciones(23) and the column positions) as the right edge of the text.
        Dim drecha As New StringFormat()
        Dim dfont As New Font("Arial", 8, FontStyle.Bold)
        ' Despite its name, dcentro aligns text to the near (left) side; it is used for text laid
        ' out inside rectangles, and NoClip lets glyphs extend past the rectangle.
        Dim dcentro As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        dcentro.Alignment = StringAlignment.Near
        drecha.Alignment = StringAlignment.Far
        ' The starting Y is Plt_Opciones(17) steps of 20 units, e.g. 3 gives 60; TituloFactura
        ' receives this value and returns the Y below the header it draws.
        Cory = Plt_Opciones(17) * 20

        ' CorX sits 70 units left of the left margin; it is passed to TituloFactura and is also
        ' the left edge of the optional border drawn around the totals.
        CorX = ev.MarginBounds.Left - 70
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        ' TopeInicial keeps the Y just below the header; on the final page it is overwritten with
        ' the top of the totals area before the border is drawn.
        Dim TopeInicial As Integer = Cory
        ' With Plt_Opciones(0) set, the series line is drawn one line lower in a larger font, and
        ' the following advance then uses that 10-point height instead of the 8-point one.
        If Plt_Opciones(0) = 1 Then
            Cory += dfont.GetHeight(ev.Graphics)
            dfont = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString, dfont, Brushes.Black, Plt_Opciones(23), Cory, drecha)

        End If
        Cory += dfont.GetHeight(ev.Graphics)


        ' The payment text from Plt_Datos(1) is appended to the title only when Plt_Opciones(11)
        ' is 1.
        Dim pagos As String = ""
        If Plt_Opciones(11) = 1 Then pagos = Plt_Datos(1)
        Dim auxTD As String = DocSTR.ToString & " "
        Dim auxNRODOCU As String = ModMain.NFacturaGeneral
        ' EtipoDoc picks both the title and which document counter is shown: 1 gives a credit note
        ' with NCreditoGeneral, 2 a debit note with NDebitogeneral, and any other value DocSTR
        ' with NFacturaGeneral.
        If EtipoDoc = 1 Then
            auxTD = "Nota de Crédito " & pagos : auxNRODOCU = ModMain.NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            auxTD = "Nota de Débito " & pagos : auxNRODOCU = ModMain.NDebitogeneral
        Else
            auxTD = DocSTR.ToString & " " & pagos : auxNRODOCU = ModMain.NFacturaGeneral
        End If

        ' Numeric document numbers are left-padded with zeros to Plt_Opciones(19) digits, e.g.
        ' "123" with 6 becomes "000123"; non-numeric values and a setting of 0 leave the text
        ' unchanged.
        If Plt_Opciones(19) > 0 And IsNumeric(auxNRODOCU) Then
            Dim mm As String = Format(Val(auxNRODOCU), StrDup(Plt_Opciones(19), "0"))
            auxNRODOCU = mm
        End If
        ' The affected document number gets the same padding; it only appears in the linkage text
        ' printed for credit and debit notes.
        Dim var_af As String = NdocAfectado1.ToString
        If Plt_Opciones(19) > 0 And IsNumeric(var_af) Then
            Dim mm As String = Format(Val(var_af), StrDup(Plt_Opciones(19), "0"))
            var_af = mm
        End If
        Dim Ncntrl As String = ""
        ' With digital invoicing and a control number, the number is appended to the title, and a
        ' gray note is placed one line of the current font above the title Y, which is the series
        ' row when the series is printed.
        If ModMain.UsingDigInvoice And NControlft <> "" Then
            Ncntrl = "    Nro. Control: " & ModMain.NControlft
            Dim tycntrl As Integer = Cory - dfont.GetHeight(ev.Graphics)
            dfont = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " & ModMain.ImpFact.ToString, dfont, Brushes.Gray, Plt_Opciones(23), tycntrl, drecha)
        End If

        dfont = New Font("Arial", 11, FontStyle.Bold)
        ' Cory only moves past the title when the title is actually printed, so turning
        ' Plt_Opciones(8) off pulls the whole customer block up.
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(auxTD & auxNRODOCU & Ncntrl, dfont, Brushes.Black, Plt_Opciones(23), Cory, drecha)
            Cory += dfont.GetHeight(ev.Graphics) + 5
        End If

        ' TOPEINICIO is a separate cursor for the right-hand column (order, seller, packages,
        ' transport); it starts at the same Y as the customer block on the left and never moves
        ' Cory.
        Dim TOPEINICIO As Single = Cory
        If Plt_Opciones(61) = 1 Then
            ev.Graphics.DrawString("Pedido Nro. " & PedNum1, dfont, Brushes.Black, Plt_Opciones(23), TOPEINICIO, drecha)
            TOPEINICIO += dfont.GetHeight(ev.Graphics)
        End If
        ' In Visual Basic a string compared with Nothing is compared with an empty string, so this
        ' only checks that the seller text is not empty, besides the Plt_Opciones(5) switch.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            dfont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Vendedor: " & Strings.Left(vendedor1.ToString, 25), dfont, Brushes.Black, Plt_Opciones(23), TOPEINICIO, drecha)
            TOPEINICIO += dfont.GetHeight(ev.Graphics)
        End If
        If Plt_Opciones(6) = 1 Then
            ' The packages line is limited to plain documents (EtipoDoc 0), never credit or debit
            ' notes.
            If CajasBulticos1.ToString <> "" And EtipoDoc = 0 Then
                dfont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Bultos:" & Strings.Left(CajasBulticos1.ToString, 25), dfont, Brushes.Black, Plt_Opciones(23), TOPEINICIO, drecha)
                TOPEINICIO += dfont.GetHeight(ev.Graphics)
            End If
        End If
        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> Nothing Then
                dfont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Transporte: " & Strings.Left(Transportes1.ToString, 50), dfont, Brushes.Black, Plt_Opciones(23), TOPEINICIO, drecha)
                TOPEINICIO += dfont.GetHeight(ev.Graphics)
            End If
        End If
        ' The customer name is laid out in a 300-unit-wide box at Plt_Opciones(22), two lines of
        ' the current font tall, so long names wrap onto a second line.
        Dim nw As Single = 300
        Dim Rc As New Rectangle(Plt_Opciones(22), Cory, nw, dfont.GetHeight(ev.Graphics) * 2)
        dfont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(Clinti1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, CType(Rc, RectangleF), dcentro)

        ' The cursor skips three lines of the Plt_Opciones(47) font after the name box before the
        ' address.
        Cory += dfont.GetHeight(ev.Graphics) * 3
        Dim strtelf As String = ""
        If Tili1.ToString <> Nothing Then
            strtelf = "Telefono:" & Strings.Left(Tili1.ToString, 30)
        End If
        ' Address and phone share one three-line box separated by a line break; the phone part is
        ' empty when Tili1 is empty, and the cursor then skips four lines.
        Dim strdirecc As String = Diri1.ToString & vbNewLine & strtelf
        dfont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        Rc = New Rectangle(Plt_Opciones(22), Cory, nw, dfont.GetHeight(ev.Graphics) * 3)
        ev.Graphics.DrawString(strdirecc, New Font("Arial", Plt_Opciones(47)), Brushes.Black, CType(Rc, RectangleF), dcentro)
        Cory += dfont.GetHeight(ev.Graphics) * 4
        dfont = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        Rc = New Rectangle(Plt_Opciones(22), Cory, nw, dfont.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(IDpais.ToString & ":" & Cii1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, CType(Rc, RectangleF), dcentro)
        ' After the identification line two lines are skipped, leaving one blank line before the
        ' date row.
        Cory += dfont.GetHeight(ev.Graphics) * 2
        dfont = New Font("Arial", Plt_Opciones(47) + 2, FontStyle.Regular)
        ' The date is left-aligned at Plt_Opciones(22), while the right side of the same row shows
        ' either the payment condition (plain documents) or, for notes, the linked document number
        ' and its date.
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, dfont, Brushes.Black, Plt_Opciones(22), Cory)
        If EtipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("Condición de Pago: CREDITO,   Vence: " & FechaVence1.ToString, dfont, Brushes.Black, Plt_Opciones(23), Cory, drecha)
            Else
                ev.Graphics.DrawString("Condición de Pago: CONTADO", dfont, Brushes.Black, Plt_Opciones(23), Cory, drecha)
            End If
        Else
            dfont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString(auxTD & " Vinculada a la " & DocSTR.ToString & " " & var_af & ", de Fecha: " & FechaAfecta1.ToString, dfont, Brushes.Black, Plt_Opciones(23), Cory, drecha)
        End If
        ' Plt_Opciones(18) sets the number of blank lines between the date row and the first item,
        ' and one more line is always added.
        Cory += dfont.GetHeight(ev.Graphics) * Plt_Opciones(18)
        Cory += dfont.GetHeight(ev.Graphics)


        ' ItemsActuales counts the printed lines used on this page and MaxItems caps them, while
        ' ItemsImpresos is the grid row index that persists across pages. For example, with
        ' MaxItems 3 and MaximoTotal 4 (rows 0 to 4), the first page prints rows 0 to 2 and stops
        ' on the line limit; the second prints rows 3 and 4 and leaves through the row check with
        ' ItemsImpresos at 5.
        While ItemsActuales < MaxItems
            ' Desde aqui valido cuando no quepa todos los item en una sola pagina
            If ItemsImpresos > MaximoTotal Then
                Exit While
            End If
            '--------------------------------------------------------------------
            dfont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            Dim strtercero As String = ""
            ' The "(**) " marker only appears when the document has an amount for third parties
            ' and the row's column 27 is 1; a legend for it is printed in the totals block.
            If MontoApagaraTerceros > 0 Then
                If Val(Objtt(27, ItemsImpresos).Value) = 1 Then strtercero = "(**) "
            End If


            '1- Cantidades
            Dim QuSt As Object = False
            ' Quantity, serial, prices, line total and tax are only printed for rows with a
            ' positive quantity in column 0; other rows show just description, code and their
            ' extra lines.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                Dim signlnot As String = ""
                If Plt_Opciones(49) = 1 Then
                    ' With Plt_Opciones(49) the unit from column 6 follows the quantity, replaced
                    ' by column 22 when column 23 holds a number above 1.
                    signlnot = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then signlnot = "  " & Objtt(22, ItemsImpresos).Value
                End If
                QuSt = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & signlnot, dfont, Brushes.Black, Plt_Opciones(33), Cory, drecha)
            End If

            '2- Serial
            If Plt_Opciones(27) = 1 And QuSt = True Then
                ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), dfont, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            ' Lote array(18,ii)="Lote A/F" : array(19,ii)="Expira"
            Dim strLOTE As String = ""
            If Plt_Opciones(10) = 1 Then
                ' A lot line is built only when both column 18 and column 19 are filled, and it is
                ' printed below the row.
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    strLOTE = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If

            '3- Descripción
            Dim strDSCplus As String = ""
            ' Comparison binds tighter than Not, so the demo prefix is added when Ltrue is False
            ' and LdemoX is not 2.
            If Not Ltrue And Not LdemoX = 2 Then strDSCplus = "VERSIÓN DEMOSTRATIVA "
            Dim strDSC As String = strtercero & strDSCplus & Objtt(2, ItemsImpresos).Value
            ' Only the exact lowercase and uppercase spellings are altered, e.g. "Subtotal"
            ' becomes "Subt*tal" while "Total" is left as it is.
            strDSC = strDSC.Replace("total", "t*tal").Replace("TOTAL", "T*TAL")

            ' The description width is the measured width of Plt_Opciones(42) letters "E"; a
            ' description longer than that many characters gets a two-line box (e.g. a
            ' 55-character text with a setting of 40), and bisalto later consumes an extra printed
            ' line.
            Dim longi As String = StrDup(Plt_Opciones(42), "E")
            Dim SizDsc As SizeF = ev.Graphics.MeasureString(longi, dfont)
            Dim alto1 As Single = dfont.GetHeight(ev.Graphics)
            Dim bisalto As Boolean = False
            If strDSC.Length > Plt_Opciones(42) Then
                alto1 = dfont.GetHeight(ev.Graphics) * 2
                bisalto = True
            End If
            Rc = New Rectangle(Plt_Opciones(35), Cory, SizDsc.Width, alto1)
            ev.Graphics.DrawString(strDSC, dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)


            '4- Código
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, dfont, Brushes.Black, Plt_Opciones(36), Cory)
            End If

            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                '5- Unitario
                Dim mpu As Double = Objtt(3, ItemsImpresos).Value, mpuLocal As Double, AlicuotaF As Double
                ' Without a per-line discount the unit price and line total come straight from
                ' columns 3 and 4; the discount branch below replaces both.
                mpuLocal = mpu : AlicuotaF = Objtt(4, ItemsImpresos).Value

                ' Money values are converted through LTmonedaCH with LocalVmoneda1 and the
                ' document currency, then formatted with My_Formati using DecTot decimals.
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, mpu, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(37), Cory, drecha)

                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    ' Column 16 is a discount percentage: with price 100, 10 % and quantity 3,
                    ' Mpalic is 10, mpuLocal 90 and AlicuotaF 270, each passed through My_Formati
                    ' with DecTot.
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                        Dim palic As Double = Objtt(16, ItemsImpresos).Value

                        Dim Mpalic As Double = My_Formati((mpu * palic) / 100, DecTot, 0)
                        mpuLocal = My_Formati(mpu - Mpalic, DecTot, 0)
                        Dim strMPuLDH As String = My_Formati(Objtt(16, ItemsImpresos).Value, DecTot, 1) & "%   " & My_Formati(LTmonedaCH(LocalVmoneda1, mpuLocal, MonedaSe.ToString), DecTot, 1)
                        AlicuotaF = My_Formati(mpuLocal * CDbl(Objtt(0, ItemsImpresos).Value), DecTot, 0)
                        ' The percent-and-net-price text uses a smaller font of half
                        ' Plt_Opciones(48) plus 2; CInt rounds halves to even, so 9 gives 4 + 2 =
                        ' 6. The font stays this size for the secondary-currency prices until it
                        ' is reset before the line total.
                        dfont = New Font("Arial", CInt(Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(strMPuLDH, dfont, Brushes.Black, Plt_Opciones(51), Cory, drecha)

                    End If
                End If
                ' Unit prices in Monex1 and Monex2 are only shown when the document currency
                ' equals Mone, and they use the discounted mpuLocal converted with
                ' DevMonedaValorcambioDeCobroDBL.
                If MonedaSe.ToString = Mone.ToString Then

                    '5.bb- Unitario en mone 2
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), mpuLocal, Monex1.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(14), Cory, drecha)

                    '5.b- Unitario mone 3 en la intersccion
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), mpuLocal, Monex2.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(15), Cory, drecha)

                End If

                ' The regular item font is restored here so the line total and later columns are
                ' not drawn in the reduced discount font.
                dfont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                '6 -Total
                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, AlicuotaF, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(38), Cory, drecha)

            End If


            '7 - Alícuota
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    ' A rate of zero or below prints "(E)" instead of a number.
                    Dim AlicuotaIva As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim strIVA As String = "(E)"
                    If AlicuotaIva > 0 Then strIVA = My_Formati(AlicuotaIva, DecTot, 0)
                    ev.Graphics.DrawString(strIVA, dfont, Brushes.Black, Plt_Opciones(39), Cory, drecha)
                End If
            End If

            '8 - Caja
            If Plt_Opciones(45) = 1 Then
                If CDbl(Objtt(38, ItemsImpresos).Value) > 0 Then
                    ' CStr(CDbl(...)) drops trailing zeros and grouping, e.g. "2.50" prints as
                    ' 2.5.
                    ev.Graphics.DrawString(CStr(CDbl(Objtt(38, ItemsImpresos).Value)), dfont, Brushes.Black, Plt_Opciones(46), Cory, drecha)
                End If
            End If
            ' A two-line description uses an extra printed line, which is counted against MaxItems
            ' and moved past on the page.
            If bisalto Then
                ItemsActuales += 1
                Cory += dfont.GetHeight(ev.Graphics)
            End If


            ' The lot line is drawn one line lower at the description column and also counts
            ' against MaxItems.
            If strLOTE <> "" Then
                Cory += dfont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Strings.Left(strLOTE, 90), dfont, Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If


            '9 - Número de Serie x Linea
            If Serfact = False Then
                ' Per-row serial numbers are printed only when neither Serfact nor PREPARAsERIAL
                ' is set.
                If PREPARAsERIAL = False Then

                    If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                        Cory += dfont.GetHeight(ev.Graphics)
                        ' Serials in column 10 are separated by "#", shown as two spaces, e.g.
                        ' "A1#B2" prints as "S/N: A1  B2". The text is split into chunks of 90
                        ' characters over at most two lines, so anything past 180 characters is
                        ' not printed.
                        Dim strSeriales As String = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                        ev.Graphics.DrawString(Strings.Left(strSeriales, 90), dfont, Brushes.Black, Plt_Opciones(35), Cory)
                        ItemsActuales += 1
                        If strSeriales.Length > 90 Then
                            Cory += dfont.GetHeight(ev.Graphics)
                            ev.Graphics.DrawString(Mid(strSeriales, 91, 90), dfont, Brushes.Black, Plt_Opciones(35), Cory)
                            ItemsActuales += 1
                        End If
                    End If
                End If
            End If

            '------ Aqui validoo
            ItemsImpresos += 1
            ' Every row consumes at least one printed line whatever it showed, which keeps
            ' ItemsActuales in step with Cory.
            ItemsActuales += 1
            Cory += dfont.GetHeight(ev.Graphics)
            '--validoo
        End While

        ' The coupon text is drawn after the rows on every page, including pages that continue.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), dfont, Brushes.Black, Plt_Opciones(35), Cory)
            Cory += dfont.GetHeight(ev.Graphics)
        End If

        ' Getting here with ItemsImpresos past MaximoTotal means every row has been printed, so
        ' this is the last page.
        If ItemsImpresos > MaximoTotal Then
            ' The cursor is padded by the unused line slots so the totals start at the same height
            ' however many rows were printed, e.g. MaxItems 20, 12 lines used and a 14-unit line
            ' height add 112 units.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * dfont.GetHeight(ev.Graphics)
            dfont = New Font("Arial", 8, FontStyle.Bold)


            ' TopeInicial now marks the top of the totals area for the optional border.
            TopeInicial = Cory - 1
            Dim PagX As Integer = 0
            Dim Ytab2 As Integer = Cory
            Dim PagW As Integer = 800


            ' The whole totals block, with its legends and signature line, depends on
            ' Plt_Opciones(55); the messages and barcode that follow it are drawn either way.
            If Plt_Opciones(55) = 1 Then
                Dim PagWf As Integer = Plt_Opciones(54) - 50
                If Plt_Opciones(1) = 1 Then

                    Cory += dfont.GetHeight(ev.Graphics)
                    Dim Rc2 As New Rectangle(Plt_Opciones(24), Cory, PagWf, 50)
                    dfont = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString("Forma de Pago/Cobro: " & MontosPagos1.ToString, dfont, Brushes.Black, CType(Rc2, RectangleF), dcentro)

                End If
                Cory += dfont.GetHeight(ev.Graphics)

                ' PagY2 is the left-column cursor for the payment text, third-party notes and
                ' retentions, while Cory keeps moving down the right-hand totals; both start at
                ' the same Y so the two columns run side by side.
                Dim PagY2 As Integer = Cory
                If MontoApagaraTerceros > 0 Then
                    dfont = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
                    Dim Desc133 As String = "(**)  Venta por cuenta de Terceros"
                    Rc = New Rectangle(Plt_Opciones(24), PagY2, PagWf, PagY2)
                    dfont = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(Desc133, dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)
                    PagY2 += dfont.GetHeight(ev.Graphics)

                    dfont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    Rc = New Rectangle(Plt_Opciones(24), PagY2, PagWf, PagY2 + dfont.GetHeight(ev.Graphics))
                    dfont = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(ClienteSTR.ToString & ": " & clintiTercerosSTR.ToString & " - " & IDpais.ToString & ": " & ciiTercerosStr.ToString, dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)
                    PagY2 += dfont.GetHeight(ev.Graphics) * 2

                    dfont = New Font("Arial", 6, FontStyle.Regular)
                    Rc = New Rectangle(Plt_Opciones(24), PagY2, PagWf, PagY2 + dfont.GetHeight(ev.Graphics))
                    dfont = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(nmensajeterceros, dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)
                    PagY2 += dfont.GetHeight(ev.Graphics) * 2
                End If


                If RetIva > 0 Then
                    ev.Graphics.DrawString("Retención " & IVApais.ToString & " " & Mone.ToString & "   " & My_Formati(RetIva, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), PagY2)
                    ' Retention lines use a fixed step of 18 units instead of a font height.
                    PagY2 += 18
                End If
                If RetIslr > 0 Then
                    ev.Graphics.DrawString("Retención ISLR " & Mone.ToString & "   " & My_Formati(RetIslr, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), PagY2)
                    PagY2 += 18
                End If


                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' Each totals row draws the label at Plt_Opciones(54) and a bold amount
                ' right-aligned at Plt_Opciones(25), then moves Cory one line down.
                ev.Graphics.DrawString("Sub Total ", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ' Sub total, discounts, surcharges and the grand totals use a fixed "#,##0.00"
                ' pattern, whereas the tax rows are formatted with My_Formati and DecTot.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                Cory += dfont.GetHeight(ev.Graphics)

                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The discount row is always printed, even for a zero amount; the surcharge row
                ' below appears only when Tot_Recargo1 is positive.
                ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                Cory += dfont.GetHeight(ev.Graphics)

                If Tot_Recargo1 > 0 Then
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics)
                End If

                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString Then
                        ' intliita is its own cursor at the left column with a 15-unit step, so
                        ' the converted grand totals in Monex1 and Monex2 do not push the
                        ' right-hand totals down.
                        Dim intliita As Integer = Cory
                        Dim strCOTIZA As Font = New Font("Arial", 7, FontStyle.Bold)
                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1, Monex1.ToString), DecTot, 1), strCOTIZA, Brushes.Black, Plt_Opciones(24), intliita)
                            intliita += 15
                        End If
                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex2.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), DecTot, 1), strCOTIZA, Brushes.Black, Plt_Opciones(24), intliita)
                        End If
                    End If
                End If


                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The exempt row and the Iva1 base and tax rows are always printed; the rows for
                ' Iva2 and Iva3 follow only when B2 and B3 are positive.
                ev.Graphics.DrawString("Total Exento ", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                Cory += dfont.GetHeight(ev.Graphics)

                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                Cory += dfont.GetHeight(ev.Graphics)

                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                Cory += dfont.GetHeight(ev.Graphics)


                If B2 > 0 Then
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics)

                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics)
                End If
                If B3 > 0 Then
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics)

                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics)
                End If

                If B4 > 0 Then
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ' This row takes its label from DevTaxNameSTR(4) and prints a single amount.
                    ev.Graphics.DrawString(DevTaxNameSTR(4), dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics)
                End If

                ' With a third-party amount, the document's own total is shown first and then the
                ' third-party breakdown, each ending in its own total. The own total subtracts the
                ' third-party amount and DevCalculoTotalIGTF(LocalTaxIGTF): with MontoApagar1
                ' 1,000, third parties 200 and 30 from the IGTF call, it prints 770.
                If MontoApagaraTerceros > 0 Then
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics) + 2
                    ' The separator is drawn 4 units above the new cursor, between the own total
                    ' and the third-party heading, spanning from the label column to the amount
                    ' column.
                    ev.Graphics.DrawLine(Pens.Black, Plt_Opciones(54), Cory - 4, Plt_Opciones(25), Cory - 4)

                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += dfont.GetHeight(ev.Graphics)

                    ' Each third-party row is printed only when its own value is positive.
                    If Bet > 0 Then
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Total Exento ", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)
                    End If

                    If B1t > 0 Then
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)

                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)
                    End If
                    If B2t > 0 Then
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)

                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)
                    End If
                    If B3t > 0 Then
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)

                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)
                    End If

                    If B4t > 0 Then
                        ' Unlike the other rows, the label of this row uses a fixed 8-point font.
                        dfont = New Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), dfont, Brushes.Black, Plt_Opciones(54), Cory)
                        dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                        Cory += dfont.GetHeight(ev.Graphics)
                    End If

                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString), "#,##0.00"), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics)
                End If

                ev.Graphics.DrawString("TOTAL Operación " & MonedaSe.ToString, dfont, Brushes.Black, Plt_Opciones(54), Cory)
                ' The operation total leaves out only the IGTF amount; with the numbers above it
                ' prints 970, and the large figure drawn below shows the full 1,000.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                Cory += dfont.GetHeight(ev.Graphics)

                ' The IGTF row is printed only when MyCodeCountry is 862 and IsAgenteRetIva is
                ' set; its label shows the base from LocalTaxIGTF, the amount comes from
                ' DevCalculoTotalIGTF, and two lines are skipped after it.
                If MyCodeCountry = 862 And IsAgenteRetIva Then
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("IGTF Percibido 03% Sobre: " & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(54), Cory)
                    dfont = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)
                    Cory += dfont.GetHeight(ev.Graphics) * 2
                End If


                ' The final amount uses a font 5 points above the totals size and is drawn before
                ' Cory moves, so the piece count at Plt_Opciones(46) shares its row.
                dfont = New Font("Arial", Plt_Opciones(53) + 5, FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), dfont, Brushes.Black, Plt_Opciones(25), Cory, drecha)

                If Plt_Opciones(45) = 1 Then
                    If nqtyTotaReallPiezas > 0 Then
                        ev.Graphics.DrawString(nqtyTotaReallPiezas, dfont, Brushes.Black, Plt_Opciones(46), Cory, drecha)
                    End If
                End If

                Cory += dfont.GetHeight(ev.Graphics)
                ' After the final amount, Plt_Opciones(60) blank lines separate the totals from
                ' the legends, and Ytab2 takes over as the cursor for everything below while Cory
                ' stays at the bottom of the totals.
                PagX = Cory
                Cory += dfont.GetHeight(ev.Graphics) * Plt_Opciones(60)
                Ytab2 = Cory
                Rc = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                ' The legend from DevolverLeyendaformlIbreVzla is only drawn when it returns text;
                ' each optional legend moves Ytab2 down by the height of the font in use before
                ' it.
                Dim strTT1 As String = DevolverLeyendaformlIbreVzla()
                If strTT1 <> "" Then
                    Ytab2 += dfont.GetHeight(ev.Graphics)
                    Rc = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                    dfont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(strTT1, dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)
                End If


                If Plt_Opciones(56) = 1 Then
                    Ytab2 += dfont.GetHeight(ev.Graphics)
                    Rc = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                    dfont = New Font("Arial", 7, FontStyle.Regular)
                    ' ColetillaTasaCambio receives the grand total, B1, I1, Be and LocalTaxIGTF
                    ' and returns the text drawn here.
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)
                End If

                If Plt_Opciones(2) = 1 Then
                    Ytab2 += dfont.GetHeight(ev.Graphics)
                    Rc = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                    dfont = New Font("Arial", 8, FontStyle.Regular)
                    ' The amount in words is built by Num2Text from the same converted grand
                    ' total, passed through My_Formati with DecTot.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0)), dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)
                End If


                If Plt_Opciones(57) = 1 Then
                    ' The signature line is placed two lines below the previous legend.
                    Ytab2 += dfont.GetHeight(ev.Graphics) * 2
                    dfont = New Font("Arial", 7, FontStyle.Regular)
                    Rc = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", dfont, Brushes.Black, CType(Rc, RectangleF), dcentro)
                End If

                If Plt_Opciones(58) = 1 Then
                    ' The border starts at CorX + 2, 68 units left of the left margin, and is
                    ' MarginBounds.Width + 140 wide, so its right edge falls 72 units right of the
                    ' right margin; it runs from TopeInicial down to Cory, the bottom of the
                    ' totals, not the legends.
                    ev.Graphics.DrawRectangle(Pens.Black, CorX + 2, TopeInicial, ev.MarginBounds.Width + 140, Cory - TopeInicial)
                End If
            End If

            ' The messages below are stacked on Ytab2 with a two-line step each and are printed
            ' only when their text is not empty.
            Dim Rc1 As Rectangle = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)

            If FisMsgDynamic.ToString <> Nothing Then
                Ytab2 += dfont.GetHeight(ev.Graphics) * 2
                dfont = New Font("Arial", 7, FontStyle.Regular)
                Rc1 = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, dfont, Brushes.Black, CType(Rc1, RectangleF), dcentro)
            End If

            If Cuufe1 <> "" Then
                Ytab2 += dfont.GetHeight(ev.Graphics) * 2
                dfont = New Font("Arial", 7, FontStyle.Regular)
                Rc1 = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(Cuufe1, dfont, Brushes.Black, CType(Rc1, RectangleF), dcentro)
            End If

            If mensajeNuevo1.ToString <> "" Then
                Ytab2 += dfont.GetHeight(ev.Graphics) * 2
                dfont = New Font("Arial", 7, FontStyle.Regular)
                Rc1 = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, dfont, Brushes.Black, CType(Rc1, RectangleF), dcentro)
            End If
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Ytab2 += dfont.GetHeight(ev.Graphics) * 2
                dfont = New Font("Arial", 7, FontStyle.Regular)
                Rc1 = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, dfont, Brushes.Black, CType(Rc1, RectangleF), dcentro)

            End If

            If MensajeINAlldocs.ToString <> Nothing Then
                Ytab2 += dfont.GetHeight(ev.Graphics) * 2
                dfont = New Font("Arial", 7, FontStyle.Regular)
                Rc1 = New Rectangle(Plt_Opciones(24), Ytab2, PagW, Ytab2 + dfont.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString, dfont, Brushes.Black, CType(Rc1, RectangleF), dcentro)
            End If

            '------------ CODIGO DE BARRA -------
            If Plt_Opciones(16) = 1 Then
                ' Any exception while building or drawing the barcode is caught and discarded, so
                ' the page still finishes with the counters reset.
                Try
                    Ytab2 += dfont.GetHeight(ev.Graphics) * 2
                    Dim AnchoImg As Int16 = 100
                    Dim AltoImg As Int16 = 50
                    ' The 100 by 50 image is centred on a width of MarginBounds.Width + 60, e.g. a
                    ' width of 700 gives 380 - 50 = 330 units to the right of CorX.
                    Dim PuntoIniXimgQR As Integer = (ev.MarginBounds.Width + 60) / 2 - (AnchoImg / 2)

                    ' The barcode encodes PedNum1.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + PuntoIniXimgQR, Ytab2, AnchoImg, AltoImg)
                Catch ex As Exception

                End Try
            End If
            '------------ CODIGO DE BARRA -------

            Cory = Ytab2
            ' Resetting the counters and coordinates lets the next print of a document start from
            ' the first row and the top of the page; HasMorePages False ends the print job.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0 : Cory = 0
            ev.HasMorePages = False
        Else
            ' When rows remain, the notice shows how many rows have been printed so far, if
            ' Plt_Opciones(4) allows it.
            If Plt_Opciones(4) = 1 Then
                Cory += dfont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Only ItemsActuales and Cory are reset; ItemsImpresos keeps its value so the next
            ' PrintPage call, which redraws the header, continues at the first row not yet
            ' printed.
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If
    End Sub

End Class
