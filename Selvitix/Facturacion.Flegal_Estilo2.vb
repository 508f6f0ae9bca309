' Draws one page of a printed invoice, credit note or debit note as a PrintPage handler on the
' partial Facturacion class: header, document number and dates, customer block, item rows, then
' totals and closing legends. Layout is driven by the Plt_Opciones array, where most entries are
' 0/1 switches and others are x coordinates, font sizes or character counts. Class fields
' ItemsImpresos, ItemsActuales, MaxItems, MaximoTotal, CorX and Cory carry state between calls, so
' the print system can call this repeatedly for one document. The totals section is reached only
' on the page where the last item is drawn; every earlier page ends with HasMorePages = True and
' resumes at the next unprinted item.
#Region "Imports"
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Selvitix.ModMain
#End Region
Partial Public Class Facturacion

#Region "fFisica"

    ''' <summary>
    ''' Vertical position is tracked in the field Cory, so every drawing step below reads and
    ''' advances the same value. Any change to an increment shifts everything drawn after it on the
    ''' page. Right-aligned text uses sf (Far alignment), so its x coordinate marks where the text
    ''' ends, not where it starts.
    ''' </summary>
    Private Sub Flegal_Estilo2(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

#Region "Declaraciones"

        Dim TextItem As String
        Dim SNstr As String
        Dim Ancho_lote As Integer

#End Region

#Region "Formatos de Letra"

        ' sf is used for right-aligned numeric and header columns. drawFormat (Near, NoClip) is
        ' used for rectangles holding wrapped text, so text that does not fit the rectangle is
        ' still drawn past its edge instead of being cut off.
        Dim sf As New StringFormat
        Dim Fuen10 As New Font("Arial", 8, FontStyle.Regular)
        Dim drawFormat As New StringFormat(StringFormatFlags.NoClip)
        drawFormat.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

#End Region

#Region "ENCABEZADO"

        ' The page starts Plt_Opciones(17) * 15 units from the top; for example, a setting of 4
        ' begins at 60. The x origin sits 70 units left of the left margin. TituloFactura draws
        ' the title block and returns the y where the next content may start.
        Cory = Plt_Opciones(17) * 15
        Me.CorX = ev.MarginBounds.Left - 70
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))

#End Region

