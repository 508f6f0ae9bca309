' Prints a delivery note as a narrow receipt from a PrintPage event. The note has a header with
' the title, date, payment terms, customer, time, order number, seller and operator, then one
' block per row of the Objtt grid, then totals and footer lines. Most pieces are switched on or
' off by Plt_Opciones flags. State carried between pages lives in shared fields: ItemsImpresos is
' the next grid row to print and Cory is the running vertical position. When the page fills, the
' handler asks for another page and resumes at the kept row on the next call, so the header is
' drawn again on every page.
Imports Selvitix.My.Resources
Imports System.Text
Imports System.Resources
Imports PrtFiscal_DevPrSeInst
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient
Imports zxing
Imports Selvitix.cFunciones
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing

Partial Public Class Facturacion


#Region "NotadeEntrega"
    ''' <summary>
    ''' Amount shown as the grand total and spelled out in words. It is converted into the display
    ''' currency at print time, so it must be set before printing starts.
    ''' </summary>
    Private MontoApagar1 As Double
    ''' <summary>
    ''' Order number printed as "Pedido #" or "Interno" and encoded in the Code 128 barcode.
    ''' </summary>
    Private PedNum1 As Integer

    ''' <summary>
    ''' PrintPage handler called once per page by the print engine. It either finishes the ticket
    ''' and resets the shared counters, or sets HasMorePages so it is called again with
    ''' ItemsImpresos still pointing at the first row not yet drawn.
    ''' </summary>
    Private Sub NotadeEntrega_PRT_Ticket_CF(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim texto_titulo As String = "Arial"
        Dim My_font_Detalle As New Font(texto_titulo, 8, FontStyle.Bold)
        Dim DataStringFormat As New StringFormat
        Dim DerechaALaIzquierda As New StringFormat(StringFormatFlags.NoClip)
        Dim centerAlign1 As New StringFormat(StringFormatFlags.NoClip)

        ' Despite its name, DerechaALaIzquierda centers text. DataStringFormat uses Far alignment,
        ' so text drawn at x = MR ends at the right edge of the ticket.
        DerechaALaIzquierda.Alignment = StringAlignment.Center
        centerAlign1.Alignment = StringAlignment.Near
        DataStringFormat.Alignment = StringAlignment.Far

        Dim mensaje1 As String
        Dim Emergentep As Integer
        Dim EmergenteP2 As Integer
        Dim m As Integer
        Dim Lin As Integer
        Dim requiredwidth As Rectangle


        ' The top offset is Plt_Opciones(17) steps of 20 units, so a value of 3 starts the ticket
        ' 60 units down. It is recomputed on every page.
        Cory = Plt_Opciones(17) * 20
        CorX = 0


        Dim Cant_Caracteres As Integer = 40
        Dim MR As Integer = 280

        ' Ticket type 0 is the wide layout, 280 units or 40 characters per line. Any other type
        ' uses 190 units or 30 characters. Every truncation and wrap below depends on
        ' Cant_Caracteres.
        If TipoTicket = 0 Then
            MR = 280
            Cant_Caracteres = 40
        Else
            MR = 190
            Cant_Caracteres = 30
        End If

        If Plt_Opciones(3) = 1 Then
            Cory = TituloReportesTicket_Best(ev, Cory, CorX, Cant_Caracteres, MR, CByte(Val(Plt_Opciones(44))))
        End If

        ' Messages of one character or less are skipped. The loop estimates the wrapped line count
        ' from character counts, not measured text. For 85 characters at 40 per line, it counts a
        ' line at positions 40, 81 and 85, then adds one, giving a 4-line centered rectangle.
        If mensajeNuevo1.Length > 1 Then
            m = Len(mensajeNuevo1.ToString)
            For Lin = 0 To m
                If Emergentep = Cant_Caracteres Or Lin = mensajeNuevo1.ToString.Length Then
                    EmergenteP2 += 1
                    Emergentep = 0
                Else
                    Emergentep += 1
                End If
            Next
            EmergenteP2 += 1
            My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font("Arial", 9, FontStyle.Regular)
            Dim rectangle50 As Rectangle = New Rectangle(CorX, Cory, MR, (EmergenteP2 * My_font_Detalle.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeNuevo1.ToString, My_font_Detalle, Brushes.Black, rectangle50, DerechaALaIzquierda)
            Cory += (EmergenteP2 * My_font_Detalle.GetHeight(ev.Graphics))
        End If

        My_font_Detalle.Dispose() : My_font_Detalle = New Font(texto_titulo, 9, FontStyle.Bold)
        ' The order number is optional, but Cory advances by the same amount either way, so the
        ' rest of the header keeps its position.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Strings.Left("Orden de Entrega # " & NNotadeEntrega, Cant_Caracteres), My_font_Detalle, Brushes.Black, MR, Cory, DataStringFormat)

        Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2
        My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString, Cant_Caracteres), My_font_Detalle, Brushes.Black, MR, Cory, DataStringFormat)
        Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2

        If Cond_pago1 Then
            ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString, Cant_Caracteres), My_font_Detalle, Brushes.Black, MR, Cory, DataStringFormat)
        Else
            ev.Graphics.DrawString(Strings.Left("  CONTADO", Cant_Caracteres), My_font_Detalle, Brushes.Black, MR, Cory, DataStringFormat)
        End If

        Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2

        ' In VB, comparing a String with Nothing compares it with the empty string, so the whole
        ' customer block prints only when the name text is non-empty.
        If Clinti1.ToString <> Nothing Then

            My_font_Detalle.Dispose() : My_font_Detalle = New Font(texto_titulo, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
            Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2

            My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(Clinti1.ToString.ToUpper, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
            Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2

            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & Cii1.ToString.ToUpper, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
            Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2

            If Diri1.ToString <> Nothing Then

                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Diri1.ToString, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
                Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2

                ' The first address line holds 11 label characters, so it shows only
                ' Cant_Caracteres - 11 address characters. With 40 characters per line, the first
                ' line shows characters 1 to 29, and Mid starting at 30 shows up to 40 more.
                ' Anything past character 69 is not printed.
                If Len(Diri1.ToString) > Cant_Caracteres - 11 Then
                    ev.Graphics.DrawString(Mid(Diri1.ToString, Cant_Caracteres - 10, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
                    Cory += My_font_Detalle.GetHeight(ev.Graphics)
                End If

            End If

            If Tili1.ToString <> Nothing Then
                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & Tili1.ToString, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
                Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2
            End If
        End If

        My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 7, FontStyle.Bold)
        ev.Graphics.DrawString("Hora: " & Lahora1.ToString, My_font_Detalle, Brushes.Black, 0, Cory)
        Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2

        My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 7, FontStyle.Bold)
        ' The EtipoDoc value picks the label only. The same PedNum1 is printed in both cases.
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then 'PEDIDO
                ev.Graphics.DrawString("Pedido # " & PedNum1, My_font_Detalle, Brushes.Black, 0, Cory)
            Else
                'Cotizacion
                ev.Graphics.DrawString("Interno " & PedNum1, My_font_Detalle, Brushes.Black, 0, Cory)
            End If
            Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2
        End If

        My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 8, FontStyle.Regular)
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & vendedor1.ToString, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
            Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2
        End If
        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Operador: " & OperadorDiariodeTurno, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
            Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2
        End If

        requiredwidth = New Rectangle(0, Cory, MR, 5)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MR, Cory)
        Cory += 2
        My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 7, FontStyle.Bold)

        ' The column header puts the description at the left and, when prices are enabled, the
        ' currency label right-aligned over the price column.
        mensaje1 = "Descripción"
        ev.Graphics.DrawString(mensaje1, My_font_Detalle, Brushes.Black, 0, Cory)
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " & MonedaSe.ToString, My_font_Detalle, Brushes.Black, MR, Cory, DataStringFormat)
        End If
        Cory += My_font_Detalle.GetHeight(ev.Graphics) + 2
        My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 8, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MR, Cory)
        Cory += My_font_Detalle.GetHeight(ev.Graphics)

        requiredwidth = New Rectangle(0, Cory, MR, 5)

        ' Rows are zero-based and MaximoTotal is treated as the last index, so the loop runs while
        ' ItemsImpresos <= MaximoTotal. Because ItemsImpresos is shared, a new page starts at the
        ' row where the previous page stopped.
        Do Until ItemsImpresos > MaximoTotal

            mensaje1 = ""
            ' The lot line is prepared only when both grid columns 18 and 19 are non-empty. It is
            ' drawn further down, after the description.
            If Plt_Opciones(10) = 1 Then
                If CStr(Objtt.Item(18, ItemsImpresos).Value) <> "" And CStr(Objtt.Item(19, ItemsImpresos).Value) <> "" Then
                    mensaje1 = "Lote # " & Objtt.Item(18, ItemsImpresos).Value & "-" & Objtt.Item(19, ItemsImpresos).Value
                End If
            End If

            Dim mensaje As String = ""
            If Plt_Opciones(27) = 1 Then mensaje = Objtt.Item(1, ItemsImpresos).Value & " "
            Dim CodC As String = mensaje & Objtt.Item(2, ItemsImpresos).Value
            ' The quantity line goes above the description. With Plt_Opciones(30) = 0 it is
            ' replaced by a price-free "Cantidad" line, so the unit price from column 3 appears
            ' only when both flags allow it.
            If Plt_Opciones(26) = 1 Then
                mensaje = " " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)

                If Plt_Opciones(30) = 0 Then mensaje = "Cantidad " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value

                Dim CantL As String = mensaje
                ev.Graphics.DrawString(CantL, My_font_Detalle, Brushes.Black, 0, Cory)
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
            End If

            ' The description is padded or cut to Cant_Caracteres - 14 characters, which leaves
            ' room for the right-aligned price. At 40 characters that is 26, so a 50-character
            ' code plus description prints 26 characters here and characters 27 to 50 on the next
            ' line.
            Dim y2 As Short = Cant_Caracteres - 14
            Dim desc_art1 As String = Strings.Left(CodC & Space(y2), y2)
            Dim SAlink As String
            ev.Graphics.DrawString(desc_art1, My_font_Detalle, Brushes.Black, 0, Cory)

            SAlink = ""
            ' The tax mark is appended to the line price. Only rows with a positive quantity get
            ' one: " G" when DevTaxNowValorDbl returns a positive rate for column 5, otherwise "
            ' E".
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt.Item(0, ItemsImpresos).Value) > 0 Then
                    Dim Impuestos_Int As Double = DevTaxNowValorDbl(Objtt.Item(5, ItemsImpresos).Value)
                    SAlink = " E"
                    If Impuestos_Int > 0 Then SAlink = " G"
                End If
            End If

            Dim DetalleV As String = ""

            If Plt_Opciones(31) = 1 Then
                DetalleV = My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(4, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1) & SAlink
                ev.Graphics.DrawString(DetalleV, My_font_Detalle, Brushes.Black, MR, Cory, DataStringFormat)
            End If

            If CodC.Length > y2 Then
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(CodC, y2 + 1, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
            End If

            If mensaje1 <> "" Then
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Strings.Left(mensaje1, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
                ' Printing a lot line also increments ItemsActuales, a shared counter kept outside
                ' this handler.
                ItemsActuales += 1
            End If

            ' The IsNumeric guard keeps CDbl from failing on blank or text cells. The discount
            ' prints with the "00.00" format.
            If IsNumeric(Objtt.Item(16, ItemsImpresos).Value) Then
                If Plt_Opciones(50) = 1 And CDbl(Objtt.Item(16, ItemsImpresos).Value) > 0 Then
                    Cory += My_font_Detalle.GetHeight(ev.Graphics)
                    ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt.Item(16, ItemsImpresos).Value), "00.00"), Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
                End If
            End If

            ' Serial numbers from column 10 print only when both Serfact and PREPARAsERIAL are
            ' False. Each "#" becomes two spaces, and the text wraps to at most two lines of
            ' Cant_Caracteres characters.
            If Serfact = False And PREPARAsERIAL = False Then
                If Not Trim(Objtt.Item(10, ItemsImpresos).Value) = Nothing Then
                    Cory += My_font_Detalle.GetHeight(ev.Graphics)
                    Dim ru As String = "S/N: " & Replace(Objtt.Item(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(ru, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
                    If ru.Length > Cant_Caracteres Then
                        Cory += My_font_Detalle.GetHeight(ev.Graphics)
                        ev.Graphics.DrawString(Mid(ru, Cant_Caracteres + 1, Cant_Caracteres), My_font_Detalle, Brushes.Black, 0, Cory)
                    End If
                End If
            End If
            ' Five extra units separate item blocks. The bottom check comes after the item is
            ' drawn, so the last item on a page may run past the bottom margin before the page
            ' break.
            Cory += My_font_Detalle.GetHeight(ev.Graphics) + 5
            ItemsImpresos += 1
            If Cory >= ev.MarginBounds.Bottom Then Exit Do

            If ItemsImpresos > MaximoTotal Then Exit Do

        Loop


        ' Totals and footer print only after the final row. Otherwise the else branch requests
        ' another page.
        If ItemsImpresos > MaximoTotal Then

            ' ItemsImpresos now equals MaximoTotal + 1, which is the row count for a zero-based
            ' grid.
            If Plt_Opciones(4) = 1 Then
                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 6, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, My_font_Detalle, Brushes.Black, 0, Cory)
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 8, FontStyle.Regular)
            End If
            ' For country code 862 the total block is switched off by writing into the shared
            ' Plt_Opciones array, so the change stays after this print.
            If MyCodeCountry = 862 Then Plt_Opciones(55) = 0
            If Plt_Opciones(55) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MR, Cory)
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 10, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, My_font_Detalle, Brushes.Black, 0, Cory)
                ' The total is converted from LocalVmoneda1 into MonedaSe before formatting with
                ' DecTot decimals, the same path the line prices use.
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 1), My_font_Detalle, Brushes.Black, MR, Cory, DataStringFormat)
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MR, Cory)
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 8, FontStyle.Regular)

                If Plt_Opciones(2) = 1 Then
                    My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font(texto_titulo, 7, FontStyle.Regular)
                    Dim requiredwidth3 As Rectangle = New Rectangle(CorX, Cory, MR, (My_font_Detalle.GetHeight(ev.Graphics) * 2))
                    ' The amount in words is drawn into a rectangle two lines high with Near
                    ' alignment, so longer text wraps within those two lines.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), My_font_Detalle, Brushes.Black, requiredwidth3, centerAlign1)
                    Cory += My_font_Detalle.GetHeight(ev.Graphics) * 2
                End If
            End If

            If FisMsgDynamic.ToString <> Nothing Then
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, My_font_Detalle, Brushes.Black, 0, Cory)
                Cory += My_font_Detalle.GetHeight(ev.Graphics)
            End If

            ' This uses the same character-count wrap estimate as the opening message, centered
            ' across the full ticket width.
            If MensajeEnFacturayNotas.ToString <> "" Then

                Dim q As Integer
                Dim EmergenteNota As Integer
                Dim EmergenteNota2 As Integer
                m = Len(MensajeEnFacturayNotas.ToString)
                For q = 0 To m

                    If EmergenteNota = Cant_Caracteres Or q = MensajeEnFacturayNotas.ToString.Length Then
                        EmergenteNota2 += 1
                        EmergenteNota = 0
                    Else
                        EmergenteNota += 1
                    End If
                Next
                EmergenteNota2 += 1
                My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font("Arial", 9, FontStyle.Regular)
                Dim rectangle50 As Rectangle = New Rectangle(CorX, Cory, MR, (EmergenteNota2 * My_font_Detalle.GetHeight(ev.Graphics)))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, My_font_Detalle, Brushes.Black, rectangle50, DerechaALaIzquierda)
                Cory += (EmergenteNota2 * My_font_Detalle.GetHeight(ev.Graphics))
            End If


            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += My_font_Detalle.GetHeight(ev.Graphics)
                    Dim BarWidth As Short = 100
                    Dim BarHeight As Short = 50
                    ' The barcode is centered on half of the margin width plus 60, minus half its
                    ' 100-unit width. A margin width of 200 gives 130 - 50 = 80.
                    Dim CtabX As Integer = (ev.MarginBounds.Width + 60) / 2 - BarWidth / 2
                    ' Any failure while generating or drawing the barcode is caught, so the rest
                    ' of the footer still prints.
                    Using ImagenBarra As Image = ax.ReturnCodeBarCode128(PedNum1, False)
                        ev.Graphics.DrawImage(ImagenBarra, CorX + CtabX, Cory, BarWidth, BarHeight)
                    End Using
                    Cory += BarHeight
                Catch ex As Exception

                End Try
            End If

            Cory += My_font_Detalle.GetHeight(ev.Graphics)
            Using FuenteAviso As New Drawing.Font("Arial", 10, FontStyle.Regular)
                ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", FuenteAviso, Brushes.Black, 0, Cory)
            End Using

            ' Plt_Opciones(21) sets how many blank line heights to feed. The final "-" gives the
            ' printer something to print at that depth, so the paper advances past the text.
            Cory += Val(Plt_Opciones(21)) * My_font_Detalle.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", My_font_Detalle, Brushes.Black, 0, Cory)

            ' Resetting the counters and position lets the next print job start again from row 0
            ' at the top.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            ' Cory is set back to the top offset for the next page, while ItemsImpresos is left
            ' alone so printing resumes at the next row.
            My_font_Detalle.Dispose() : My_font_Detalle = New Drawing.Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
        ' Each font change disposes the previous font first, so only the last one is left to
        ' release here.
        My_font_Detalle.Dispose()

    End Sub


#End Region

End Class
