' Draws a service-order ticket page by page and starts receipt printing with a chosen page
' handler. OrdendeServicio_PrintTicket is a PrintPage handler. It lays out the ticket from top to
' bottom, moving the shared vertical cursor Cory down after each element. It walks the rows of
' Objtt with the ItemsImpresos counter, which lives outside the method, so the next page carries
' on from the first row not yet drawn. RecibosAll asks for a printer and gives out a receipt
' number when none is passed. It then sets TipoTicket, attaches the matching receipt handler and
' prints.
Imports System.Drawing.Printing

Partial Public Class Facturacion

    ''' <summary>
    ''' Runs once for each page printed. It redraws the header on every page and then continues the
    ''' item rows. It sets ev.HasMorePages so the PrintDocument knows whether to call it again.
    ''' </summary>
    Private Sub OrdendeServicio_PrintTicket(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuentex As String
        fuentex = "Arial"
        Dim fuente As Font = New Font(fuentex, 8, FontStyle.Bold)
        Dim sf As New StringFormat
        Dim CenterFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim LeftFormat As New StringFormat(StringFormatFlags.NoClip)
        CenterFormat.Alignment = StringAlignment.Center
        LeftFormat.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

        ' The starting height is configurable: option 17 counts steps of 20 units, so a value of 2
        ' starts the ticket 40 units down.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        Dim itti, altoti As Integer
        altoti = 40
        itti = 280

        ' itti is the drawing width and the right edge for right-aligned text; altoti is the
        ' character limit passed to Left. A TipoTicket of 0 gives a wide ticket (280 units, 40
        ' characters) and 1 gives a narrow one (190, 30). Any other value keeps the wide defaults
        ' set just above.
        If TipoTicket = 0 Then
            itti = 280
            altoti = 40
        ElseIf TipoTicket = 1 Then
            itti = 190
            altoti = 30
        End If

        ' The title helper draws the shared ticket header and returns the Y position just below
        ' it, so everything after starts there.
        Cory = TituloFacturaTicket_Best(ev, Cory, CorX, altoti, itti, 1)
        fuente = New Font(fuentex, 9, FontStyle.Bold)
        ' sf uses Far alignment, so drawing at x = itti makes the text end at the ticket's right
        ' edge. Left cuts the text to altoti characters so it cannot run past the left edge.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Orden de Servicio # " & PedNum1, altoti), fuente, Brushes.Black, itti, Cory, sf)
        Cory += fuente.GetHeight(ev.Graphics) + 2

        fuente = New Font(fuentex, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Fecha: " & FechaEmite1.ToString(), altoti), fuente, Brushes.Black, itti, Cory, sf)
        Cory += fuente.GetHeight(ev.Graphics) + 2

        ' Optional lines such as this one only take vertical space when they have text, so the
        ' layout closes up around blank fields.
        If Transportes1.ToString.Length > 0 Then
            ev.Graphics.DrawString(Transportes1.ToString(), fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
        End If

        fuente = New Font(fuentex, 7, FontStyle.Bold)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ClienteSTR.ToString(), altoti), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 2

        fuente = New Font(fuentex, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Clinti1.ToString.ToUpper, altoti), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & " " & Cii1.ToString.ToUpper, altoti), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 2

        ' In VB a string compared with Nothing is treated as compared with an empty string, so
        ' this branch runs only when the address has text.
        If (Diri1.ToString <> Nothing) Then
            fuente = New Font(fuentex, 7, FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Dirección: " & Diri1.ToString(), altoti), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            ' The "Dirección: " prefix is 11 characters, so the first line holds altoti - 11
            ' address characters (29 on the 40-character ticket). The second line starts right
            ' after them, at character altoti - 10, since Mid is 1-based.
            If Microsoft.VisualBasic.Len(Diri1.ToString()) > (altoti - 11) Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(Diri1.ToString(), altoti - 10, altoti), fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics)
            End If
        End If

        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(Tili1.ToString(), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        If vendedor1.ToString.Length > 0 Then
            ev.Graphics.DrawString(vendedor1.ToString(), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 3
        End If

        ev.Graphics.DrawLine(Pens.Black, 0, Cory, itti, Cory)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        If CajasBulticos1.ToString.Length > 0 Then

            ev.Graphics.DrawString("Persona de Contacto", fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics)
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(CajasBulticos1.ToString(), fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 3
        End If
        If mensajeNuevo1.ToString.Length > 0 Then
            fuente = New Font("Arial", 8, FontStyle.Regular)

            ev.Graphics.DrawString("Referencia", fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics)
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(mensajeNuevo1.ToString(), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 3
        End If

        ' rectx is built again before it is used, so this first size never takes effect.
        Dim rectx As New Rectangle(0, Cory, itti, (Val(fuente.GetHeight(ev.Graphics))) * 2)

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ' The box is one line of the 10 pt bold font plus 2 high, but the text rectangle is two
        ' lines tall. A title that wraps therefore spills below the border, and Cory moves down by
        ' only one line.
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, itti, fuente.GetHeight(ev.Graphics) + 2)
        rectx = New Rectangle(CorX, Cory, itti, (Val(fuente.GetHeight(ev.Graphics))) * 2)
        ev.Graphics.DrawString("Caracteristicas del " & FechaVence1.ToString(), fuente, Brushes.Black, rectx, CenterFormat)
        Cory += fuente.GetHeight(ev.Graphics) + 2

        Dim VectorConcep() As String
        Dim VectorConcepP() As String
        ' Ten "|~|" separators are added to each list so Split always returns at least eleven
        ' items. For example, "Color|~|Marca" becomes Color, Marca and ten empty strings. This
        ' keeps indexes 0 to 7 below valid, and missing entries just print as blank lines.
        VectorConcep = Split(Det_pago1.ToString() & Replace(Space(10), " ", "|~|"), "|~|")
        VectorConcepP = Split(NdetallesExtras.ToString() & Replace(Space(10), " ", "|~|"), "|~|")

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ' Eight fixed pairs follow, each a bold caption from Det_pago1 with its regular-weight
        ' detail from NdetallesExtras at the same index.
        ev.Graphics.DrawString(VectorConcep(0), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(0), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(VectorConcep(1), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(1), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(VectorConcep(2), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(2), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(VectorConcep(3), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(3), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(VectorConcep(4), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(4), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(VectorConcep(5), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(5), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(VectorConcep(6), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(6), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(VectorConcep(7), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(VectorConcepP(7), fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 3

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, itti, fuente.GetHeight(ev.Graphics) + 2)
        Cory += 2
        ev.Graphics.DrawString("Descripciones, Comentarios y Costos", fuente, Brushes.Black, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 7

        ' The loop prints rows from ItemsImpresos up to MaximoTotal inclusive, so MaximoTotal is
        ' the last row index, not a count. It stops early once Cory reaches the bottom margin, and
        ' the remaining rows wait for the next page.
        Do While ItemsImpresos <= MaximoTotal
            fuente = New Font("Arial", 10, FontStyle.Regular)
            rectx = New Rectangle(CorX, Cory, itti, (fuente.GetHeight(ev.Graphics)))
            ' Column 0 holds the row's description, drawn centered in a one-line rectangle the
            ' width of the ticket.
            ev.Graphics.DrawString(Objtt.Item(0, ItemsImpresos).Value, fuente, Brushes.Black, rectx, CenterFormat)


            ' The amount in column 2 must convert with CDbl. A second line is added only when the
            ' amount is positive, showing the formatted amount followed by column 1.
            If CDbl(Objtt.Item(2, ItemsImpresos).Value) > 0 Then
                Cory += fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(My_Formati(Objtt.Item(2, ItemsImpresos).Value, DecTot, 1) & " " & Objtt.Item(1, ItemsImpresos).Value, fuente, Brushes.Black, 0, Cory)
            End If
            ItemsImpresos += 1

            Cory += fuente.GetHeight(ev.Graphics) + 4

            If Cory >= (ev.MarginBounds.Bottom) OrElse ItemsImpresos > MaximoTotal Then Exit Do

        Loop

        ' Passing MaximoTotal means every row is printed, so the totals go on this page. Otherwise
        ' the page ends with a continuation note.
        If ItemsImpresos > MaximoTotal Then

            Cory += fuente.GetHeight(ev.Graphics) + 2
            CorX = 0

            fuente = New Font("Arial", 8, FontStyle.Bold)
            ' After the loop ItemsImpresos equals MaximoTotal + 1, which is the number of rows
            ' printed. With rows 0 to 4 it shows 5.
            ev.Graphics.DrawString("Total Descripciones " & ItemsImpresos, fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 1

            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, itti, Cory)
            Cory += fuente.GetHeight(ev.Graphics) / 2
            ev.Graphics.DrawString("TOTAL MONTO ESTIMADO ", fuente, Brushes.Black, CorX, Cory)
            fuente = New Font("Arial", 12, FontStyle.Bold)
            Cory += fuente.GetHeight(ev.Graphics) + 1
            ev.Graphics.DrawString(MonedaSe.ToString() & " " & My_Formati(MontoApagar1, DecTot, 1), fuente, Brushes.Black, CorX, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 5
            CorX = 0

            fuente = New Font("Arial", 8, FontStyle.Regular)

            rectx = New Rectangle(CorX, Cory, itti, (Val(fuente.GetHeight(ev.Graphics))) * 2)
            ev.Graphics.DrawString("El total Estimado esta sujeto a cambios por los detalles de servicio, por lo que no representa un precio definitivo sino solo una estimación aproximada del servicio a realizar.", fuente, Brushes.Black, rectx, CenterFormat)
            ' A Code 128 barcode of the order number is added when option 16 is 1. Any failure
            ' while drawing it is swallowed, so the rest of the page still prints.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += fuente.GetHeight(ev.Graphics)
                    Dim barchode As Integer
                    Dim Wid, Hei As Short
                    Wid = 100 : Hei = 50
                    ' Centres the 100-wide barcode: on the 280 ticket it starts at 140 - 50 = 90,
                    ' and on the 190 ticket at 45.
                    barchode = (itti / 2) - (Wid / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + barchode, Cory, Wid, Hei)
                    Cory += Hei
                Catch ex As Exception
                End Try
            End If

            Cory += fuente.GetHeight(ev.Graphics) + 2
            ' ItemsImpresos goes back to 0 so the next print job starts again from the first row.
            ItemsImpresos = 0 : CorX = 0 : Cory = 20
            ev.HasMorePages = False
        Else
            ' Cory is set again at the start of the next call, so the following page begins at the
            ' configured top offset and repeats the header.
            ev.Graphics.DrawString("Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ItemsActuales = 0 : Cory = 20 : Page1 += 1
            ev.HasMorePages = True
        End If

    End Sub
    ''' <summary>
    ''' Returns True after sending the job to the printer. If the dialog is not confirmed, the
    ''' function ends without a Return and so gives the Boolean default, False. Errors are shown in
    ''' a message box and also return False.
    ''' </summary>
    Public Function RecibosAll(ByVal TipodePrintin As String, ByVal NroRecibo As Integer, alldata As Object) As Boolean

        NreciboX = NroRecibo
        ' The number and the data are stored in fields because the PrintPage handlers take only
        ' sender and event arguments, so they read their input from there. The cast fails unless
        ' alldata is a ReciboDatosInlude.
        TemporalObject = CType(alldata, ReciboDatosInlude)

        Try
            Dim pd As New System.Drawing.Printing.PrintDocument()
            Dim ps As PageSettings = New PageSettings
            Dim ppd As New PrintPreviewDialog
            Dim pdi As New PrintDialog
            pdi.UseEXDialog = True
            pd.DefaultPageSettings = ps
            pdi.Document = pd
            Dim result = pdi.ShowDialog()
            If result = DialogResult.OK Then

                ' A receipt number of 0 asks for a new one from counter "g". The number is taken
                ' only after the user confirms the dialog, so cancelling uses none.
                If NroRecibo = 0 Then NreciboX = AumentarNumbers("g"c)

                ' The handler chosen here draws every page. "Ticket" and "SF 40" use the wide
                ' layout and "Mini" and "SF 30" the narrow one. Any other text prints the
                ' letter-page layout.
                If TipodePrintin = "Ticket" Then
                    TipoTicket = 0
                    AddHandler pd.PrintPage, AddressOf RecibosTicketBest
                ElseIf TipodePrintin = "Ticket Mini" Then
                    TipoTicket = 1
                    AddHandler pd.PrintPage, AddressOf RecibosTicketBest
                ElseIf TipodePrintin = "Ticket SF 40" Then
                    TipoTicket = 0
                    AddHandler pd.PrintPage, AddressOf RecibosTicketSF
                ElseIf TipodePrintin = "Ticket SF 30" Then
                    TipoTicket = 1
                    AddHandler pd.PrintPage, AddressOf RecibosTicketSF
                Else
                    AddHandler pd.PrintPage, AddressOf RecibosHojaCarta
                End If

                ' StandardPrintController sends the pages without the default printing-progress
                ' dialog.
                pd.PrintController = New StandardPrintController
                pd.Print()
                Return True
            End If

        Catch ex As Exception
            ' If the number was taken automatically, the counter is moved back so a failed print
            ' does not use up a receipt number.
            If NroRecibo = 0 Then DisminuirNumbers("g"c)
            MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
            Return False
        End Try

    End Function
End Class