#Region "Coonsecutivo Fiscal"

        ' mCorY records the top of the numbering block but is reassigned before the frame at the
        ' end is drawn, so only the later value matters.
        Dim mCorY As Integer = Cory + 2
        Fuen10 = New Font("Arial", 10, FontStyle.Regular)
        If Plt_Opciones(0) = 1 Then
            ' The series line is drawn only when Plt_Opciones(0) = 1, and Cory moves down first,
            ' so the blank line below is always added whether or not a series was printed.
            Cory += Fuen10.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString(), Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
        End If

        Cory += Fuen10.GetHeight(ev.Graphics)

        If Plt_Opciones(61) = 1 Then
            ev.Graphics.DrawString("Pedido Nro. " & PedNum1, Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
            Cory += Fuen10.GetHeight(ev.Graphics) + 5
        End If

        ' Plt_Datos(1) is appended to the document label only when Plt_Opciones(11) = 1; otherwise
        ' the label ends with an empty suffix.
        Dim tmpstring As String = ""
        If Plt_Opciones(11) = 1 Then
            tmpstring = Plt_Datos(1)
        End If
        Dim tmpxtipodoc As String = DocSTR.ToString & " "
        Dim nfacturaTmp As String = NFacturaGeneral
        ' EtipoDoc picks both the label and the number source: 1 uses the credit-note counter, 2
        ' the debit-note counter, and any other value uses DocSTR with the general invoice number.
        If EtipoDoc = 1 Then
            tmpxtipodoc = "Nota de Crédito " & tmpstring
            nfacturaTmp = NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            tmpxtipodoc = "Nota de Débito " & tmpstring
            nfacturaTmp = NDebitogeneral
        Else
            tmpxtipodoc = DocSTR.ToString & " " & tmpstring
            nfacturaTmp = NFacturaGeneral
        End If

        ' Left-pads numeric document numbers with zeros to Plt_Opciones(19) digits. For example,
        ' with 8 digits "123" becomes "00000123". Non-numeric numbers, or a setting of 0, leave
        ' the text unchanged. The same rule is applied below to the affected document number.
        If (Plt_Opciones(19) > 0 And IsNumeric(nfacturaTmp)) Then
            Dim tmpx As String = Format(Val(nfacturaTmp), StrDup(Plt_Opciones(19), "0"))
            nfacturaTmp = tmpx
        End If

        Dim tmpxNfactAfectada As String = NdocAfectado1.ToString
        If (Plt_Opciones(19) > 0 And IsNumeric(tmpxNfactAfectada)) Then
            Dim tmpx As String = Format(Val(tmpxNfactAfectada), StrDup(Plt_Opciones(19), "0"))
            tmpxNfactAfectada = tmpx
        End If

        Dim tmpNControl = ""
        If UsingDigInvoice And NControlft <> "" Then
            tmpNControl = "    Nro. Control: " & NControlft
            Dim tmpCoryAviso As Integer = Cory - Fuen10.GetHeight(ev.Graphics)
            Fuen10 = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " & ImpFact.ToString, Fuen10, Brushes.Gray, Plt_Opciones(23), tmpCoryAviso, sf)
        End If

        Fuen10 = New Font("Arial", 10, FontStyle.Regular)
        ' The full label, number and control text share one right-aligned line at x =
        ' Plt_Opciones(23), drawn only when Plt_Opciones(8) = 1.
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(tmpxtipodoc & nfacturaTmp & tmpNControl, Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
            Cory += Fuen10.GetHeight(ev.Graphics)
        End If

        Cory += Fuen10.GetHeight(ev.Graphics) + 5
        ' This y is saved so the customer block can start at the same height as the issue date and
        ' be drawn in a separate left column while Cory continues down the right column.
        Dim TmpCoryVendedorTransporte As Integer = Cory
        '
        'Fecha de emisión-------------------------------------------------------------------
        Fuen10 = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(FechaEmite1.ToString, Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
        Cory += Fuen10.GetHeight(ev.Graphics)
        '
        '
        Fuen10 = New Font("Arial", 10, FontStyle.Regular)
        ' Two blank lines plus 10 units are left between the date and the payment-terms line.
        Cory += (Fuen10.GetHeight(ev.Graphics) * 2) + 10
        Fuen10 = New Font("Arial", 10, FontStyle.Regular)
        ' Plain invoices (EtipoDoc 0) print the payment terms: CREDITO plus a due-date line when
        ' Cond_pago1 is true, otherwise CONTADO. Credit and debit notes instead print one line
        ' naming the document they are linked to and its date.
        If EtipoDoc = 0 Then
            If Cond_pago1 Then
                ev.Graphics.DrawString("CREDITO", Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
                Cory += Fuen10.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Vence: " & FechaVence1.ToString, Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
            Else
                ev.Graphics.DrawString("CONTADO", Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
            End If
        Else
            ev.Graphics.DrawString(tmpxtipodoc & " Vinculada a la " & DocSTR.ToString & " " & tmpxNfactAfectada & ", de Fecha: " & FechaAfecta1.ToString, Fuen10, Brushes.Black, Plt_Opciones(23), Cory, sf)
        End If

        Cory += Fuen10.GetHeight(ev.Graphics)

#End Region

#Region "Datos del Cliente"

        ' The customer block uses font size Plt_Opciones(47) and starts 85 units right of x =
        ' Plt_Opciones(22), at the y saved before the date.
        Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(Clinti1.ToString, Fuen10, Brushes.Black, Val(Plt_Opciones(22)) + 85, TmpCoryVendedorTransporte + 5)
        TmpCoryVendedorTransporte = TmpCoryVendedorTransporte + Fuen10.GetHeight(ev.Graphics) + 5
        Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ' The address rectangle spans from the customer column to the right column's x. Because
        ' wrapped text is not clipped, the code reserves space by advancing three font lines
        ' whatever the address length. An address needing more than three lines will overlap the
        ' tax-ID line below it.
        Dim rectdir As New Rectangle(CDbl(Plt_Opciones(22)) + 85, TmpCoryVendedorTransporte, Plt_Opciones(23) - Plt_Opciones(22), TmpCoryVendedorTransporte * 3)
        ev.Graphics.DrawString(Diri1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, rectdir, drawFormat)
        TmpCoryVendedorTransporte = TmpCoryVendedorTransporte + (Fuen10.GetHeight(ev.Graphics) * 3)
        Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(Cii1.ToString, Fuen10, Brushes.Black, Val(Plt_Opciones(22)) + 85, TmpCoryVendedorTransporte)
        ' ComeLax is the x offset for the next label/value pair on the tax-ID row. Labels are
        ' right-aligned to end at that offset and values start 5 units after it. Printing the
        ' phone moves the offset from 280 to 560, so the seller appears after the phone, or takes
        ' the phone's place when no phone is shown.
        Dim ComeLax As Integer = 280
        '---------------------------------
        If Tili1.ToString() <> Nothing Then
            Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Telefono:", Fuen10, Brushes.Black, Val(Plt_Opciones(22)) + ComeLax, TmpCoryVendedorTransporte, sf)
            Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Tili1.ToString(), 30), Fuen10, Brushes.Black, CDbl(Plt_Opciones(22)) + (ComeLax + 5), TmpCoryVendedorTransporte)
            ComeLax = 560
        End If
        '----------------------------------------
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Vendedor:", Fuen10, Brushes.Black, Val(Plt_Opciones(22)) + ComeLax, TmpCoryVendedorTransporte, sf)
            Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(vendedor1.ToString, 25), Fuen10, Brushes.Black, CDbl(Plt_Opciones(22)) + (ComeLax + 5), TmpCoryVendedorTransporte)
        End If

        ' Advances by the numeric font-size setting itself, not by a measured line height.
        TmpCoryVendedorTransporte = TmpCoryVendedorTransporte + Val(Plt_Opciones(47))

#End Region

#Region "Cajas y transportes"

        ' The boxes/transport row reuses ComeLax from 80. When a box count is printed the
        ' transport pair moves to 230, otherwise transport takes the first slot. Box counts are
        ' printed only on plain invoices (EtipoDoc 0).
        Dim TieneCajasoTrasnporte As Boolean = False
        ComeLax = 80
        If Plt_Opciones(6) = 1 Then
            TmpCoryVendedorTransporte = TmpCoryVendedorTransporte + Fuen10.GetHeight(ev.Graphics)
            TieneCajasoTrasnporte = True
            '---------------------------------------------------------------------
            If CajasBulticos1.ToString() <> "" And EtipoDoc = 0 Then
                Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Bultos:", Fuen10, Brushes.Black, Val(Plt_Opciones(22)) + ComeLax, TmpCoryVendedorTransporte, sf)
                Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString(CajasBulticos1.ToString, Fuen10, Brushes.Black, CDbl(Plt_Opciones(22)) + (ComeLax + 5), TmpCoryVendedorTransporte)
                ComeLax = 230
            End If
            '-----------------------------------------------------------------------
        End If

        If Plt_Opciones(7) = 1 Then
            ' When the boxes section is off, a fixed 20-unit gap replaces the line-height step
            ' that section would have added, so transport still starts on a row of its own.
            If Not TieneCajasoTrasnporte Then
                TmpCoryVendedorTransporte += 20
            End If
            If Transportes1.ToString() <> Nothing Then
                Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Transporte: ", Fuen10, Brushes.Black, Val(Plt_Opciones(22)) + ComeLax, TmpCoryVendedorTransporte, sf)
                Fuen10 = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Transportes1.ToString(), 50), Fuen10, Brushes.Black, CDbl(Plt_Opciones(22)) + (ComeLax + 5), TmpCoryVendedorTransporte)
            End If
        End If

        ' -------------------------------------------------------------------------
        TmpCoryVendedorTransporte = TmpCoryVendedorTransporte + Fuen10.GetHeight(ev.Graphics)
        ' Cory takes over from the left-column position, and Plt_Opciones(18) blank lines are
        ' added before the first item row.
        Cory = TmpCoryVendedorTransporte
        Cory += Fuen10.GetHeight(ev.Graphics) * Plt_Opciones(18)

