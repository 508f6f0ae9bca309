' Prints one page of an invoice, credit note or debit note as a PrintPage handler. Each page gets
' a header with the document number, dates and customer data, then an optional column header, then
' as many item rows from Objtt as fit. Only the final page also gets the totals, tax breakdown,
' legends and images. Positions, font sizes and on/off switches all come from Plt_Opciones, and
' the vertical cursor CorY moves down after each row is drawn. Paging state lives in class fields:
' ItemsImpresos is the next Objtt row across pages, and ItemsActuales counts the slots used on the
' current page against MaxItems. HasMorePages stays True until ItemsImpresos passes MaximoTotal;
' then every counter and the cursor go back to zero.
Imports zCtlPrinter
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Selvitix.General_FRICA
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports zxing
Imports zxing.common

Partial Public Class Facturacion
#Region "Propiedades para la impresion"
#Region "Variables Formularios para la Impresion"
    ''' <summary>
    ''' Runs once per printed page. ItemsImpresos, ItemsActuales, CorX and CorY are fields, so each
    ''' call picks up at the row where the previous page stopped. In Plt_Opciones, a value of 1
    ''' switches a block on, and many other entries are X coordinates or font sizes.
    ''' </summary>
    Private Sub Flegal(sender As Object, ByVal ev As PrintPageEventArgs)
        Dim Objstr As New StringFormat()
        Dim TipLetra As Font = New Font("Arial", 8, FontStyle.Bold)
        ' Each line step is a font size plus a fixed pad. For example, with entries 47, 48 and 53
        ' all set to 9, the header step is 17, the item row step is 16 and the totals row step is
        ' 16.
        Dim vSalto = Plt_Opciones(47) + 8 'salto en lineas
        Dim salto2 = Plt_Opciones(48) + 7
        Dim salto3 = Plt_Opciones(53) + 7

        ' This format is Near-aligned with NoClip and is used for text laid into rectangles. Such
        ' text wraps left-aligned inside the box and is not cut off at its edge.
        Dim objstr2 As New StringFormat(StringFormatFlags.NoClip)
        objstr2.Alignment = StringAlignment.Near

        ' With Far alignment, the X passed with Objstr is the right edge of the string, so labels
        ' and amounts line up on the end of a column.
        Objstr.Alignment = StringAlignment.Far

        '/- Necesitba este datos para calcular valores
        Dim temp1 As Double
        ' The top offset is option 17 times 20, so a value of 3 starts the page at Y 60. X starts
        ' 70 units left of the left margin, which is why the frame widths below add 140 to the
        ' margin width.
        CorY = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70
        '=== Datos para encabezado ============================================================================
        CorY = TituloFactura(ev, Plt_Opciones(3), CorY, CorX, Plt_Opciones(9), Plt_Opciones(40), Plt_Opciones(41), Plt_Opciones(44))
        ' CorLog keeps the top of the header block so the optional frame drawn after the header
        ' can run from here down to the cursor at that point.
        Dim CorLog As Integer = CorY + 2
        ' The series line is drawn right-aligned at option 23, the right edge shared by the header
        ' text, and it takes a header step only when enabled.
        If Plt_Opciones(0) = 1 Then
            CorY += vSalto
            TipLetra = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString, TipLetra, Brushes.Black, Plt_Opciones(23), CorY, Objstr)
        End If
        CorY += vSalto
        Dim titencleft As String = ""
        If Plt_Opciones(11) = 1 Then titencleft = Plt_Datos(1)
        ' This default is overwritten in every branch that follows. Each branch picks both the
        ' label and the number counter.
        Dim Tits As String = DocSTR.ToString & " "
        Dim TitNro As String = NFacturaGeneral
        ' EtipoDoc 1 prints a credit note title with NCreditoGeneral, and 2 prints a debit note
        ' title with NDebitogeneral. Any other value uses DocSTR with NFacturaGeneral. The
        ' Plt_Datos text in titencleft is appended only when option 11 is 1.
        If EtipoDoc = 1 Then
            Tits = "Nota de Crédito " & titencleft
            TitNro = NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            Tits = "Nota de Débito " & titencleft
            TitNro = NDebitogeneral
        Else
            Tits = DocSTR.ToString & " " & titencleft
            TitNro = NFacturaGeneral
        End If
        ' Option 19 is a zero-padding width. With 8 and a number "123", Format(123, "00000000")
        ' gives "00000123". A non-numeric number, or a width of 0, prints as stored.
        If Plt_Opciones(19) > 0 And IsNumeric(TitNro) Then
            Dim Nro As String = Format(Val(TitNro), StrDup(Plt_Opciones(19), "0"))
            TitNro = Nro
        End If
        ' The affected-document number gets the same padding. It appears only on credit and debit
        ' notes, in the linked-document line.
        Dim mp As String = NdocAfectado1.ToString
        If Plt_Opciones(19) > 0 And IsNumeric(mp) Then
            Dim Nro As String = Format(Val(mp), StrDup(Plt_Opciones(19), "0"))
            mp = Nro
        End If

        '=== Numero de Factura ========================================================================================
        Dim Titlecontrol = ""
        ' Runs only when digital invoicing is on and a control number exists. The control number
        ' is appended to the title, and a gray italic note is drawn one header step above the
        ' title, in the space already passed over.
        If UsingDigInvoice And NControlft <> "" Then
            Titlecontrol = "    Nro. Control: " & NControlft
            Dim Corx2 As Integer = CorY - vSalto
            TipLetra = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " + ImpFact.ToString, TipLetra, Brushes.Gray, Plt_Opciones(23), Corx2, Objstr)
        End If
        TipLetra = New Font("Arial", 12, FontStyle.Bold)
        ' The title is drawn only when option 8 is 1. The cursor still advances, so the rows below
        ' keep the same position whether or not it prints.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Tits & TitNro & Titlecontrol, TipLetra, Brushes.Black, Plt_Opciones(23), CorY, Objstr)
        CorY += vSalto + 5
        '=============================================================================================================
        TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        Dim titulo As String = ""
        ' Option 79 decides whether the "Fecha: " label precedes the date. The date itself is
        ' always printed right-aligned at option 23.
        If Plt_Opciones(79) = 1 Then titulo = "Fecha: "
        ev.Graphics.DrawString(titulo & FechaEmite1.ToString, TipLetra, Brushes.Black, Plt_Opciones(23), CorY, Objstr)
        CorY += vSalto
        ' Invoices show payment terms: "CONTADO" by default, or "CREDITO" with the due date when
        ' Cond_pago1 is set. Option 80 at 0 hides the label. Notes print instead the document they
        ' are linked to, with its padded number and date.
        If EtipoDoc = 0 Then
            titulo = "Condición de Pago: "
            Dim stfp As String = "CONTADO"
            If Plt_Opciones(80) = 0 Then titulo = ""
            If Cond_pago1 Then stfp = "CREDITO, Vence: " & FechaVence1.ToString
            ev.Graphics.DrawString(titulo & stfp, TipLetra, Brushes.Black, Plt_Opciones(73), CorY, Objstr)
        Else
            ev.Graphics.DrawString(Tits & " Vinculada a la " & DocSTR.ToString & " " & mp & ", de Fecha: " & FechaAfecta1.ToString, TipLetra, Brushes.Black, Plt_Opciones(73), CorY, Objstr)
        End If
        CorY += vSalto
        ' The order-number row is optional and moves the cursor only when it is drawn. Option 81
        ' adds the "Pedido Nro. " prefix.
        If Plt_Opciones(61) = 1 Then
            titulo = ""
            If Plt_Opciones(81) = 1 Then titulo = "Pedido Nro. "
            ev.Graphics.DrawString(titulo & PedNum1, TipLetra, Brushes.Black, Plt_Opciones(74), CorY, Objstr)
            CorY += vSalto
        End If

        TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        '=============================================================================================================
        Dim var As Single = 0, var2 As Single
        ' Each customer field has an optional label right-aligned at base+80 and a value
        ' left-aligned at base+85, which leaves a 5-unit gap. When the label is off, var stays 0
        ' and the value starts at the base coordinate itself.
        If Plt_Opciones(75) = 1 Then
            var = 80
            titulo = ClienteSTR.ToString 'ClienteSTR
            ev.Graphics.DrawString(titulo, TipLetra, Brushes.Black, Plt_Opciones(22) + var, CorY, Objstr)
            var = 85
        End If
        TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(Clinti1.ToString, TipLetra, Brushes.Black, Plt_Opciones(22) + var, CorY)
        CorY += vSalto
        var = 0
        If Plt_Opciones(76) = 1 Then
            var = 80
            TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString(IDpais.ToString & ":", TipLetra, Brushes.Black, Plt_Opciones(70) + var, CorY, Objstr)
            var = 85
        End If
        TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(Cii1.ToString, TipLetra, Brushes.Black, Plt_Opciones(70) + var, CorY)

        ' The phone and seller share the tax-id row, offset from option 72. The phone value starts
        ' at +250, or at +305 when its label is shown. var2 puts the seller 250 units past the
        ' phone value. For example, with a phone and its label, the seller label ends at +555 and
        ' its value starts at +560. With no phone, the seller label ends at +250.
        var = 250
        var2 = var
        If Tili1.ToString <> "" Then
            If Plt_Opciones(78) = 1 Then
                TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Telefono:", TipLetra, Brushes.Black, Plt_Opciones(72) + var, CorY, Objstr)
                var = 305
            End If
            TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(Tili1.ToString, 30), TipLetra, Brushes.Black, Plt_Opciones(72) + var, CorY)
            var2 = var + 250
        End If
        ' A String compared with Nothing in VB equals the empty string, so the seller is skipped
        ' when it is blank or when option 5 is off. The value is cut to 25 characters.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Vendedor:", TipLetra, Brushes.Black, Plt_Opciones(72) + var2, CorY, Objstr)
            TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(vendedor1.ToString, 25), TipLetra, Brushes.Black, Plt_Opciones(72) + (var2 + 5), CorY)
        End If
        CorY += vSalto
        var = 0
        If Plt_Opciones(77) = 1 Then
            var = 80
            TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Dirección:", TipLetra, Brushes.Black, Plt_Opciones(71) + var, CorY, Objstr)
            var = 85
        End If
        TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ' The address goes into a box that runs from its start X to option 23 and is two font
        ' sizes tall, so a long address wraps onto a second line. Here the cursor drops by only
        ' one font size; the next step adds the rest.
        Dim RectanAuxLg As New System.Drawing.Rectangle((Plt_Opciones(71) + var), CorY, Val(Plt_Opciones(23)) - Val(Plt_Opciones(71) + var), (Val(Plt_Opciones(47)) * 2))
        ev.Graphics.DrawString(Diri1.ToString, TipLetra, Brushes.Black, RectanAuxLg, objstr2)
        CorY += Val(Plt_Opciones(47))
        '=============================================================================================================

        '-- Configuracion para los incisos
        Dim bcanCaj As Boolean = False
        ' Bultos and transport share one row. Transport moves to offset 230 when the bulto count
        ' was printed, and otherwise stays at 80. Bultos appear only on invoices (EtipoDoc 0).
        var = 80
        If Plt_Opciones(6) = 1 Then
            CorY += vSalto
            bcanCaj = True
            If CajasBulticos1.ToString <> "" And EtipoDoc = 0 Then
                TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Bultos:", TipLetra, Brushes.Black, Plt_Opciones(22) + var, CorY, Objstr)
                TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Bold) 'CajasBulticos1
                ev.Graphics.DrawString(CajasBulticos1.ToString, TipLetra, Brushes.Black, Plt_Opciones(22) + (var + 5), CorY)
                var = 230
            End If
        End If
        If Plt_Opciones(7) = 1 Then
            ' When the bultos block is off, the cursor drops a fixed 20 units instead of a header
            ' step before the transport text.
            If bcanCaj = False Then CorY += 20
            If Transportes1.ToString <> Nothing Then
                TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                Dim xtrs As String = "Transporte: "
                ev.Graphics.DrawString(xtrs, TipLetra, Brushes.Black, Plt_Opciones(22) + var, CorY, Objstr)
                TipLetra = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 50), TipLetra, Brushes.Black, Plt_Opciones(22) + (var + 5), CorY)
            End If
        End If
        CorY += vSalto
        ' This optional frame boxes the whole header, from CorLog to the current cursor. It is 140
        ' units wider than the margins to match the 70-unit shift applied to CorX.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, CorLog, ev.MarginBounds.Width + 140, CorY - CorLog)
        ' Option 18 is a count of blank header steps left between the customer block and the item
        ' columns.
        CorY += vSalto * Plt_Opciones(18)

        TipLetra = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
        ' Column titles print only when option 69 is 0. Each title uses the same switch and X
        ' coordinate as its values in the row loop, so titles and values stay aligned.
        If Plt_Opciones(69) = 0 Then
            '-- Configuracion para los incisos
            ev.Graphics.DrawString("Cantidad", TipLetra, Brushes.Black, Plt_Opciones(33), CorY, Objstr)
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", TipLetra, Brushes.Black, Plt_Opciones(34), CorY)
            ev.Graphics.DrawString("Descripción", TipLetra, Brushes.Black, Plt_Opciones(35), CorY)
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(GarantiaCampo.ToString, TipLetra, Brushes.Black, Plt_Opciones(36), CorY)
            If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Precio " & MonedaSe.ToString, TipLetra, Brushes.Black, Plt_Opciones(37), CorY, Objstr) 'P.Unitario
            If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Dcto", TipLetra, Brushes.Black, Plt_Opciones(51), CorY, Objstr)
            ' The two extra currency price columns apply only when the selling currency MonedaSe
            ' equals Mone. The same test is repeated for each row.
            If MonedaSe.ToString = Mone.ToString Then
                If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString("Precio " & Monex1.ToString, TipLetra, Brushes.Black, Plt_Opciones(14), CorY, Objstr)
                If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString("Precio " & Monex2.ToString, TipLetra, Brushes.Black, Plt_Opciones(15), CorY, Objstr)
            End If
            If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, TipLetra, Brushes.Black, Plt_Opciones(38), CorY, Objstr)
            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, TipLetra, Brushes.Black, Plt_Opciones(39), CorY, Objstr)
            If Plt_Opciones(45) = 1 Then ev.Graphics.DrawString("Nro. Piezas", TipLetra, Brushes.Black, Plt_Opciones(46), CorY, Objstr)
            CorY += salto2
        End If

        '=============================================================================================================
        Dim stdesc As String, strLoteex As String
        ' The loop runs while the page has free slots, or when nothing has been placed yet; the
        ' ItemsActuales = 0 case keeps a page from printing no rows at all. Objtt is read as
        ' (column, row), with ItemsImpresos as the row. The exit test stops once ItemsImpresos
        ' passes MaximoTotal. So with MaximoTotal 4, rows 0 through 4 print, five in total.
        Do While ItemsActuales < MaxItems OrElse ItemsActuales = 0
            If ItemsImpresos > MaximoTotal Then Exit Do
            TipLetra = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            Dim Aststr As String = ""
            ' When part of the sale is for third parties, rows marked 1 in column 27 get a "(**)"
            ' prefix. The footnote explaining it is printed with the payment block on the last
            ' page.
            If MontoApagaraTerceros > 0 Then
                If Val(Objtt(27, ItemsImpresos).Value) = 1 Then Aststr = "(**) "
            End If
            Dim ffsub As Boolean = False
            ' A positive quantity in column 0 marks a product row. A row with zero or less is
            ' treated as text only, so its code, prices, discount and tax are not drawn. Option 49
            ' appends the unit from column 6, or from column 22 when column 23 is above 1.
            If Objtt(0, ItemsImpresos).Value > 0 Then
                Dim Stradd As String = ""
                If Plt_Opciones(49) = 1 Then
                    Stradd = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then Stradd = "  " & Objtt(22, ItemsImpresos).Value
                End If
                ffsub = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & Stradd, TipLetra, Brushes.Black, Plt_Opciones(33), CorY, Objstr)
            End If
            If Plt_Opciones(27) = 1 And ffsub Then ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), TipLetra, Brushes.Black, Plt_Opciones(34), CorY)
            strLoteex = ""
            If Plt_Opciones(10) = 1 Then
                ' A lot line is built only when both column 18 and column 19 have text. It is
                ' drawn under the description further down and takes its own slot.
                If Objtt(18, ItemsImpresos).Value <> "" And Objtt(19, ItemsImpresos).Value <> "" Then
                    strLoteex = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            Dim strdemo As String = ""
            ' Unless Ltrue is set or LdemoX is 2, every description gets the "VERSIÓN DEMOSTRATIVA
            ' " prefix.
            If Not Ltrue And LdemoX <> 2 Then strdemo = "VERSIÓN DEMOSTRATIVA "
            stdesc = Aststr & strdemo & Objtt(2, ItemsImpresos).Value
            ' The replacement is case-sensitive, so only "total" and "TOTAL" are changed; "Total"
            ' stays as written.
            stdesc = stdesc.Replace("total", "t*tal").Replace("TOTAL", "T*TAL")

            '================ formateamos carecteres de la descripcion  por linea
            Dim olCar As String = StrDup(Plt_Opciones(42), "E")
            Dim str As SizeF = ev.Graphics.MeasureString(olCar, TipLetra)
            Dim StroHe As Single = TipLetra.GetHeight(ev.Graphics)
            Dim bpasea As Boolean = False
            If stdesc.Length > Plt_Opciones(42) Then
                StroHe = TipLetra.GetHeight(ev.Graphics) * 2
                bpasea = True
            End If
            RectanAuxLg = New System.Drawing.Rectangle(Plt_Opciones(35), CorY, str.Width, StroHe)
            ev.Graphics.DrawString(stdesc, TipLetra, Brushes.Black, RectanAuxLg, objstr2)
            '======================================================================
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, TipLetra, Brushes.Black, Plt_Opciones(36), CorY) 'Garantia
            If Objtt(0, ItemsImpresos).Value > 0 Then
                ' temp1 starts as the unit price from column 3 and temp2 as the stored subtotal
                ' from column 4. Both are replaced only when a discount is applied.
                Dim temp0 As Double = Objtt(3, ItemsImpresos).Value 'temp0 Precio
                temp1 = temp0
                Dim temp2 As Double = Objtt(4, ItemsImpresos).Value 'Subtotal
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, temp0, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(37), CorY, Objstr) 'P.Unitario
                '-- Si es Numerico el campo 16 del %
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    ' The discount applies only when column 16 is numeric and positive, and option
                    ' 50 is on. Before My_Formati rounding to DecTot: a price of 100 with 15% and
                    ' quantity 3 gives a discount of 15, a net unit of 85 and a subtotal of 255,
                    ' which replaces column 4. The "15%   85" text is drawn in a smaller font.
                    If Plt_Opciones(50) = 1 And Objtt(16, ItemsImpresos).Value > 0 Then
                        Dim Tmparcent As Double = Objtt(16, ItemsImpresos).Value
                        Dim Tparcent2 As Double = My_Formati(temp0 * Tmparcent / 100, DecTot, 0)
                        temp1 = My_Formati(temp0 - Tparcent2, DecTot, 0)
                        Dim tt As String = My_Formati(Objtt(16, ItemsImpresos).Value, DecTot, 1) & "%   " & My_Formati(LTmonedaCH(LocalVmoneda1, temp1, MonedaSe.ToString), DecTot, 1)
                        temp2 = My_Formati(temp1 * Objtt(0, ItemsImpresos).Value, DecTot, 0)
                        ' The discount text uses half the row font plus 2. With option 48 = 9,
                        ' CInt(4.5) rounds to even and gives 4, so the font is 6.
                        TipLetra = New Font("Arial", (CInt(Val(Plt_Opciones(48)) / 2)) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(tt, TipLetra, Brushes.Black, Plt_Opciones(51), CorY, Objstr) 'P.Unitario
                    End If
                End If
                '----
                If MonedaSe.ToString = Mone.ToString Then
                    ' These prices convert the net unit temp1 through each currency's collection
                    ' rate. On a discounted row they are still drawn in the reduced font, because
                    ' the font is reset only afterward.
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), temp1, Monex1.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(14), CorY, Objstr)
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), temp1, Monex2.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(15), CorY, Objstr)
                End If
                ' The normal row font is restored here so the subtotal and the remaining columns
                ' of a discounted row print at full size.
                TipLetra = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, temp2, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(38), CorY, Objstr)
            End If
            If Plt_Opciones(32) = 1 Then
                If Objtt(0, ItemsImpresos).Value > 0 Then
                    ' The tax column shows the rate DevTaxNowValorDbl returns for the code in
                    ' column 5, or "(E)" when that value is zero or less.
                    Dim tax As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim taxtext As String = "(E)"
                    If tax > 0 Then
                        taxtext = My_Formati(tax, DecTot, 0)
                    End If
                    ev.Graphics.DrawString(taxtext, TipLetra, Brushes.Black, Plt_Opciones(39), CorY, Objstr)
                End If
            End If
            If Plt_Opciones(45) = 1 Then
                ' The piece count from column 38 prints only when it is positive, as a plain
                ' number.
                If Objtt(38, ItemsImpresos).Value > 0 Then ev.Graphics.DrawString(CStr(CDbl(Objtt(38, ItemsImpresos).Value)), TipLetra, Brushes.Black, Plt_Opciones(46), CorY, Objstr)
            End If
            ' A wrapped description takes one more page slot, and the cursor drops by one font
            ' height so the next line clears its second line.
            If bpasea Then
                ItemsActuales += 1
                CorY += TipLetra.GetHeight(ev.Graphics)
            End If

            '=== Impresion para los numeros de serial ==================================================================
            If strLoteex <> "" Then
                CorY += salto2
                ev.Graphics.DrawString(Strings.Left(strLoteex, 90), TipLetra, Brushes.Black, Plt_Opciones(35), CorY) 'Descripcion
                ItemsActuales += 1
            End If
            '===========================================================================================================
            If Not Serfact And Not PREPARAsERIAL Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    CorY += salto2
                    Dim Strdini As String = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(Strdini, 90), TipLetra, Brushes.Black, Plt_Opciones(35), CorY) 'Descripcion
                    ItemsActuales += 1
                    If Strdini.Length > 90 Then
                        CorY += salto2
                        ev.Graphics.DrawString(Strings.Mid(Strdini, 91, 90), TipLetra, Brushes.Black, Plt_Opciones(35), CorY) 'Descripcion
                        ItemsActuales += 1
                    End If
                End If
            End If


            '===========================================================================================================
            ItemsImpresos += 1
            ItemsActuales += 1
            CorY += salto2
        Loop
        '=== pintal el cupon de desconto ============================================================================
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), TipLetra, Brushes.Black, Plt_Opciones(35), CorY) 'Descripcion
            CorY += salto2
        End If
        '============================================================================================================
        '==== Impresion cuando llega el Limite de la Impresion de hoja ============================================================
        If ItemsImpresos > MaximoTotal Then
            ' The cursor drops past the unused row slots so the totals start at the same height
            ' whatever the item count. With MaxItems 20 and 14 slots used, it moves 6 × salto2.
            ' Math.Max keeps it from moving up when the slots overflowed.
            CorY += Math.Max(0, MaxItems - ItemsActuales) * (salto2)
            TipLetra = New Font("Arial", 8, FontStyle.Bold)
            CorLog = CorY - 1
            ' xC1 is the Y cursor for the legends, xy1 the Y where the totals end (it stays 0 if
            ' the totals block is off), and xC2 the width of the legend boxes.
            Dim xC1 As Integer = CorY, xy1 As Integer = 0, xC2 As Integer = 800
            ' ItemsImpresos equals MaximoTotal + 1 at this point, so the count shown is the number
            ' of rows printed across all pages.
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, TipLetra, Brushes.Black, Plt_Opciones(24), CorY)
            If Plt_Opciones(45) = 1 Then
                CorY += vSalto
                ev.Graphics.DrawString("Total Piezas " & nqtyTotaReallPiezas, TipLetra, Brushes.Black, Plt_Opciones(24), CorY)
            End If

            '=============================================================================================================

            '=== Impresion de la formas de pagos ===========================================================================
            If Plt_Opciones(55) = 1 Then
                Dim stfp As String = "Forma de Pago/Cobro: "
                ' The left column ends 50 units before the totals labels at option 54. That width
                ' keeps the payment text and notes from running into the totals on the right.
                Dim temptw1 As Integer = Plt_Opciones(54) - 50
                If Plt_Opciones(1) = 1 Then
                    CorY += vSalto
                    Dim RectanAux As New System.Drawing.Rectangle(Plt_Opciones(24), CorY, temptw1, 50)
                    TipLetra = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(stfp & MontosPagos1.ToString, TipLetra, Brushes.Black, RectanAux, objstr2)
                End If
                CorY += vSalto
                '================================ coloco la direccion de la retencion para el iva --
                Dim cory22temp As Integer = CorY
                If MontoApagaraTerceros > 0 Then
                    TipLetra = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
                    Dim Strsd As String = "(**)  Venta por cuenta de Terceros"
                    Dim RectanAux2 As New System.Drawing.Rectangle(Plt_Opciones(24), cory22temp, temptw1, cory22temp)
                    TipLetra = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(Strsd, TipLetra, Brushes.Black, RectanAux2, objstr2)
                    cory22temp += vSalto
                    TipLetra = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    Dim RectanAux21 As New System.Drawing.Rectangle(Plt_Opciones(24), cory22temp, temptw1, cory22temp + vSalto)
                    TipLetra = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(ClienteSTR.ToString & ": " & clintiTercerosSTR.ToString & " - " & IDpais.ToString & ": " & ciiTercerosStr.ToString, TipLetra, Brushes.Black, RectanAux21, objstr2)
                    cory22temp += (vSalto * 2)
                    TipLetra = New Font("Arial", 6, FontStyle.Regular)
                    RectanAux21 = New System.Drawing.Rectangle(Plt_Opciones(24), cory22temp, temptw1, cory22temp + vSalto)
                    TipLetra = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(nmensajeterceros, TipLetra, Brushes.Black, RectanAux21, objstr2)
                    cory22temp += (vSalto * 2)
                End If
                ' Each retention line moves the left-column cursor down a fixed 18 units and
                ' prints only when its amount is positive.
                If RetIva > 0 Then
                    ev.Graphics.DrawString("Retención " + IVApais.ToString + " " + Mone.ToString + "   " + My_Formati(RetIva, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), cory22temp)
                    cory22temp = cory22temp + 18
                End If
                If RetIslr > 0 Then
                    ev.Graphics.DrawString("Retención ISLR " + Mone.ToString + "   " + My_Formati(RetIslr, DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), cory22temp)
                    cory22temp = cory22temp + 18
                End If

                '= Totales ==================================================================================

                '=== subtotales ===
                If Plt_Opciones(86) = 1 Then
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Sub Total ", TipLetra, Brushes.Black, Plt_Opciones(54), CorY)
                End If
                TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), TipLetra, Brushes.Black, Plt_Opciones(25), CorY, Objstr)
                CorY += salto3

                '=== Descuentos ===
                If Plt_Opciones(86) = 1 Then
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ' The discount row always prints, even when it is zero. The surcharge row that
                    ' follows prints only when Tot_Recargo1 is positive.
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", TipLetra, Brushes.Black, Plt_Opciones(54), CorY)
                End If
                TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), TipLetra, Brushes.Black, Plt_Opciones(25), CorY, Objstr)
                CorY += salto3

                '=== Recargos ===
                If Tot_Recargo1 > 0 Then
                    If Plt_Opciones(86) = 1 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Recargos " & prRec1 & " % ", TipLetra, Brushes.Black, Plt_Opciones(54), CorY)
                    End If
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), TipLetra, Brushes.Black, Plt_Opciones(25), CorY, Objstr)
                    CorY += salto3
                End If

                '=== Otras Monedas ===
                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString Then
                        Dim yort As Integer = CorY
                        Dim TipLetraSmall As New Font("Arial", 7, FontStyle.Bold)
                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex1.ToString + " " + My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1, Monex1.ToString), DecTot, 1), TipLetraSmall, Brushes.Black, Plt_Opciones(24), yort)
                            yort = yort + 15
                        End If
                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex2.ToString + " " + My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), DecTot, 1), TipLetraSmall, Brushes.Black, Plt_Opciones(24), yort)
                        End If
                    End If
                End If
                '=============================================================================================================

                '=== Total Exento ==========================================================================================
                If Plt_Opciones(86) = 1 Then
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Total Exento ", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                End If
                TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                CorY += salto3
                '=============================================================================================================

                '== imprimimos el IVA =============================================================
                If Plt_Opciones(87) = 1 Then
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                End If
                TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                CorY += salto3

                TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                CorY += salto3
                '==================================================================================

                If B2 > 0 Then
                    If Plt_Opciones(87) = 1 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                    End If
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                    CorY += salto3

                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                    CorY += salto3
                End If
                If B3 > 0 Then
                    If Plt_Opciones(87) = 1 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                    End If
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                    CorY += salto3

                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                    CorY += salto3
                End If
                If B4 > 0 Then
                    If Plt_Opciones(87) = 1 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                    End If
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                    CorY += salto3
                End If
                '= Total ==============================================================================

                If MontoApagaraTerceros > 0 Then
                    ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString, TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                    CorY += salto3 + 2
                    Dim sR As Integer = CorY - 4
                    ev.Graphics.DrawLine(Pens.Black, Plt_Opciones(82), sR, Plt_Opciones(84), sR)
                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                    CorY += salto3

                    'Exento
                    If Bet > 0 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Total Exento ", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(25), CorY, Objstr)
                        CorY += salto3
                    End If
                    'Bases imponibles 
                    If B1t > 0 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                        CorY += salto3
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                        CorY += salto3
                    End If
                    If B2t > 0 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                        CorY += salto3
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                        CorY += salto3
                    End If
                    If B3t > 0 Then
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                        CorY += salto3
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                        CorY += salto3
                    End If
                    If B4t > 0 Then
                        TipLetra = New Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), TipLetra, Brushes.Black, Plt_Opciones(82), CorY)
                        TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(84), CorY, Objstr)
                        CorY += salto3
                    End If
                    ' This closes the third-party section with the MontoApagaraTerceros total, in
                    ' whichever font the last drawn breakdown row left.
                    ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString, TipLetra, Brushes.Black, Plt_Opciones(54), CorY)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString), "#,##0.00"), TipLetra, Brushes.Black, Plt_Opciones(25), CorY, Objstr)
                    CorY += salto3
                End If

                ' "TOTAL Operación" is MontoApagar1 less DevCalculoTotalIGTF(LocalTaxIGTF). "TOTAL
                ' A Pagar" below is MontoApagar1 itself, so the two rows differ by exactly the
                ' amount on the extra row when it is drawn.
                ev.Graphics.DrawString("TOTAL Operación " + MonedaSe.ToString, TipLetra, Brushes.Black, Plt_Opciones(54), CorY)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), TipLetra, Brushes.Black, Plt_Opciones(25), CorY, Objstr)
                CorY += salto3
                ' The extra row prints only for MyCodeCountry 862 when IsAgenteRetIva is set. It
                ' shows the LocalTaxIGTF base in the label and the computed amount right-aligned.
                If MyCodeCountry = 862 And IsAgenteRetIva Then
                    'Impresion del IGTF
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("IGTF Percibido 03% Sobre: " & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(54), CorY)
                    TipLetra = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), TipLetra, Brushes.Black, Plt_Opciones(25), CorY, Objstr)
                    CorY += salto3
                End If
                ' With option 88 on, the label and amount use a font 3 points larger than the
                ' totals. Otherwise the amount keeps the font left by the previous row.
                If Plt_Opciones(88) = 1 Then
                    TipLetra = New Font("Arial", Plt_Opciones(53) + 3, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL A Pagar " + MonedaSe.ToString, TipLetra, Brushes.Black, Plt_Opciones(83), CorY)
                End If
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), TipLetra, Brushes.Black, Plt_Opciones(85), CorY, Objstr)
                CorY += salto3

                ' xy1 records where the totals end, and option 60 adds that many blank totals
                ' steps before the legends. When MaxItems is under 12, the legends move to the
                ' left-column cursor and narrow to option 54 minus 50, so they sit beside the
                ' totals.
                xy1 = CorY
                CorY += (salto3 * Plt_Opciones(60))
                xC1 = CorY
                If MaxItems < 12 Then
                    xC2 = Plt_Opciones(54) - 50
                    xC1 = cory22temp
                End If
                Dim RectanAux3 As New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                ' Each legend first moves xC1 down one header step and then draws into a box that
                ' starts at that height, so the legends stack in the order written.
                Dim stxt As String = DevolverLeyendaformlIbreVzla()
                If stxt <> "" Then
                    xC1 = xC1 + vSalto
                    RectanAux3 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                    TipLetra = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(stxt, TipLetra, Brushes.Black, RectanAux3, objstr2)
                End If
                If Plt_Opciones(56) = 1 Then
                    xC1 = xC1 + vSalto
                    RectanAux3 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                    TipLetra = New Font("Arial", 7, FontStyle.Regular)
                    ' The exchange-rate note gets the grand total, the first base and tax, the
                    ' exempt base and the LocalTaxIGTF base. All of these are computed outside
                    ' this method.
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), TipLetra, Brushes.Black, RectanAux3, objstr2)
                End If
                '=============================================================================================================
                '=== FORMA LIBRE PAGO EN BS{Aviso de pago(s)} === 
                If Plt_Opciones(2) = 1 Then
                    xC1 = xC1 + vSalto
                    RectanAux3 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                    TipLetra = New Font("Arial", 8, FontStyle.Regular)
                    ' The amount in words comes from the grand total converted to the selling
                    ' currency and formatted with DecTot before Num2Text.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0)), TipLetra, Brushes.Black, RectanAux3, objstr2)
                End If
                '=============================================================================================================
                If Plt_Opciones(57) = 1 Then
                    ' The signature line leaves an extra blank step above it.
                    xC1 = xC1 + (vSalto * 2)
                    TipLetra = New Font("Arial", 7, FontStyle.Regular)
                    RectanAux3 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", TipLetra, Brushes.Black, RectanAux3, objstr2)
                End If
                '=============================================================================================================
                If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, CorLog, ev.MarginBounds.Width + 140, CorY - CorLog)
                '=============================================================================================================
            End If
            ' Once the legends are below the totals, the narrow left-column width no longer
            ' applies, so the boxes widen back to 800. When the totals block was off, xy1 is 0 and
            ' any positive xC1 widens them.
            If xC1 > xy1 And xC2 < 800 Then xC2 = 800
            Dim RectanAux12 As New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
            ' Each optional message that follows moves down two header steps plus 7 and wraps
            ' inside a box of width xC2. A blank message is skipped and takes no space.
            If FisMsgDynamic.ToString <> Nothing Then
                xC1 = xC1 + (vSalto * 2 + 7)
                TipLetra = New Font("Arial", 7, FontStyle.Regular)
                RectanAux12 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, TipLetra, Brushes.Black, RectanAux12, objstr2)
            End If
            If xC1 > xy1 And xC2 < 800 Then xC2 = 800
            If xC1 > xy1 And xC2 < 800 Then xC2 = 800
            If Cuufe1 <> "" Then
                xC1 = xC1 + (vSalto * 2 + 7)
                TipLetra = New Font("Arial", 7, FontStyle.Regular)
                RectanAux12 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                ev.Graphics.DrawString(Cuufe1, TipLetra, Brushes.Black, RectanAux12, objstr2)
            End If
            If xC1 > xy1 And xC2 < 800 Then xC2 = 800
            If mensajeNuevo1.ToString <> "" Then
                xC1 = xC1 + (vSalto * 2 + 7)
                TipLetra = New Font("Arial", 7, FontStyle.Regular)
                RectanAux12 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, TipLetra, Brushes.Black, RectanAux12, objstr2)
            End If
            If xC1 > xy1 And xC2 < 800 Then xC2 = 800
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                xC1 = xC1 + (vSalto * 2 + 7)
                TipLetra = New Font("Arial", 7, FontStyle.Regular)
                RectanAux12 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, TipLetra, Brushes.Black, RectanAux12, objstr2)
            End If
            If xC1 > xy1 And xC2 < 800 Then xC2 = 800
            If MensajeINAlldocs.ToString <> Nothing Then
                xC1 = xC1 + (vSalto * 2 + 7)
                TipLetra = New Font("Arial", 7, FontStyle.Regular)
                RectanAux12 = New Rectangle(Plt_Opciones(24), xC1, xC2, xC1 + vSalto + 3)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString, TipLetra, Brushes.Black, RectanAux12, objstr2)
            End If

            '===================================================================================================
            ' === PARA EL CODIGO DE BARRA '
            If Plt_Opciones(16) = 1 Then
                Try
                    xC1 = xC1 + (vSalto * 2 + 7)
                    Dim xWidth As Int16 = 100
                    Dim xHeight As Int16 = 50
                    Dim xCt As Integer = ((ev.MarginBounds.Width + 60) / 2) - (xWidth / 2)

                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + xCt, xC1, xWidth, xHeight)
                Catch ex As Exception
                End Try
            End If
            ' This 100-by-100 image is placed one header step below CorY, the end of the totals
            ' column, not at the legend cursor. Errors are swallowed the same way.
            If Cuufe1 <> "" Then
                Try
                    CorY += vSalto
                    Dim xWidth As Int16 = 100
                    Dim xHeight As Int16 = 100
                    Dim xCt As Integer = ((ev.MarginBounds.Width + 60) / 2) - (xWidth / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Cuufe1), CorX + xCt, CorY, xWidth, xHeight)
                Catch ex As Exception
                End Try
            End If
            CorY = xC1
            '============================================================================================================
            ItemsImpresos = 0        '--Razeteo las variables para poner de nuevo en ceros
            ItemsActuales = 0        '--Razeteo las variables para poner de nuevo en ceros
            CorX = 0
            CorY = 0
            ev.HasMorePages = False
        Else

            ' On a continuation page only the page counters and cursor are reset. ItemsImpresos is
            ' kept so the next call resumes at the next row, and the notice shows how many rows
            ' have printed so far.
            If Plt_Opciones(4) = 1 Then
                CorY += vSalto
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), CorY)
            End If
            ItemsActuales = 0        ' --Razeteo las variables para poner de nuevo en ceros
            CorY = 0
            ev.HasMorePages = True
        End If
    End Sub
#End Region
#End Region
End Class
