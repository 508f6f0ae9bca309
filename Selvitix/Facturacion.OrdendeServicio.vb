' Builds and prints a service-order document, either on paper or in a print-preview window, from
' values the caller passes in plus a grid-like object of item rows. OrdendeServicio copies every
' argument into class-level fields, resets the paging counters, and picks a PrintPage handler from
' the layout name. OrdendeServicio_print then reads those same fields on every page it is asked
' for. Because the row cursor, page number and vertical position live in shared fields, one
' document prints at a time, and the fields must be loaded before Print or ShowDialog starts
' raising page events.
Imports System.Text
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Image

Partial Public Class Facturacion

    ''' <summary>
    ''' Returns False only when the direct-print path throws; the preview path reports errors and
    ''' still returns True, as does a cancelled print dialog. Several arguments land in fields whose
    ''' names do not match them: ntiposervicio goes into FechaVence1, emailprov into vendedor1,
    ''' ncontacto into CajasBulticos1, nreferencia into mensajeNuevo1, nplantillatit into Det_pago1
    ''' and nplantilla into NdetallesExtras. The page handler reads them under those field names.
    ''' </summary>
    Public Function OrdendeServicio(ByVal Nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal Nsujeto As String, ByVal cii As String, ByVal clinti As String, ByVal diri As String, ByVal tili As String, ByVal emailprov As String, ByVal ncontacto As String, ByVal nreferencia As String, ByVal ntiposervicio As String, ByVal nplantillatit As String, ByVal nplantilla As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal moned As String, ByVal FechaEmite As String, ByVal VeroImprimir As Boolean) As Boolean
        ' Each call starts again at row 0 with a fresh top offset, so a new order never resumes
        ' from where an earlier print stopped.
        ItemsImpresos = 0
        ItemsActuales = 0 'para imprimir continuo
        CorX = 0
        Cory = 20
        Encabeza1 = True
        ' Objtt is late-bound, so Rows.Count here and the (column, row).Value indexer in the page
        ' handler are resolved at run time. A non-grid object fails only when printing begins.
        Objtt = Obji
        Transportes1.Length = 0
        Transportes1.Append(Nsujeto)
        Clinti1.Length = 0
        Dim m1 As String = ""
        ' The "DEMO " prefix goes only on the client name, and only when Ltrue is False and LdemoX
        ' is anything but 2.
        If Ltrue = False And LdemoX <> 2 Then
            m1 = "DEMO "
        End If
        Clinti1.Append(m1 & clinti.ToUpper())
        Cii1.Length = 0
        Cii1.Append(cii)
        Diri1.Length = 0
        Diri1.Append(diri)
        Tili1.Length = 0
        Tili1.Append(tili)
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(ntiposervicio)
        vendedor1.Length = 0
        vendedor1.Append(emailprov)
        CajasBulticos1.Length = 0
        CajasBulticos1.Append(ncontacto)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(nreferencia)
        'detalles de pago
        Det_pago1.Length = 0
        Det_pago1.Append(nplantillatit)
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(nplantilla)
        MontoApagar1 = MontoApagar
        MonedaSe.Length = 0
        MonedaSe.Append(moned)
        PedNum1 = Nrft
        Page1 = 1
        ' Holds the index of the last row, not the count. With zero rows it is -1, so the item
        ' loop never runs and the totals land on the first page.
        MaximoTotal = Objtt.Rows.Count - 1
        ' A new PrintDocument per call means each AddHandler below attaches exactly one handler,
        ' so pages are not drawn twice.
        Dim p1 As New PrintDocument()

        ' "Ticket" and "Ticket Mini" share one handler and differ only in TipoTicket (0 or 1).
        ' Every other layout name falls through to the full-page OrdendeServicio_print.
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                TipoTicket = 0
                If VeroImprimir = False Then

                    Try
                        ' If ValPrinter accepts the assigned printer, the job goes straight to it
                        ' with no dialog. Otherwise the user must choose a printer, and nothing
                        ' prints unless the dialog returns OK.
                        If ValPrinter(ImpresoraAsignada) Then
                            p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            AddHandler p1.PrintPage, AddressOf OrdendeServicio_PrintTicket
                            ' StandardPrintController sends the job without the progress window
                            ' that the default controller would show.
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                        Else
                            Dim Pssx As New PageSettings()
                            Dim Viewpr As New PrintPreviewDialog()
                            Dim prt As New PrintDialog()
                            prt.UseEXDialog = True
                            ' A freshly built PageSettings replaces the document defaults before
                            ' the dialog opens, so the dialog starts from system defaults rather
                            ' than the earlier named printer.
                            p1.DefaultPageSettings = Pssx
                            prt.Document = p1
                            Dim dlgResult As DialogResult = prt.ShowDialog()

                            If dlgResult = DialogResult.OK Then
                                AddHandler p1.PrintPage, AddressOf OrdendeServicio_PrintTicket
                                p1.DefaultPageSettings.Landscape = False
                                p1.PrintController = New StandardPrintController()
                                p1.Print()
                            End If


                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try


                        Dim Pssx As New PageSettings()
                        Dim Viewpr As New PrintPreviewDialog()
                        p1.DefaultPageSettings.Landscape = False
                        p1.DefaultPageSettings = Pssx
                        AddHandler p1.PrintPage, AddressOf OrdendeServicio_PrintTicket
                        Viewpr.Document = p1
                        ' The portrait setting is applied again through the preview's document,
                        ' because the PageSettings swap just above replaced the object whose
                        ' Landscape had been set.
                        Viewpr.Document.DefaultPageSettings.Landscape = False
                        Viewpr.ShowDialog()
                        ' ShowDialog is modal, so the preview has finished rendering and is closed
                        ' before it is disposed.
                        Viewpr.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Ticket Mini"
                TipoTicket = 1
                If VeroImprimir = False Then

                    Try
                        If ValPrinter(ImpresoraAsignada) Then
                            p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler p1.PrintPage, AddressOf OrdendeServicio_PrintTicket
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                        Else

                            Dim Pssx As New PageSettings()
                            Dim Viewpr As New PrintPreviewDialog()
                            Dim prt As New PrintDialog()
                            prt.UseEXDialog = True
                            p1.DefaultPageSettings = Pssx
                            prt.Document = p1
                            Dim dlgResult As DialogResult = prt.ShowDialog()

                            If dlgResult = DialogResult.OK Then
                                AddHandler p1.PrintPage, AddressOf OrdendeServicio_PrintTicket
                                p1.DefaultPageSettings.Landscape = False
                                p1.PrintController = New StandardPrintController()
                                p1.Print()
                            End If


                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try


                        Dim Pssx As New PageSettings()
                        Dim Viewpr As New PrintPreviewDialog()
                        p1.DefaultPageSettings.Landscape = False
                        p1.DefaultPageSettings = Pssx
                        AddHandler p1.PrintPage, AddressOf OrdendeServicio_PrintTicket
                        Viewpr.Document = p1
                        Viewpr.Document.DefaultPageSettings.Landscape = False
                        Viewpr.ShowDialog()
                        Viewpr.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            Case Else
                If VeroImprimir = False Then

                    Try
                        If ValPrinter(ImpresoraAsignada) Then
                            p1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler p1.PrintPage, AddressOf OrdendeServicio_print
                            p1.PrintController = New StandardPrintController()
                            p1.Print()
                        Else

                            Dim Pssx As New PageSettings()
                            Dim Viewpr As New PrintPreviewDialog()
                            Dim prt As New PrintDialog()
                            prt.UseEXDialog = True
                            p1.DefaultPageSettings = Pssx
                            prt.Document = p1
                            Dim dlgResult As DialogResult = prt.ShowDialog()

                            If dlgResult = DialogResult.OK Then
                                AddHandler p1.PrintPage, AddressOf OrdendeServicio_print
                                p1.DefaultPageSettings.Landscape = False
                                p1.PrintController = New StandardPrintController()
                                p1.Print()
                            End If


                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try


                        Dim Pssx As New PageSettings()
                        Dim Viewpr As New PrintPreviewDialog()
                        p1.DefaultPageSettings.Landscape = False

                        p1.DefaultPageSettings = Pssx
                        AddHandler p1.PrintPage, AddressOf OrdendeServicio_print
                        Viewpr.Document = p1
                        Viewpr.Document.DefaultPageSettings.Landscape = False
                        Viewpr.ShowDialog()
                        Viewpr.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

        End Select

        Return True
    End Function


    ''' <summary>
    ''' Draws one page each time it is raised. The header block is redrawn on every page, then item
    ''' rows run until the page bottom. The shared counters decide whether this page closes the
    ''' document or requests another.
    ''' </summary>
    Private Sub OrdendeServicio_print(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim padding3 As New StringFormat()
        Dim ImpFont As New Font("Arial", 8, FontStyle.Bold)
        Dim sf1 = New StringFormat(StringFormatFlags.NoClip)
        sf1.Alignment = StringAlignment.Near
        padding3.Alignment = StringAlignment.Far
        Cory = 20
        ' Every full-width element starts 70 units left of the margin. With the common 100-unit
        ' margin that is x = 30.
        CorX = ev.MarginBounds.Left - 70
        ' TituloFactura draws the title block and returns the y position below it, which becomes
        ' the new Cory.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, 1, 100, 100, 1)
        'Detalles encabezado
        Cory += ImpFont.GetHeight(ev.Graphics) + 15
        ImpFont = New Font("Arial", 18, FontStyle.Bold)
        ' The rectangle is two lines tall so long text wraps once instead of running off. With a
        ' 650-wide margin area and CorX = 30, the width is 650 + 140 - 30 = 760.
        Dim rectF1 As New Rectangle(CorX, Cory, ev.MarginBounds.Width + 140 - CorX, Val(ImpFont.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString("Orden de Servicio # " & PedNum1, ImpFont, System.Drawing.Brushes.Gray, rectF1, sf1)
        Cory += ImpFont.GetHeight(ev.Graphics) + 4
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ' padding3 is right-aligned, so this text ends at x = MarginBounds.Width + 150, the same
        ' right edge used by the frames and amount columns.
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString(), ImpFont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, padding3)
        ev.Graphics.DrawString(Transportes1.ToString(), ImpFont, Brushes.Black, CorX, Cory)
        Cory += ImpFont.GetHeight(ev.Graphics)
        ImpFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(IDpais.ToString() & ": " & Cii1.ToString() & " - " & Clinti1.ToString(), ImpFont, Brushes.Black, CorX, Cory)
        ev.Graphics.DrawString("Página: " & Page1, ImpFont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, padding3)

        Cory += ImpFont.GetHeight(ev.Graphics) + 2
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", ImpFont, Brushes.Black, CorX, Cory)
        Cory += ImpFont.GetHeight(ev.Graphics)
        ImpFont = New Font("Arial", 8, FontStyle.Bold)
        rectF1 = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 140 - CorX, Val(ImpFont.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString(Diri1.ToString().ToUpper(), ImpFont, Brushes.Black, rectF1, sf1)
        Cory += ImpFont.GetHeight(ev.Graphics) + 2
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", ImpFont, Brushes.Black, CorX, Cory)
        Cory += ImpFont.GetHeight(ev.Graphics)
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(Tili1.ToString() & "  /////  " & vendedor1.ToString(), ImpFont, Brushes.Black, CorX, Cory)
        Cory += ImpFont.GetHeight(ev.Graphics) + 3
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Persona de Contacto", ImpFont, Brushes.Black, CorX, Cory)
        Cory += ImpFont.GetHeight(ev.Graphics)
        ImpFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(CajasBulticos1.ToString() & "  ///  Referencia: " & mensajeNuevo1.ToString(), ImpFont, Brushes.Black, CorX, Cory)
        Cory += ImpFont.GetHeight(ev.Graphics) + 10
        ImpFont = New Font("Arial", 10, FontStyle.Bold)
        ' Frames the section title. Its width, MarginBounds.Width + 150, matches the right edge
        ' used by all right-aligned text.
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, ImpFont.GetHeight(ev.Graphics) + 2)
        rectF1 = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 140 - CorX, Val(ImpFont.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString("Caracteristicas del " & FechaVence1.ToString(), ImpFont, Brushes.Black, rectF1, sf1)
        Cory += ImpFont.GetHeight(ev.Graphics) + 2
        '''Detallar pago
        Dim detpago() As String = Split(Det_pago1.ToString() & StrDup(10, "|~|"), "|~|")
        Dim extrasdetalle() As String = Split(NdetallesExtras.ToString() & StrDup(10, "|~|"), "|~|")
        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ' Labels are right-aligned so they end at x = 150. Values begin at x = 160, giving two
        ' aligned columns; the eight label/value pairs below repeat this pattern.
        ev.Graphics.DrawString(detpago(0), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(0), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3
        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(detpago(1), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(1), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3
        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(detpago(2), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(2), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3
        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(detpago(3), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(3), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3
        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(detpago(4), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(4), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3
        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(detpago(5), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(5), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3
        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(detpago(6), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(6), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3

        CorX = 150
        ImpFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(detpago(7), ImpFont, Brushes.Black, CorX, Cory, padding3)
        CorX += 10
        ImpFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(extrasdetalle(7), ImpFont, Brushes.Black, CorX, Cory)
        Cory += +ImpFont.GetHeight(ev.Graphics) + 3

        ' CorX goes back to the left edge here because the detail pairs left it at 160.
        CorX = ev.MarginBounds.Left - 70
        ImpFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, ImpFont.GetHeight(ev.Graphics) + 2)
        Cory += 2
        ev.Graphics.DrawString("Descripciones y Comentarios", ImpFont, Brushes.Black, CorX, Cory)
        ev.Graphics.DrawString("Costo Estimado", ImpFont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, padding3)
        Cory += ImpFont.GetHeight(ev.Graphics) + 7
        ItemsActuales = 0
        ' The guard only tests for remaining rows, so the first row of each page is drawn even if
        ' the cursor is already past the bottom. Every page therefore advances at least one row.
        Do While ItemsImpresos <= MaximoTotal
            ImpFont = New Font("Arial", 10, FontStyle.Regular)
            ' The description is clipped to one 700-wide line; text beyond that is not wrapped.
            rectF1 = New Rectangle(CorX, Cory, 700, ImpFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value, ImpFont, Brushes.Black, rectF1, sf1)
            ' CDbl throws on a non-numeric column 2 value. Amounts of zero or less leave the cost
            ' column blank. Otherwise the formatted amount is followed by the column 1 value.
            If CDbl(Objtt(2, ItemsImpresos).Value) > 0 Then
                ev.Graphics.DrawString(My_Formati(Objtt(2, ItemsImpresos).Value, DecTot, 1) & " " & Objtt(1, ItemsImpresos).Value, ImpFont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, padding3)
            End If

            ItemsImpresos += 1
            Cory += ImpFont.GetHeight(ev.Graphics) + 1
            ' Stops once the cursor reaches the margin bottom or the last row has been drawn,
            ' whichever comes first.
            If ((Cory >= ev.MarginBounds.Bottom) OrElse (ItemsImpresos > MaximoTotal)) Then Exit Do
        Loop
        ' ItemsImpresos keeps its value between PrintPage calls, so each page resumes at the next
        ' unprinted row. Totals, disclaimer and barcode go only on the page where the count
        ' passes MaximoTotal; any other page ends with a continuation note and asks for another
        ' page.
        If ItemsImpresos > MaximoTotal Then
            ''''Imprimir detalle de pago y los totales
            Cory += ImpFont.GetHeight(ev.Graphics) + 2
            CorX = ev.MarginBounds.Left - 70
            ImpFont = New Font("Arial", 8, FontStyle.Bold)
            ' Here ItemsImpresos equals the row count. With five rows, MaximoTotal is 4, the loop
            ' ends at 5, and "5" is printed.
            ev.Graphics.DrawString("Total Descripciones " & ItemsImpresos, ImpFont, Brushes.Black, CorX, Cory)
            Cory += ImpFont.GetHeight(ev.Graphics) + 1
            ImpFont = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            Cory += ImpFont.GetHeight(ev.Graphics) / 2
            ev.Graphics.DrawString("TOTAL ESTIMADO " & MonedaSe.ToString(), ImpFont, Brushes.Black, CorX, Cory)
            ImpFont = New Font("Arial", 12, FontStyle.Bold)
            ' The total comes from MontoApagar1 as passed by the caller; it is not summed from the
            ' row amounts.
            ev.Graphics.DrawString(My_Formati(MontoApagar1, DecTot, 1), ImpFont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, padding3)
            Cory += ImpFont.GetHeight(ev.Graphics) + 5
            CorX = ev.MarginBounds.Left - 70
            ImpFont = New Font("Arial", 8, FontStyle.Regular)
            rectF1 = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 140 - CorX, Val(ImpFont.GetHeight(ev.Graphics)) * 2)
            ev.Graphics.DrawString("El total Estimado esta sujeto a cambios por los detalles de servicio, por lo que no representa un precio definitivo sino solo una estimación aproximada del servicio a realizar.", ImpFont, Brushes.Black, rectF1, sf1)
            'Codigo de Barras
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory = Cory + ImpFont.GetHeight(ev.Graphics)
                    Dim CodeBarrW As Int16 = 100
                    Dim CodeBarrH As Int16 = 50
                    ' Centres the 100-wide image. With a 650-wide margin area: (650 + 60) / 2 -
                    ' 100 / 2 = 305, so it is drawn at CorX + 305.
                    Dim cntr As Int32 = (ev.MarginBounds.Width + 60) / 2 - CodeBarrW / 2
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + cntr, Cory, CodeBarrW, CodeBarrH)
                    Cory = Cory + CodeBarrH
                Catch ex As Exception

                End Try

            End If

            Cory += ImpFont.GetHeight(ev.Graphics) + 2
            ' Resetting the cursor and page number lets the same document be rendered again from
            ' row 0, as happens when printing from the preview window re-runs the page events.
            ItemsImpresos = 0
            Page1 = 1
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            ' CorX is still at the left edge here, so the continuation note lines up under the
            ' item descriptions.
            ev.Graphics.DrawString("Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ItemsActuales = 0
            Cory = 20
            ' Page1 feeds the "Página" label in the next page's header, which the next call
            ' redraws from Cory = 20.
            Page1 += 1
            ev.HasMorePages = True
        End If
    End Sub

End Class