#End Region

#Region "ITEMS"

        ' ItemsActuales counts rows used on this page and ItemsImpresos is the index of the next
        ' item overall. The loop stops when the page has MaxItems rows, or once index MaximoTotal
        ' has been printed, which makes MaximoTotal the last valid item index. The OrElse
        ' ItemsActuales = 0 test guarantees at least one item per page even when MaxItems is 0 or
        ' less.
        While ItemsActuales < MaxItems OrElse ItemsActuales = 0


            If ItemsImpresos > MaximoTotal Then Exit While

            Dim MyRectItem As New Rectangle(Plt_Opciones(33), Cory, 0, Fuen10.GetHeight(ev.Graphics))

            Fuen10 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            TextItem = ""
            ' When the document includes third-party sales, items whose column 27 equals 1 get the
            ' "(**)" prefix, which matches the "(**)" note printed in the totals area.
            If MontoApagaraTerceros > 0 Then
                If Val(Objtt(27, ItemsImpresos).Value) = 1 Then TextItem = "(**) "
            End If

            Dim printLinea As Object = False
            ' Quantity is right-aligned at Plt_Opciones(33). When Plt_Opciones(49) = 1 a memo is
            ' appended: column 6, or column 22 when column 23 is above 1. Rows with a zero or
            ' negative quantity print no quantity, name, prices, amount or tax, only the
            ' description and any extra lines.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then ' Cantidad
                Dim tmpAddMemo As String = ""
                If Plt_Opciones(49) = 1 Then
                    tmpAddMemo = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then tmpAddMemo = "  " & Objtt(22, ItemsImpresos).Value
                End If
                printLinea = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & tmpAddMemo, Fuen10, Brushes.Black, Plt_Opciones(33), Cory, sf)
            End If

            ' printLinea is True only when the quantity was printed, so the 15-character short
            ' name appears only on rows with a positive quantity.
            If Plt_Opciones(27) = 1 And printLinea = True Then 'Nombre del item
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt(1, ItemsImpresos).Value, 15), Fuen10, Brushes.Black, Plt_Opciones(34), Cory)
            End If

            Dim PedidoArticulo As String = ""
            ' A lot line is prepared only when Plt_Opciones(10) = 1 and both columns 18 and 19
            ' have text. It is drawn on its own row after the main row.
            If Plt_Opciones(10) = 1 Then
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    PedidoArticulo = ("Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value)
                End If
            End If

            Dim FvalidaSTR As String = ""
            ' When neither Ltrue is set nor LdemoX equals 2, every description gets the "VERSIÓN
            ' DEMOSTRATIVA " prefix.
            If Not Ltrue And LdemoX <> 2 Then FvalidaSTR = "VERSIÓN DEMOSTRATIVA "

            Dim LItemString As String = TextItem & FvalidaSTR & Objtt(2, ItemsImpresos).Value
            ' Only the exact lower-case and upper-case spellings are changed. For example,
            ' "Subtotal" becomes "Subt*tal", but "Total" is left as is.
            LItemString = (LItemString.Replace("total", "t*tal")).Replace("TOTAL", "T*TAL")

            Dim MeasuredString As SizeF
            ' The description column width is the measured width of Plt_Opciones(42) letters "E"
            ' in the item font. If the full text, prefixes included, has more characters than that
            ' count, the rectangle is made two lines high and the item uses two rows. For example,
            ' with a limit of 40, a 55-character description wraps to two lines, adds one to
            ' ItemsActuales and moves Cory one extra line.
            Dim tmpstr = StrDup(Plt_Opciones(42), "E")

            MeasuredString = ev.Graphics.MeasureString(tmpstr, Fuen10)
            Dim AlturaCaracter As Single = Fuen10.GetHeight(ev.Graphics)
            Dim DuplicarFilas As Boolean = False
            If LItemString.Length > Plt_Opciones(42) Then
                AlturaCaracter = (Fuen10.GetHeight(ev.Graphics) * 2)
                DuplicarFilas = True
            End If

            MyRectItem = New Rectangle(Plt_Opciones(35), Cory, MeasuredString.Width, AlturaCaracter)
            ev.Graphics.DrawString(LItemString, Fuen10, Brushes.Black, MyRectItem, drawFormat)

            '-----------------------------
            If Plt_Opciones(29) = 1 Then
                tmpstr = StrDup(Plt_Opciones(43), "E")
                MeasuredString = ev.Graphics.MeasureString(tmpstr, Fuen10)
                MyRectItem = New Rectangle(Plt_Opciones(36), Cory, MeasuredString.Width, Fuen10.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, Fuen10, Brushes.Black, MyRectItem, drawFormat)
            End If

            ' Price math starts from column 3 (unit price). The printed line amount defaults to
            ' column 4 and is recalculated only when a per-item discount is shown.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                Dim tmpPrecio As Double = Objtt(3, ItemsImpresos).Value
                Dim PrecioUnit = tmpPrecio
                Dim DesdeItemDescuento As Double = Objtt(4, ItemsImpresos).Value

                If Plt_Opciones(30) = 1 Then
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, tmpPrecio, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(37)), Cory, sf)
                End If

                ' With Plt_Opciones(50) = 1 and a positive discount in column 16, the code
                ' computes the discount, the net unit price and the amount, each rounded by
                ' My_Formati to DecTot. For example, price 100 at 15% gives a discount of 15, a
                ' net price of 85 and, for quantity 3, an amount of 255. That net price also feeds
                ' the two other-currency unit price columns.
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then '% descuento
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                        Dim PPDESCUENTO As Double = Objtt(16, ItemsImpresos).Value
                        Dim TmpDesc As Double = My_Formati(tmpPrecio * PPDESCUENTO / 100, DecTot, 0)
                        PrecioUnit = My_Formati(tmpPrecio - TmpDesc, DecTot, 0)
                        Dim TmpDescString As String = My_Formati(Objtt(16, ItemsImpresos).Value, DecTot, 1) & "%" & "   " & My_Formati(LTmonedaCH(LocalVmoneda1, PrecioUnit, MonedaSe.ToString()), DecTot, 1)
                        DesdeItemDescuento = My_Formati(PrecioUnit * CDbl(Objtt(0, ItemsImpresos).Value), DecTot, 0)
                        Fuen10 = New Font("Arial", CInt(Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(TmpDescString, Fuen10, Brushes.Black, CDbl(Plt_Opciones(51)), Cory, sf)
                    End If
                End If
                ' The unit price is converted into the two additional currencies only when the
                ' document currency equals Mone. Each column has its own switch and x position.
                If (MonedaSe.ToString = Mone.ToString()) Then
                    ' si la moneda local es la moneda del documento
                    If Plt_Opciones(12) = 1 Then 'Precio unitario 
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString()), PrecioUnit, Monex1.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(14)), Cory, sf)
                    End If
                    If Plt_Opciones(13) = 1 Then 'Precio unitario 
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString()), PrecioUnit, Monex2.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(15)), Cory, sf)
                    End If
                End If

                Fuen10 = New Font("Arial", CSng(Plt_Opciones(48)), FontStyle.Regular)
                If Plt_Opciones(31) = 1 Then   'ImporteItem
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DesdeItemDescuento, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(38)), Cory, sf)
                End If
            End If

            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    ' Tax rate comes from the item's tax code in column 5. A rate of 0 or less
                    ' prints "(E)" instead of a number.
                    Dim TasaItemImpuesto As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim tmpstrImpuesto As String = "(E)"
                    If TasaItemImpuesto > 0 Then tmpstrImpuesto = My_Formati(TasaItemImpuesto, DecTot, 0)
                    ev.Graphics.DrawString(tmpstrImpuesto, Fuen10, Brushes.Black, CDbl(Plt_Opciones(39)), Cory, sf)
                End If
            End If

            If Plt_Opciones(45) = 1 Then
                ' Column 38 is printed only when positive, at the same x that the totals section
                ' uses for the total piece count.
                If CDbl(Objtt(38, ItemsImpresos).Value) > 0 Then
                    ev.Graphics.DrawString(CDbl(Objtt(38, ItemsImpresos).Value), Fuen10, Brushes.Black, CDbl(Plt_Opciones(46)), Cory, sf)
                End If
            End If

            ' The second row of a wrapped description is counted here. The line height added to
            ' Cory comes from whatever font is current at this point.
            If DuplicarFilas Then
                ItemsActuales += 1
                Cory += Fuen10.GetHeight(ev.Graphics)
            End If
            '----------------------------------------------
            If PedidoArticulo <> "" Then
                Cory += Fuen10.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(PedidoArticulo, 90), Fuen10, Brushes.Black, CDbl(Plt_Opciones(35)), Cory)
                ItemsActuales += 1
            End If


            ' Serial numbers print only when neither Serfact nor PREPARAsERIAL is set. The "#"
            ' separators in column 10 become two spaces. The text is cut at 90 characters per row
            ' over at most two rows, so characters past 180 are not printed. Each row adds one to
            ' ItemsActuales.
            If Not Serfact And Not PREPARAsERIAL Then
                If Microsoft.VisualBasic.Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += Fuen10.GetHeight(ev.Graphics)
                    SNstr = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(SNstr, 90), Fuen10, Brushes.Black, CDbl(Plt_Opciones(35)), Cory)
                    ItemsActuales += 1
                    If SNstr.Length > 90 Then
                        Cory += Fuen10.GetHeight(ev.Graphics)
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(SNstr, 91, 90), Fuen10, Brushes.Black, CDbl(Plt_Opciones(35)), Cory)
                        ItemsActuales += 1
                    End If
                End If
            End If


            ' Every item, however many rows it took, advances the overall index by one and the
            ' page row count by at least one.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += Fuen10.GetHeight(ev.Graphics)
        End While

        ' The coupon text is drawn after the loop on every page, including pages that continue
        ' onto the next.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CuponDesco.ToString(), 90), Fuen10, Brushes.Black, CDbl(Plt_Opciones(35)), Cory)
            Cory += Fuen10.GetHeight(ev.Graphics)
        End If


