' Draws one page of a transfer-guide receipt for a PrintDocument's PrintPage event, stacking text
' from top to bottom by advancing the shared Y cursor Cory after every line. The order on each
' page is: the optional title block, the header and customer data, a column heading, and then grid
' rows from Objtt. Rows start at ItemsImpresos, which persists between calls, so each page picks
' up where the previous page stopped. When the last row has been printed, the totals and footer
' are drawn, the counters are reset and HasMorePages is cleared. Otherwise HasMorePages is set and
' the event fires again, which redraws the header on the next page. Plt_Opciones flags decide
' which optional parts appear.
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Math
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification
Imports System.Data.DataRowView


Partial Public Class Facturacion

    Private Sub GuiatrasladoTicket_CF(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fontName As String = "Arial"

        Dim fontTitleInStore As New Font(fontName, 8, FontStyle.Bold)

        ' The Far format right-aligns text so that it ends at the x passed to DrawString, which
        ' here is anchoItems. PrintCentrado centres text inside a rectangle, and NoClip lets text
        ' extend past that rectangle's height.
        Dim printFormat As New StringFormat()
        Dim PrintCentrado As New StringFormat(StringFormatFlags.NoClip)
        Dim Alineado As New StringFormat(StringFormatFlags.NoClip)

        PrintCentrado.Alignment = StringAlignment.Center
        Alineado.Alignment = StringAlignment.Near
        printFormat.Alignment = StringAlignment.Far

        ' The starting Y is the option value times 20 units. The else branch further down restores
        ' this same offset for each following page.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        Dim contsepara As Integer = 40
        Dim anchoItems As Integer = 280


        ' The layout has two widths. Type 0 uses a 280-unit right edge and 40 characters per line,
        ' and any other type uses 190 units and 30 characters. contsepara is the character limit
        ' used for every Strings.Left cut and every separator length.
        If TipoTicket = 0 Then
            anchoItems = 280
            contsepara = 40

        Else
            anchoItems = 190
            contsepara = 30

        End If

        ' The title routine receives the current Y and returns the Y below the block it drew.
        If Plt_Opciones(3) = 1 Then Cory = TituloReportesTicket_Best(ev, Cory, CorX, contsepara, anchoItems, CByte(Val(Plt_Opciones(44))))

        If mensajeNuevo1.Length > 1 Then

            Dim countSalto As Integer
            Dim Salto As Integer

            Dim cont As Integer = Len(mensajeNuevo1.ToString())

            ' This loop estimates how many wrapped lines the message needs for the rectangle
            ' height. For example, a 50-character message with contsepara 40 counts a break at
            ' w=40 and another at w=50, and the extra line added afterwards gives 3 line heights.
            For w = 0 To cont

                If Salto = contsepara Or w = mensajeNuevo1.ToString().Length Then
                    countSalto = countSalto + 1
                    Salto = 0

                Else
                    Salto = Salto + 1

                End If


            Next

            countSalto = countSalto + 1


            fontTitleInStore.Dispose()
            fontTitleInStore = New Font("Arial", 9, FontStyle.Regular)
            ' DrawString wraps the text inside this rectangle's width, so the counted lines only
            ' set how far Cory moves.
            Dim rectSpace As New Rectangle(CorX, Cory, anchoItems, countSalto * fontTitleInStore.GetHeight(ev.Graphics))

            ev.Graphics.DrawString(mensajeNuevo1.ToString(), fontTitleInStore, Brushes.Black, rectSpace, PrintCentrado)

            Cory += countSalto * fontTitleInStore.GetHeight(ev.Graphics)

        End If

        fontTitleInStore.Dispose()
        fontTitleInStore = New Font(fontName, 9, FontStyle.Bold)
        ' The text is cut to contsepara characters before it is drawn right-aligned.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Strings.Left("Guía de Traslado # " + NGuiaDespacho, contsepara), fontTitleInStore, Brushes.Black, anchoItems, Cory, printFormat)
        Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2

        fontTitleInStore.Dispose()
        fontTitleInStore = New Font(fontName, 8, FontStyle.Regular)


        ev.Graphics.DrawString(Strings.Left("Fecha: " + FechaEmite1.ToString(), contsepara), fontTitleInStore, Brushes.Black, anchoItems, Cory, printFormat)
        Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Traslado, No Representa venta", fontTitleInStore, Brushes.Black, 0, Cory)
        Cory += fontTitleInStore.GetHeight() + 1
        ev.Graphics.DrawString("Motivo: ", fontTitleInStore, Brushes.Black, 0, Cory)
        Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2

        ' VB compares a string to Nothing as if it were an empty string, so the customer block is
        ' skipped when the name is blank.
        If Clinti1.ToString <> Nothing Then

            fontTitleInStore.Dispose()
            fontTitleInStore = New Font(fontName, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString(), contsepara), fontTitleInStore, Brushes.Black, 0, Cory)
            Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2

            fontTitleInStore.Dispose()
            fontTitleInStore = New Font(fontName, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(Clinti1.ToString().ToUpper(), contsepara), fontTitleInStore, Brushes.Black, 0, Cory)
            Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString() + " " + Cii1.ToString().ToUpper(), contsepara), fontTitleInStore, Brushes.Black, 0, Cory)
            Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2
            If Diri1.ToString <> Nothing Then
                fontTitleInStore.Dispose()
                fontTitleInStore = New Font(fontName, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " + Diri1.ToString(), contsepara), fontTitleInStore, Brushes.Black, 0, Cory)

                Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2

                ' 11 is the length of "DIRECCION: ". A longer address gets a second line taken
                ' from the first character that did not fit.
                If Len(Diri1.ToString) > contsepara - 11 Then
                    ' With contsepara 40, the first line shows 29 address characters and this line
                    ' prints up to 40 more, starting at character 30.
                    ev.Graphics.DrawString(Mid(Diri1.ToString, contsepara - 10, contsepara), fontTitleInStore, Brushes.Black, 0, Cory)

                    Cory += fontTitleInStore.GetHeight(ev.Graphics)
                End If

            End If


            If Tili1.ToString <> Nothing Then
                fontTitleInStore.Dispose()
                fontTitleInStore = New Font(fontName, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " + Tili1.ToString(), contsepara), fontTitleInStore, Brushes.Black, 0, Cory)
                Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2
            End If

        End If

        fontTitleInStore.Dispose()
        fontTitleInStore = New Font(fontName, 7, FontStyle.Bold)

        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & PedNum1, fontTitleInStore, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, fontTitleInStore, Brushes.Black, 0, Cory)

            End If
        End If

        ' Cory advances here even when option 61 is off, so a blank line is left in that case.
        Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2

        fontTitleInStore.Dispose()
        fontTitleInStore = New Font(fontName, 8, FontStyle.Regular)


        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & vendedor1.ToString(), contsepara), fontTitleInStore, Brushes.Black, 0, Cory)
            Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2
        End If

        ' The rectangle is only 5 units high, but NoClip lets the dashes draw at full font height,
        ' and Cory then advances by a whole line.
        Dim rect As New Rectangle(0, Cory, anchoItems, 5)

        ev.Graphics.DrawString(StrDup(contsepara, "-"), fontTitleInStore, Brushes.Black, rect, PrintCentrado)
        Cory += fontTitleInStore.GetHeight(ev.Graphics)
        fontTitleInStore.Dispose()
        fontTitleInStore = New Font(fontName, 7, FontStyle.Bold)

        Dim columnDesc As String = "Descripción"

        ev.Graphics.DrawString(columnDesc, fontTitleInStore, Brushes.Black, 0, Cory)

        ' Option 31 controls both this price heading and the per-row price drawn inside the loop,
        ' which keeps the heading and the column together.
        If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("PRECIOS " + MonedaSe.ToString(), fontTitleInStore, Brushes.Black, anchoItems, Cory, printFormat)
        Cory += fontTitleInStore.GetHeight(ev.Graphics)

        fontTitleInStore.Dispose()
        fontTitleInStore = New Font(fontName, 8, FontStyle.Regular)
        rect = New Rectangle(0, Cory, anchoItems, 5)
        ev.Graphics.DrawString(StrDup(contsepara, "-"), fontTitleInStore, Brushes.Black, rect, PrintCentrado)
        Cory += fontTitleInStore.GetHeight(ev.Graphics)

        ' MaximoTotal is an inclusive last index. Rows continue from the ItemsImpresos value left
        ' by the previous page.
        While ItemsImpresos <= MaximoTotal

            Dim LotexLine As String
            Dim ProximaLineaDesc As String

            Dim LineDesc As String

            LotexLine = ""

            ' A lot line is built only when option 10 is on and both columns 18 and 19 are
            ' non-empty.
            If Plt_Opciones(10) = 1 Then If CStr(Objtt.Item(18, ItemsImpresos).Value) <> "" And CStr(Objtt.Item(19, ItemsImpresos).Value) <> "" Then LotexLine = "Lote # " & Objtt.Item(18, ItemsImpresos).Value & "-" & Objtt.Item(19, ItemsImpresos).Value


            ProximaLineaDesc = ""
            If Plt_Opciones(27) = 1 Then ProximaLineaDesc = Objtt.Item(1, ItemsImpresos).Value


            LineDesc = ProximaLineaDesc + " " & Objtt.Item(2, ItemsImpresos).Value

            ' The first row line is grid columns 0 and 6, then " X ", then the value of column 3
            ' converted to MonedaSe and formatted to DecTot decimals.
            Dim textColumn As String = " " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " &
                My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1)

            ev.Graphics.DrawString(textColumn, fontTitleInStore, Brushes.Black, 0, Cory)
            Cory += fontTitleInStore.GetHeight(ev.Graphics)

            ' The description column leaves 14 characters for the price on the right, which is 26
            ' characters at width 40 and 16 at width 30. The padding added before Left makes the
            ' result exactly that length.
            Dim medio As Int16 = contsepara - 14
            Dim DescTXT As String = Strings.Left(LineDesc + Space(medio), medio)

            ev.Graphics.DrawString(DescTXT, fontTitleInStore, Brushes.Black, 0, Cory)

            If Plt_Opciones(31) = 1 Then
                Dim PrecioItem As String = My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(4, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1)
                ev.Graphics.DrawString(PrecioItem, fontTitleInStore, Brushes.Black, anchoItems, Cory, printFormat)
            End If

            ' Overflow goes onto one extra line, starting at character medio+1 and holding up to
            ' contsepara characters. For example, a 70-character description at width 40 prints
            ' characters 1–26 and 27–66, and characters 67–70 are not printed.
            If LineDesc.Length > medio Then
                Cory += fontTitleInStore.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(LineDesc, medio + 1, contsepara), fontTitleInStore, Brushes.Black, 0, Cory)
            End If

            If LotexLine <> "" Then
                Cory += fontTitleInStore.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Strings.Left(LotexLine, 90), fontTitleInStore, Brushes.Black, 0, Cory)
                ItemsActuales += 1
            End If
            ' The discount line is drawn only when column 16 is numeric, option 50 is on and the
            ' value is positive. In the single-line If, both statements after Then run only then,
            ' and 5 prints as "05.00".
            If IsNumeric(Objtt.Item(16, ItemsImpresos).Value) Then If Plt_Opciones(50) = 1 And CDbl(Objtt.Item(16, ItemsImpresos).Value) > 0 Then Cory += fontTitleInStore.GetHeight(ev.Graphics) : ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt.Item(16, ItemsImpresos).Value), "00.00"), contsepara), fontTitleInStore, Brushes.Black, 0, Cory)
            Cory += fontTitleInStore.GetHeight(ev.Graphics) + 2
            ItemsImpresos += 1

            ' The bottom margin is checked only after a whole row has been drawn, so a row is
            ' never split across pages.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > MaximoTotal Then Exit While
        End While

        ' Totals and the footer appear only on the page where the last row was printed.
        If ItemsImpresos > MaximoTotal Then
            'TOTAL DE ITEMS
            If Plt_Opciones(4) = 1 Then
                fontTitleInStore.Dispose()
                fontTitleInStore = New Font(fontName, 6, FontStyle.Bold)
                ' ItemsImpresos is now MaximoTotal+1, which equals the row count for indices
                ' 0..MaximoTotal. For example, MaximoTotal 4 prints "Total Items 5".
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, fontTitleInStore, Brushes.Black, 0, Cory)
                Cory += fontTitleInStore.GetHeight(ev.Graphics)
                fontTitleInStore.Dispose()
                fontTitleInStore = New Font(fontName, 8, FontStyle.Regular)
            End If


            If CuponDesco.ToString <> "" Then
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString(), 90), fontTitleInStore, Brushes.Black, 0, Cory)
                Cory += fontTitleInStore.GetHeight(ev.Graphics)
            End If

            'LOS TOTAL
            If Plt_Opciones(55) = 1 Then
                rect = New Rectangle(0, Cory, anchoItems, 5)
                ev.Graphics.DrawString(StrDup(contsepara, "="), fontTitleInStore, Brushes.Black, rect, PrintCentrado)
                Cory += fontTitleInStore.GetHeight(ev.Graphics)
                If Plt_Opciones(2) = 1 Then
                    fontTitleInStore.Dispose()
                    fontTitleInStore = New Font(fontName, 7, FontStyle.Regular)
                    ' The rectangle is two lines high, so the amount in words wraps to at most two
                    ' lines and Cory moves by exactly two line heights.
                    Dim rectSpace3 As New Rectangle(CorX, Cory, anchoItems, fontTitleInStore.GetHeight(ev.Graphics) * 2)

                    ev.Graphics.DrawString("Son " & MonedaSe.ToString() + " " & Num2Text(MontoApagar1), fontTitleInStore, Brushes.Black, rectSpace3, Alineado)
                    Cory += fontTitleInStore.GetHeight(ev.Graphics) * 2
                End If

            End If


            If FisMsgDynamic.ToString() <> Nothing Then
                Cory += fontTitleInStore.GetHeight(ev.Graphics)
                fontTitleInStore.Dispose()
                fontTitleInStore = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString(), fontTitleInStore, Brushes.Black, 0, Cory)
                Cory += fontTitleInStore.GetHeight(ev.Graphics)
            End If

            If MensajeEnFacturayNotas.ToString <> "" Then


                Dim countSalto As Integer
                Dim Salto As Integer

                Dim cont As Integer = Len(MensajeEnFacturayNotas.ToString())

                ' This uses the same line estimate as the opening message, with contsepara
                ' characters per counted line.
                For w = 0 To cont

                    If Salto = contsepara Or w = MensajeEnFacturayNotas.ToString().Length Then
                        countSalto = countSalto + 1
                        Salto = 0

                    Else
                        Salto = Salto + 1

                    End If


                Next

                countSalto = countSalto + 1

                fontTitleInStore.Dispose()
                fontTitleInStore = New Font("Arial", 9, FontStyle.Regular)
                Dim rectSpace As New Rectangle(CorX, Cory, anchoItems, countSalto * fontTitleInStore.GetHeight(ev.Graphics))

                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString(), fontTitleInStore, Brushes.Black, rectSpace, PrintCentrado)

                Cory += countSalto * fontTitleInStore.GetHeight(ev.Graphics)

            End If

            Cory += fontTitleInStore.GetHeight(ev.Graphics)

            ' Using disposes this larger font right after the notice is drawn. The current font
            ' keeps its own lifetime.
            Using fontSinDerecho As New Font("Arial", 10, FontStyle.Regular)
                ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", fontSinDerecho, Brushes.Black, CorX, Cory)
            End Using


            If Plt_Opciones(16) = 1 Then

                ' Any exception from building or drawing the barcode is caught, so the barcode is
                ' left out and printing continues with the rest of the footer.
                Try

                    Cory += fontTitleInStore.GetHeight(ev.Graphics)
                    Dim x As Int16 = 100
                    Dim y As Int16 = 50
                    Dim mediarest As Integer

                    ' This centres the 100-unit-wide image. For example, at width 280 it gives
                    ' 140−50=90, and at width 190 it gives 95−50=45.
                    mediarest = (anchoItems / 2) - (x / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + mediarest, Cory, x, y)
                    Cory += y

                Catch ex As Exception

                End Try


            End If

            ' The option value times the line height pushes the final "-" mark further down the
            ' paper.
            Cory += Val(Plt_Opciones(21)) * fontTitleInStore.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", fontTitleInStore, Brushes.Black, 0, Cory)

            ' The shared counters are reset so that the next print job starts again from row 0.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            fontTitleInStore.Dispose()
            fontTitleInStore = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            ' Cory is set back to the top offset for the next page, while ItemsImpresos keeps its
            ' value so the next page can resume there.
            Cory = Plt_Opciones(17) * 20

            ev.HasMorePages = True
        End If

        ' All fonts and formats created in this call are disposed on both the final-page path and
        ' the continuation path.
        fontTitleInStore.Dispose()
        printFormat.Dispose()
        PrintCentrado.Dispose()
        Alineado.Dispose()
    End Sub


End Class
