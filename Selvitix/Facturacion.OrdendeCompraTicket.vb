' Draws a purchase order as a narrow ticket, one page per PrintPage call, onto the Graphics of the
' event arguments. Each call redraws the header block: optional title, order number, date,
' optional supplier, time, optional seller and payment notes. It then prints grid rows from Objtt,
' starting at ItemsImpresos and running through MaximoTotal. Cory, CorX and ItemsImpresos are
' shared fields, so when a page fills the handler sets HasMorePages and returns, and the next call
' resumes at the saved row. After the last row it prints totals, then resets those fields to zero
' for the next print job.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst
Imports DPFPShrNET
Imports System.Web
Imports System.Text
Imports ZXing
Partial Public Class Facturacion
    Private Sub OrdendeCompraTicket_legal(sender As Object, ByVal ev As PrintPageEventArgs) 'ORDEN DE COMPRA CON ESPACIO BLANCO PARA RAYAR
        Dim Fuente2 As String
        Fuente2 = "Arial"
        Dim Tipoletra As New Font(Fuente2, 8, FontStyle.Bold)
        Dim sf As New StringFormat 'dereche
        Dim Centrado As New StringFormat(StringFormatFlags.NoClip)
        Dim Izquierda As New StringFormat(StringFormatFlags.NoClip)
        Centrado.Alignment = StringAlignment.Center
        Izquierda.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far
        ' The starting vertical offset is 20 units per step of option 17, so a value of 3 starts
        ' drawing at 60.
        Cory = (Plt_Opciones(17) * 20)
        CorX = 0

        Dim col, coltotal As Integer
        ' col is a character count used to cut strings with Strings.Left, while coltotal is the x
        ' coordinate where right-aligned text (format sf) ends and where separator lines stop.
        col = 40
        coltotal = 280

        ' Ticket type 0 gives the wide layout (280/40) and type 1 the narrow one (190/30); any
        ' other value keeps the defaults set just above, which match type 0.
        If TipoTicket = 0 Then
            coltotal = 280
            col = 40
        ElseIf TipoTicket = 1 Then
            coltotal = 190
            col = 30
        End If
        'Fin seccion de vista 1
        If Plt_Opciones(3) = 1 Then
            ' The helper returns the new vertical position, so everything below starts under
            ' whatever title block it drew.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, col, coltotal, Val(Plt_Opciones(44)))
        End If

        Tipoletra = New Font(Fuente2, 9, FontStyle.Bold)

        If Plt_Opciones(8) = 1 Then
            ' Because sf aligns far, coltotal is the right edge of the text, not its start.
            ev.Graphics.DrawString(Strings.Left("Orden de Compra # " & PedNum1, col), Tipoletra, Brushes.Black, coltotal, Cory, sf) '----------------derecha
        End If
        ' Cory advances even when option 8 hides the order number, so the date keeps the same
        ' position either way.
        Cory += Tipoletra.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString, col), Tipoletra, Brushes.Black, coltotal, Cory, sf) '----------------derecha
        Cory += Tipoletra.GetHeight(ev.Graphics) + 2

        ' In Visual Basic an empty string compares equal to Nothing, so the supplier block is
        ' skipped when Clinti1 is empty as well as when it is Nothing.
        If Clinti1.ToString <> Nothing Then

            Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left("Proveedor", col), Tipoletra, Brushes.Black, 0, Cory)
            Cory += Tipoletra.GetHeight(ev.Graphics) + 2
            Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(Clinti1.ToString.ToUpper, col), Tipoletra, Brushes.Black, 0, Cory)

            Cory += Tipoletra.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & Cii1.ToString.ToUpper, col), Tipoletra, Brushes.Black, 0, Cory)

            Cory += Tipoletra.GetHeight(ev.Graphics) + 2

            If Diri1.ToString <> Nothing Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Diri1.ToString, col), Tipoletra, Brushes.Black, 0, Cory)
                Cory += Tipoletra.GetHeight(ev.Graphics) + 2

                ' The first line holds col-11 address characters after the 11-character
                ' "DIRECCION: " label. The continuation starts at the next character, at position
                ' col-10.
                If Len(Diri1.ToString) > col - 11 Then
                    ' With col = 40 and a 50-character address, the first line shows characters 1
                    ' to 29 and this line shows characters 30 to 50. Anything past character
                    ' col-11+col is dropped. This continuation line advances Cory without the
                    ' extra 2 units.
                    ev.Graphics.DrawString(Mid(Diri1.ToString, col - 10, col), Tipoletra, Brushes.Black, 0, Cory)
                    Cory += Tipoletra.GetHeight(ev.Graphics)
                End If
            End If

            If Tili1.ToString <> Nothing Then
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & Tili1.ToString, col), Tipoletra, Brushes.Black, 0, Cory)
                Cory += Tipoletra.GetHeight(ev.Graphics) + 2
            End If
        End If


        Tipoletra = New Font(Fuente2, 7, FontStyle.Regular)
        ' The time line is printed unconditionally, even when the supplier block was skipped.
        ev.Graphics.DrawString("Hora: " & Lahora1.ToString, Tipoletra, Brushes.Black, 0, Cory)

        Cory += Tipoletra.GetHeight(ev.Graphics) + 2

        Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)

        Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
        ' Because this uses And rather than AndAlso, both conditions are evaluated and both must
        ' hold for the seller line to print.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & vendedor1.ToString, col), Tipoletra, Brushes.Black, 0, Cory)
            Cory += Tipoletra.GetHeight(ev.Graphics) + 2
        End If
        ' This heading always prints; the transport and extra-detail lines below it appear only
        ' when their text is non-empty.
        ev.Graphics.DrawString(Strings.Left("Acuerdos y/o Metodos de Pago", col), Tipoletra, Brushes.Black, 0, Cory)
        Cory += Tipoletra.GetHeight(ev.Graphics) + 2
        If Transportes1.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(Transportes1.ToString & " " & CajasBulticos1.ToString, col), Tipoletra, Brushes.Black, 0, Cory)
            Cory += Tipoletra.GetHeight(ev.Graphics) + 2
        End If
        If NdetallesExtras.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(NdetallesExtras.ToString, col), Tipoletra, Brushes.Black, 0, Cory)
            Cory += Tipoletra.GetHeight(ev.Graphics) + 2
        End If

        Dim rectangle1 As Rectangle
        rectangle1 = New Rectangle(0, Cory, coltotal, 5)
        ' Option 58 controls only the optional separators. Cory still advances by 2 when the line
        ' is not drawn, so the spacing stays the same.
        If Plt_Opciones(58) = 1 Then
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, coltotal, Cory)
        End If
        Cory += 2
        Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
        Dim Producto As String
        Producto = ("Descripción")
        ev.Graphics.DrawString(Producto, Tipoletra, Brushes.Black, 0, Cory)

        ' Option 31 adds a right-aligned cost heading. The row amounts below are printed whether
        ' or not this heading is shown.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("COSTOS " & MonedaSe.ToString, Tipoletra, Brushes.Black, coltotal, Cory, sf)
        End If
        Cory += Tipoletra.GetHeight(ev.Graphics) + 2
        Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)

        rectangle1 = New Rectangle(0, Cory, coltotal, 5)
        ' Unlike the other separators, this line under the column headings is always drawn.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, coltotal, Cory)
        Cory += 2
        '''''Detalles
        Do While ItemsImpresos <= (MaximoTotal)
            Dim nombret As String
            Dim CantiP As String

            Dim Produmostrar As String
            Produmostrar = ""

            If Plt_Opciones(27) = 1 Then
                ' Option 27 puts column 1's value, plus a space, in front of the column 2 text.
                Produmostrar = Objtt.Item(1, ItemsImpresos).Value & " "
            End If
            nombret = Produmostrar & Objtt.Item(2, ItemsImpresos).Value  'Take Datagrid data here for item rows printing
            ' The first line of each row joins column 0, column 6, an "X" and the currency code.
            ' It then adds column 3 after converting it with LTmonedaCH from LocalVmoneda1 into
            ' MonedaSe and formatting it with My_Formati using DecTot.
            CantiP = " " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1)
            ev.Graphics.DrawString(CantiP, Tipoletra, Brushes.Black, 0, Cory)
            Cory += Tipoletra.GetHeight(ev.Graphics)

            Dim CantC As Int16
            ' Fourteen characters are kept free on the right for the amount; with col = 40 the
            ' name field is 26 characters wide.
            CantC = (col - 14)
            Dim concod As String
            ' The text is padded with spaces and then cut, so concod is always exactly CantC
            ' characters long, even for short or empty names.
            concod = Strings.Left(nombret & Space(CantC), CantC)
            ev.Graphics.DrawString(concod, Tipoletra, Brushes.Black, 0, Cory)

            Dim porpor1 As String
            Dim totales1 As String
            porpor1 = Objtt.Item(10, ItemsImpresos).Value & "%"
            totales1 = My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(6, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1) & porpor1
            ' The right-aligned amount is column 6, converted and formatted the same way as above,
            ' with column 10 and a percent sign appended.
            ev.Graphics.DrawString(totales1, Tipoletra, Brushes.Black, coltotal, Cory, sf)

            ' Name overflow goes on one extra line, starting at character CantC+1 and taking up to
            ' col characters. With col = 40, a 50-character name prints characters 1 to 26 and
            ' then 27 to 50. Text beyond CantC+col characters is not printed.
            If nombret.Length > CantC Then
                Cory += Tipoletra.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(nombret, CantC + 1, col), Tipoletra, Brushes.Black, 0, Cory)
            End If
            ' Each row ends with a 5-unit gap before the next row.
            Cory = Cory + Tipoletra.GetHeight(ev.Graphics) + 5
            ItemsImpresos += 1
            ' The page check runs after a row is fully drawn, so a row is never split across
            ' pages. The loop stops at the bottom margin or once the last row has been printed.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > MaximoTotal Then
                Exit Do
            End If
        Loop
        ' A new page is requested only while ItemsImpresos is still at or below MaximoTotal.
        ' ItemsImpresos is left untouched so the next call continues from that row.
        If ItemsImpresos <= MaximoTotal Then
            CorX = 0
            Cory = (Plt_Opciones(17) * 20)
            ev.HasMorePages = True
            Exit Sub
        End If
        'se acabaron los items entonces imprimimos totales
        'TOTALES
        rectangle1 = New Rectangle(0, Cory, coltotal, 5)
        If Plt_Opciones(58) = 1 Then
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, coltotal, Cory)
        End If

        Cory += 1

        If Plt_Opciones(4) = 1 Then
            Tipoletra = New Font(Fuente2, 8, FontStyle.Bold)
            ' At this point ItemsImpresos equals MaximoTotal + 1. With rows 0 to 4, for example,
            ' it prints "Total Items 5".
            ev.Graphics.DrawString("Total Items " & ItemsImpresos, Tipoletra, Brushes.Black, 0, Cory)
            Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
            Cory += Tipoletra.GetHeight(ev.Graphics) + 5

        End If

        If CuponDesco.ToString <> "" Then
            ' The coupon text is cut at 90 characters rather than at col.
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), Tipoletra, Brushes.Black, 0, Cory)
            Cory += Tipoletra.GetHeight(ev.Graphics)
        End If

        ' Option 55 gates the whole money block, including the TOTAL line and the amount in words.
        ' Each amount is converted from LocalVmoneda1 into MonedaSe before formatting.
        If Plt_Opciones(55) = 1 Then
            Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
            Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
            ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
            Cory += Tipoletra.GetHeight(ev.Graphics)
            ' Discount and surcharge lines appear only when their totals are positive; a zero or
            ' negative value prints nothing.
            If Tot_Desc1 > 0 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString("Descuentos " & prdes1 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)
            End If
            If Tot_Recargo1 > 0 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString("Recargos " & prRec1 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)

            End If

            If Be > 0 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)
            End If

            ' Each of the three rate slots prints as a pair: base B and tax I. The pair is keyed
            ' on the tax amount, so a slot with a base but zero tax is not shown.
            If I1 > 0 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)

                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)

            End If
            If I2 > 0 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)

            End If
            If I3 > 0 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)

                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)

            End If

            ' The fourth base is keyed on the base amount itself. Its label comes from
            ' DevTaxNameSTR(4), and no separate tax line follows it.
            If B4 > 0 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Bold)
                ev.Graphics.DrawString("BASE IMP. " & DevTaxNameSTR(4) & " " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
                Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
                Cory += Tipoletra.GetHeight(ev.Graphics)
            End If

            Tipoletra = New Font(Fuente2, 8, FontStyle.Bold)

            ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, Tipoletra, Brushes.Black, 0, Cory)
            Tipoletra = New Font(Fuente2, 8, FontStyle.Regular)
            ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString()), DecTot, 1), Tipoletra, Brushes.Black, coltotal, Cory, sf)
            Cory += Tipoletra.GetHeight(ev.Graphics)

            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, coltotal, Cory)
            End If
            Cory += 2

            If Plt_Opciones(2) = 1 Then
                Tipoletra = New Font(Fuente2, 7, FontStyle.Regular)
                Dim ladelivery As Rectangle = New Rectangle(CorX, Cory, coltotal, Tipoletra.GetHeight(ev.Graphics) * 2)
                ' Here the amount is formatted with a final argument of 0 instead of 1 before
                ' Num2Text turns it into words. The x position is taken from option 24 rather than
                ' from CorX.
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString()), DecTot, 0)), Tipoletra, Brushes.Black, Int(Plt_Opciones(24)), Cory)
                ' Two font heights are reserved, so the amount in words has room to run onto a
                ' second line.
                Cory += Tipoletra.GetHeight(ev.Graphics) * 2
            End If
        End If


        ' Option 21 adds that many blank lines in the current font, and the dash is drawn below
        ' them as the last mark on the page.
        Cory += (Val(Plt_Opciones(21)) * Tipoletra.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("-", Tipoletra, Brushes.Black, 0, Cory)

        ' Resetting the shared row index and coordinates lets the next print job start again from
        ' row 0 at the top. HasMorePages = False ends the current job.
        ItemsImpresos = 0
        CorX = 0
        Cory = 0
        ev.HasMorePages = False


    End Sub


End Class