#End Region

#Region "TOTALES"


        ' True only once every item through index MaximoTotal has been printed. Otherwise the else
        ' branch ends this page and asks for another.
        If ItemsImpresos > MaximoTotal Then
            ' Unused item rows are skipped so the totals start at the same height whatever the
            ' item count. For example, with MaxItems 20 and 14 rows used, 6 blank line heights are
            ' added. Math.Max stops wrapped rows that overran the budget from moving the totals
            ' up.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * Fuen10.GetHeight(ev.Graphics)

            Fuen10 = New Font("Arial", 8, FontStyle.Regular)
            mCorY = Cory - 1
            Dim tmpMcorY As Integer = 0
            '----------------------------------------------
            Dim Anchoforma As Integer = Cory
            Dim anchoEspacio As Integer = 800
            If Plt_Opciones(4) = 1 Then 'Total items
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, Fuen10, Brushes.Black, CDbl(Plt_Opciones(24)), Cory)
            End If

#Region "TOTAL PIEZAS"

            If Plt_Opciones(45) = 1 Then
                ev.Graphics.DrawString("Total Piezas " & nqtyTotaReallPiezas, Fuen10, Brushes.Black, CDbl(Plt_Opciones(46)), Cory)
            End If
#End Region

#Region "PEDIDO"

            ' The whole totals block depends on Plt_Opciones(55) = 1. The left notes column at x =
            ' Plt_Opciones(24) is Ancho_lote wide, ending 50 units before the totals labels at
            ' Plt_Opciones(54).
            If Plt_Opciones(55) = 1 Then
                Ancho_lote = Plt_Opciones(54) - 50

                If Plt_Opciones(1) = 1 Then
                    Cory += Fuen10.GetHeight(ev.Graphics)
                    Dim newRect As New Rectangle(CDbl(Plt_Opciones(24)), Cory, Ancho_lote, 50)
                    Fuen10 = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString("Forma de Pago/Cobro: " & MontosPagos1.ToString, Fuen10, Brushes.Black, newRect, drawFormat)
                End If

                Cory += Fuen10.GetHeight(ev.Graphics)

                ' tmpCory tracks the left notes column separately from Cory, which moves down the
                ' right totals column. Both columns start at the same height and are filled side
                ' by side.
                Dim tmpCory As Integer = Cory

                If MontoApagaraTerceros > 0 Then

                    Fuen10 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    Dim Mistring = "(**)  Venta por cuenta de Terceros"
                    ' Each third-party note rectangle uses Ancho_lote as width. Because wrapped
                    ' text is not clipped, the code advances tmpCory by fixed counts of one or two
                    ' lines rather than by measured text height.
                    Dim rect2 As New Rectangle(CDbl(Plt_Opciones(24)), tmpCory, Ancho_lote, tmpCory)
                    Fuen10 = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(Mistring, Fuen10, Brushes.Black, rect2, drawFormat)
                    tmpCory = tmpCory + Fuen10.GetHeight(ev.Graphics)

                    Fuen10 = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    rect2 = New Rectangle(CDbl(Plt_Opciones(24)), tmpCory, Ancho_lote, tmpCory + Fuen10.GetHeight(ev.Graphics))
                    Fuen10 = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(ClienteSTR.ToString & ": " & clintiTercerosSTR.ToString() & " - " & IDpais.ToString & ": " & ciiTercerosStr.ToString() & "", Fuen10, Brushes.Black, rect2, drawFormat)
                    tmpCory = tmpCory + (2 * Fuen10.GetHeight(ev.Graphics))


                    Fuen10 = New Font("Arial", 6, FontStyle.Regular)
                    rect2 = New Rectangle(CDbl(Plt_Opciones(24)), tmpCory, Ancho_lote, tmpCory + Fuen10.GetHeight(ev.Graphics))
                    Fuen10 = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(nmensajeterceros, Fuen10, Brushes.Black, rect2, drawFormat)
                    tmpCory = tmpCory + (2 * Fuen10.GetHeight(ev.Graphics))
                End If

                ' Each positive withholding adds a fixed 18-unit row to the left column.
                If RetIva > 0 Then
                    ev.Graphics.DrawString("Retención " & IVApais.ToString & " " & Mone.ToString & "   " & My_Formati(RetIva, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CDbl(Plt_Opciones(24)), tmpCory)
                    tmpCory = tmpCory + 18
                End If

                If RetIslr > 0 Then
                    ev.Graphics.DrawString("Retención ISLR " & Mone.ToString & "   " & My_Formati(RetIslr, DecTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CDbl(Plt_Opciones(24)), tmpCory)
                    tmpCory = tmpCory + 18
                End If

                '-------------------------------------------------------------
                If Tot_Desc1 > 0 Then
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), "#,##0.00"), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)
                End If
                '------------------------------------------------------------
                If Tot_Recargo1 > 0 Then

                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), "#,##0.00"), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)

                End If


                ' Other-currency equivalents of the grand total go in the left column from the
                ' current Cory, 15 units apart. They print only when Plt_Opciones(59) is positive,
                ' the document currency matches Mone, and the currency's own switch and name are
                ' set.
                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString() Then
                        Dim tmpCory2 As Integer = Cory

                        Dim FuenTotalesEn As New Font("Arial", 7, FontStyle.Regular)
                        If Plt_Opciones(12) = 1 And Monex1.ToString() <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString()), MontoApagar1, Monex1.ToString()), DecTot, 1), FuenTotalesEn, Brushes.Black, CDbl(Plt_Opciones(24)), tmpCory2)
                            tmpCory2 = tmpCory2 + 15
                        End If

                        If Plt_Opciones(13) = 1 And Monex2.ToString() <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex2.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString()), MontoApagar1, Monex2.ToString()), DecTot, 1), FuenTotalesEn, Brushes.Black, CDbl(Plt_Opciones(24)), tmpCory2)
                        End If
                    End If
                End If


                If Be > 0 Then
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString("T. EXENTO ", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)

                End If
                Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                ev.Graphics.DrawString("B.I AL " & Iva1 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                Cory += Fuen10.GetHeight(ev.Graphics)
                '
                If B2 > 0 Then
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString("B.I. AL " & Iva2 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)

                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)
                End If
                '
                If B3 > 0 Then
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString("B.I. AL " & Iva3 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)

                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)
                End If
                '
                If B4 > 0 Then
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(DevTaxNameSTR(4), Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                    ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)
                End If

                ' With third-party sales, the first TOTAL excludes both the third-party amount and
                ' the IGTF figure computed from LocalTaxIGTF. A rule drawn 4 units above the next
                ' row separates it from the third-party breakdown that follows.
                If MontoApagaraTerceros > 0 Then

                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString(), Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString()), "#,##0.00"), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)

                    Cory += Fuen10.GetHeight(ev.Graphics) + 2
                    ev.Graphics.DrawLine(Pens.Black, Plt_Opciones(54), Cory - 4, Plt_Opciones(25), Cory - 4)

                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    Cory += Fuen10.GetHeight(ev.Graphics)

                    If Bet > 0 Then
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString("Total Exento ", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                    End If

                    If B1t > 0 Then
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                    End If

                    If B2t > 0 Then
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                    End If

                    If B3t > 0 Then
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                    End If

                    If B4t > 0 Then
                        Fuen10 = New Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                        Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                        Cory += Fuen10.GetHeight(ev.Graphics)
                    End If

                    'Nuevo total
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString(), Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString()), "#,##0.00"), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                    Cory += Fuen10.GetHeight(ev.Graphics)
                End If

                ' The IGTF line shows its base on the left and the computed tax right-aligned, and
                ' is printed even when the base is zero. The unlabeled subtotal, rate line and
                ' grand total below follow it at fixed extra spacing. The grand total is 3 points
                ' larger than the other totals.
                ev.Graphics.DrawString("IGTF 3% Sobre: " & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(54)), Cory)
                ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                Cory += (Fuen10.GetHeight(ev.Graphics) * 2) - 5

                Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)), FontStyle.Regular)
                ev.Graphics.DrawString(MonedaSe.ToString() & " " & Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), "#,##0.00"), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                Cory += Fuen10.GetHeight(ev.Graphics) + 8

                ev.Graphics.DrawString(Iva1 & " %" & "   " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString()), DecTot, 1), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                Cory += Fuen10.GetHeight(ev.Graphics) + 8

                Fuen10 = New Font("Arial", CSng(Plt_Opciones(53)) + 3, FontStyle.Regular)
                ev.Graphics.DrawString(MonedaSe.ToString() & " " & Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString()), "#,##0.00"), Fuen10, Brushes.Black, CDbl(Plt_Opciones(25)), Cory, sf)
                Cory += Fuen10.GetHeight(ev.Graphics)


                ' tmpMcorY marks the bottom of the totals. Later checks compare legend positions
                ' against it to decide when the legends are clear of the totals and may use the
                ' full width.
                tmpMcorY = Cory

                Cory += (Fuen10.GetHeight(ev.Graphics) * Plt_Opciones(60))
                Anchoforma = Cory

                ' On short forms with fewer than 12 item rows, legends move up into the left
                ' column beside the totals, starting at the end of the left notes and limited to
                ' that column's width.
                If MaxItems < 12 Then
                    anchoEspacio = Plt_Opciones(54) - 50
                    Anchoforma = tmpCory

                End If
                Dim MyRecLeyenda = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                Dim tmpLeynda As String = DevolverLeyendaformlIbreVzla()
                ' Each optional legend moves Anchoforma down at least one line before drawing. The
                ' rectangle is rebuilt at the new y, and its text wraps within anchoEspacio.
                If tmpLeynda <> "" Then

                    Anchoforma = Anchoforma + Fuen10.GetHeight(ev.Graphics)
                    MyRecLeyenda = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                    Fuen10 = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(tmpLeynda, Fuen10, Brushes.Black, MyRecLeyenda, drawFormat)
                End If

                If Plt_Opciones(56) = 1 Then
                    Anchoforma = Anchoforma + Fuen10.GetHeight(ev.Graphics)
                    MyRecLeyenda = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                    Fuen10 = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), Fuen10, Brushes.Black, MyRecLeyenda, drawFormat)
                End If

                If Plt_Opciones(2) = 1 Then
                    Anchoforma = Anchoforma + Fuen10.GetHeight(ev.Graphics)
                    MyRecLeyenda = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                    Fuen10 = New Font("Arial", 8, FontStyle.Regular)
                    ' The amount in words is built from the grand total rounded to DecTot
                    ' decimals.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString() & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString()), DecTot, 0)), Fuen10, Brushes.Black, MyRecLeyenda, drawFormat)
                End If

                If Plt_Opciones(57) = 1 Then
                    Anchoforma = Anchoforma + (Fuen10.GetHeight(ev.Graphics) * 2)
                    Fuen10 = New Font("Arial", 7, FontStyle.Regular)
                    MyRecLeyenda = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", Fuen10, Brushes.Black, MyRecLeyenda, drawFormat)
                End If

                If Plt_Opciones(58) = 1 Then
                    ' The frame runs from just above the totals to the current Cory, which at this
                    ' point includes the Plt_Opciones(60) padding but not the legends below.
                    ev.Graphics.DrawRectangle(Pens.Black, CorX + 2, mCorY, ev.MarginBounds.Width + 140, Cory - mCorY)
                End If
            End If

#End Region

            ' Once the legend position has passed the bottom of the totals, later legends return
            ' to the full 800-unit width.
            If (Anchoforma > tmpMcorY And anchoEspacio < 800) Then
                anchoEspacio = 800
            End If
            Dim MyRecLeyendaFinal = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)


#End Region

#Region "Leyendas al final"

            ' Every closing message below is placed two lines under the previous position, in a
            ' 7-point font, and is skipped when its text is empty.
            If FisMsgDynamic.ToString <> Nothing Then
                Anchoforma = Anchoforma + Fuen10.GetHeight(ev.Graphics) * 2
                Fuen10 = New Font("Arial", 7, FontStyle.Regular)
                MyRecLeyendaFinal = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(FisMsgDynamic.ToString(), Fuen10, Brushes.Black, MyRecLeyendaFinal, drawFormat)
            End If


            If Anchoforma > tmpMcorY And anchoEspacio < 800 Then
                anchoEspacio = 800
            End If

            If Anchoforma > tmpMcorY And anchoEspacio < 800 Then
                anchoEspacio = 800
            End If
#Region "Serial Impresora Fiscal"
            If Cuufe1 <> "" Then
                Anchoforma = Anchoforma + Fuen10.GetHeight(ev.Graphics) * 2
                Fuen10 = New Font("Arial", 7, FontStyle.Regular)
                MyRecLeyendaFinal = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(Cuufe1, Fuen10, Brushes.Black, MyRecLeyendaFinal, drawFormat)
            End If

            If Anchoforma > tmpMcorY And anchoEspacio < 800 Then
                anchoEspacio = 800
            End If
#End Region

            If mensajeNuevo1.ToString() <> "" Then
                Anchoforma = Anchoforma + Fuen10.GetHeight(ev.Graphics) * 2
                Fuen10 = New Font("Arial", 7, FontStyle.Regular)
                MyRecLeyendaFinal = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(mensajeNuevo1.ToString(), Fuen10, Brushes.Black, MyRecLeyendaFinal, drawFormat)
            End If

            If Anchoforma > tmpMcorY And anchoEspacio < 800 Then
                anchoEspacio = 800
            End If

            'Mensaje Dynamico Para el comprobante 
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Anchoforma = Anchoforma + Fuen10.GetHeight(ev.Graphics) * 2
                Fuen10 = New Font("Arial", 7, FontStyle.Regular)
                MyRecLeyendaFinal = New Rectangle(CDbl(Plt_Opciones(24)), Anchoforma, anchoEspacio, Anchoforma + Fuen10.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString(), Fuen10, Brushes.Black, MyRecLeyendaFinal, drawFormat)
            End If

            '-BarCode
            If Plt_Opciones(16) = 1 Then
                Try
                    Anchoforma = Anchoforma + (Fuen10.GetHeight(ev.Graphics) * 2)

                    Dim anchoBarra As Int16 = 100

                    Dim AltoBarra As Int16 = 50
                    Dim MovCentrarX As Integer = ((ev.MarginBounds.Width + 60) / 2) - (anchoBarra / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + (MovCentrarX), Anchoforma, anchoBarra, AltoBarra)
                Catch ex As Exception
                End Try
            End If


            '------------------------------
            Cory = Anchoforma

            ' Counters and coordinates are reset after the last page, so the next print of this
            ' form starts from the first item.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False

        Else  ' AQUI SI ES QUE SOBRO PAPEL PARA SEGUIRLO EN LA SIGUIENTE PAG

            ' On continuation pages the running item count is printed and only the page-level
            ' counters are reset. ItemsImpresos is kept, so the next call resumes at the first
            ' item not yet printed.
            If Plt_Opciones(4) = 1 Then
                Cory += Fuen10.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CDbl(Plt_Opciones(24)), Cory)
            End If
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If

#End Region


    End Sub

#End Region

End Class
