Imports System.Drawing.Printing
Imports System.windows.forms
Imports VB = Microsoft.VisualBasic

Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

    '
    '
    Public Sub ImprimirAqui(ByVal i As Int16, ByVal iNorma As Boolean)
        ' Picks one page handler from i. A value of 2 uses Print_ResumenTotDocs, 3 uses the
        ' full-page type and totals summary, and 4 uses the narrow ticket layout. With iNorma
        ' False the job opens in a preview window. With iNorma True it goes through the printer
        ' dialog and prints directly. Any other value of i only creates the objects, and the
        ' Finally block disposes them.
        Dim iPageSettings As New PageSettings()
        Dim iPrintPreviewDialog As New PrintPreviewDialog()
        Dim iPrintDialog As New PrintDialog()
        Dim iprint_Document As New PrintDocument()
        ' Asks for the newer Windows print dialog style instead of the legacy one.
        iPrintDialog.UseEXDialog = True
        ' Set and read only in the iNorma True branches, where it decides whether the document is
        ' printed at all.
        Dim iResult As DialogResult
        '
        Try
            ' Reset before any page is rendered, so a second print or preview from this form
            ' starts the header routine at 1 again.
            Page1 = 1
            ' A new PageSettings is built on every call, so paper size and margins come from the
            ' default printer's settings rather than from an earlier job on this form.
            iprint_Document.DefaultPageSettings = iPageSettings
            ' Linking the dialog to the document makes the printer the user picks in the dialog
            ' become the document's printer before Print runs.
            iPrintDialog.Document = iprint_Document
            ' Each branch differs only in the handler it attaches. The layout itself lives
            ' entirely in the chosen handler.
            If i = 2 Then
                ' Portrait is forced on the fresh PageSettings assigned just above.
                iprint_Document.DefaultPageSettings.Landscape = False
                If iNorma = False Then
                    ' In preview mode the handler must be attached before ShowDialog. The preview
                    ' control renders its pages by running the document's PrintPage handler.
                    AddHandler iprint_Document.PrintPage, AddressOf Print_ResumenTotDocs
                    iPrintPreviewDialog.Document = iprint_Document
                    ' ShowDialog blocks until the preview window is closed. The document is
                    ' disposed in the Finally block only after that.
                    iPrintPreviewDialog.ShowDialog()
                Else
                    iResult = iPrintDialog.ShowDialog()
                    ' The page handler is attached only after OK. A cancelled dialog leaves the
                    ' document with no handler, and nothing is printed.
                    If (iResult = Windows.Forms.DialogResult.OK) Then
                        AddHandler iprint_Document.PrintPage, AddressOf Print_ResumenTotDocs
                        ' StandardPrintController prints without the progress window that the
                        ' default controller shows.
                        iprint_Document.PrintController = New StandardPrintController()
                        ' Print runs synchronously. It calls the attached handler for each page
                        ' until the handler leaves HasMorePages False, so the dispose calls below
                        ' never run mid-job.
                        iprint_Document.Print()
                    End If
                End If
            ElseIf i = 3 Then
                ' Portrait is set here for the same reason as in the i = 2 branch.
                iprint_Document.DefaultPageSettings.Landscape = False
                If iNorma = False Then
                    ' Print_ResumenTipoTotal lays the summary out across a full page and always
                    ' finishes on one page.
                    AddHandler iprint_Document.PrintPage, AddressOf Print_ResumenTipoTotal
                    iPrintPreviewDialog.Document = iprint_Document
                    iPrintPreviewDialog.ShowDialog()
                Else
                    iResult = iPrintDialog.ShowDialog()
                    If (iResult = Windows.Forms.DialogResult.OK) Then
                        AddHandler iprint_Document.PrintPage, AddressOf Print_ResumenTipoTotal
                        iprint_Document.PrintController = New StandardPrintController()
                        iprint_Document.Print()
                    End If
                End If
            ElseIf i = 4 Then
                iprint_Document.DefaultPageSettings.Landscape = False
                If iNorma = False Then
                    ' Print_ResumenTipoTotalM draws the same figures stacked for narrow ticket
                    ' paper.
                    AddHandler iprint_Document.PrintPage, AddressOf Print_ResumenTipoTotalM
                    iPrintPreviewDialog.Document = iprint_Document
                    iPrintPreviewDialog.ShowDialog()
                Else
                    iResult = iPrintDialog.ShowDialog()
                    If (iResult = Windows.Forms.DialogResult.OK) Then
                        AddHandler iprint_Document.PrintPage, AddressOf Print_ResumenTipoTotalM
                        iprint_Document.PrintController = New StandardPrintController()
                        iprint_Document.Print()
                    End If
                End If

            End If
        Catch Exc As Exception
            ' Errors raised while building the dialogs or during Print, including unreadable
            ' amounts in the labels, end the job with only a message box.
            MessageBox.Show(Exc.Message)
        Finally
            ' These calls run after the preview closes or Print returns, and also after a caught
            ' error. The objects are local to this call, so nothing is reused by a later print.
            iPrintPreviewDialog.Dispose()
            iPrintDialog.Dispose()
            iprint_Document.Dispose()
        End Try
        '
    End Sub
    '
    Private Sub Print_ResumenTipoTotal(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Draws the header through Facturacion.TituloReportes, then three blocks: cash, credit and
        ' general data. Captions are right-aligned so they end at x = 300, and values start at x =
        ' 320. Amounts are printed exactly as the labels show them on screen. Only the two block
        ' sums are computed here.
        Dim FontTitulo As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim Font As System.Drawing.Font
        Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        '
        Dim topMargin As Single = ev.MarginBounds.Top - 70
        ' The x = 20 edge is used for the header and the red section titles. The data lines switch
        ' to x = 300.
        Dim xLeft As Single = 20
        '
        Dim StringFormat As New StringFormat()
        '
        Dim stringForm As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        '
        Dim stringForm2 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        '
        stringForm.Alignment = StringAlignment.Center
        ' Near alignment keeps the red section titles flush left inside their rectangles, while
        ' stringForm centres the two blue title lines.
        stringForm2.Alignment = StringAlignment.Near
        ' Far alignment at a point makes each caption end at xLeft instead of starting there.
        StringFormat.Alignment = StringAlignment.Far
        '
        Dim iFact As New Facturacion()
        ' TituloReportes receives the page counter Page1, which ImprimirAqui resets to 1. It
        ' returns the y just below the header it drew, and 10 units of space are added under it.
        topMargin = iFact.TituloReportes(ev, topMargin, xLeft, 0, 0, 0, Page1, 1) + 10
        '
        Dim Rect As New Rectangle(CInt(xLeft), CInt(topMargin), ev.MarginBounds.Width + 160, 20)
        ' The rectangle starts at x = 20 and is MarginBounds.Width + 160 wide. On an 850-wide page
        ' with 100-unit margins, Width is 650, so the rectangle is 810 wide. Its centre is 20 +
        ' 405 = 425, which is the centre of the page. NoClip lets the 12-point text exceed the
        ' 20-unit height.
        ev.Graphics.DrawString("Resumen de Tipos y Totales de Documentos", FontTitulo, Brushes.Blue, Rect, stringForm)
        ' The cursor moves down by the real line height of the title font on this printer's
        ' Graphics, plus 10 units of space.
        topMargin = topMargin + FontTitulo.GetHeight(ev.Graphics) + 10
        '
        Rect = New Rectangle(CInt(xLeft), CInt(topMargin), ev.MarginBounds.Width + 160, 20)
        ' Prints the period caption that Seleccionar last wrote into lblOpcione, with or without
        ' its report prefix.
        ev.Graphics.DrawString(lblOpcione.Text, FontTitulo, Brushes.Blue, Rect, stringForm)
        topMargin = topMargin + FontTitulo.GetHeight(ev.Graphics) + 10
        '
        ' DOCUMENTOS CONTADO 
        '
        Font.Dispose()
        ' A Font's size and style cannot be changed, so the code disposes the previous Font and
        ' creates a new one at each switch. This keeps a single Font alive at a time.
        Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
        xLeft = 20
        Rect = New Rectangle(CInt(xLeft), CInt(topMargin), ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DOCUMENTOS DE CONTADO", Font, Brushes.Red, Rect, stringForm2)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 2
        '
        xLeft = 300
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ' Far alignment at the point (300, y) makes the caption end at x = 300. The value is drawn
        ' Near at xLeft + 20, leaving a 20-unit gap between caption and value.
        ev.Graphics.DrawString("TOTAL CONTADO documentos fiscales", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' Lblmoneda supplies the currency prefix. LblCampo9 is printed as text, unparsed.
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo9.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        ' Lines inside a block follow each other with no extra space. An extra 4 units is added
        ' only before the sum line.
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL CONTADO Notas de Entrega", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo11.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 4
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString("SUMA TOTAL CONTADO", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        ' CDbl needs both labels to hold numbers it can read in the current culture. Empty or
        ' non-numeric text throws. Example: 150 in LblCampo9 and 50 in LblCampo11 print as the
        ' formatted 200.
        ev.Graphics.DrawString(Lblmoneda.Text & " " & My_Formati(CDbl(LblCampo9.Text) + CDbl(LblCampo11.Text), DecTot, 1), Font, Brushes.Black, xLeft + 20, topMargin)
        ' Two line heights of the 12-point bold font separate the cash block from the credit
        ' block.
        topMargin = topMargin + Font.GetHeight(ev.Graphics) * 2
        '
        ' DOCUMENTOS CREDITO 
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
        xLeft = 20
        Rect = New Rectangle(CInt(xLeft), CInt(topMargin), ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DOCUMENTOS A CREDITO", Font, Brushes.Red, Rect, stringForm2)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 2
        '
        xLeft = 300
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL CREDITO documentos fiscales", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo10.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL CREDITO Notas de Entrega", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo12.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 4
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString("SUMA TOTAL CREDITO", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        ' Credit fiscal documents plus credit delivery notes. Both labels must hold numbers
        ' readable by CDbl, as in the cash sum.
        ev.Graphics.DrawString(Lblmoneda.Text & " " & My_Formati(CDbl(LblCampo10.Text) + CDbl(LblCampo12.Text), DecTot, 1), Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) * 2
        '
        ' OTROS DATOS GENERALES 
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
        xLeft = 20
        Rect = New Rectangle(CInt(xLeft), CInt(topMargin), ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DATOS GENERALES", Font, Brushes.Red, Rect, stringForm2)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 2
        '
        xLeft = 300
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Documentos fiscales", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' Counts come from lte1.Text and from the Tag of LblCampo4, 5 and 7. The amounts further
        ' down come from the Text of those same labels.
        ev.Graphics.DrawString(lte1.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Notas de entrega", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(CStr(LblCampo4.Tag), Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Ingresos por Cobros", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(CStr(LblCampo5.Tag), Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Salidas por Documentos", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(CStr(LblCampo7.Tag), Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        'IGTF
        If Val(lte14.Text) > 0 Then
            ' Val reads only the leading number and gives 0 for empty or non-numeric text. In that
            ' case the IGTF count line is left out without raising an error.
            Font.Dispose()
            Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString("Cantidad de Documentos con IGTF", Font, Brushes.Black, xLeft, topMargin, StringFormat)
            Font.Dispose()
            Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(lte14.Text, Font, Brushes.Black, xLeft + 20, topMargin)
            topMargin = topMargin + Font.GetHeight(ev.Graphics)
        End If
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL documentos fiscales", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' The general-data amount for fiscal documents comes from lte16, not from a sum of the
        ' cash and credit labels printed above.
        ev.Graphics.DrawString(Lblmoneda.Text & " " & lte16.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        ' From here the last three totals, and the IGTF total when present, use 9-point fonts
        ' instead of 10-point.
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL Notas de Entrega", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo4.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL INGRESOS por cobros", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo5.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL SALIDAS por documentos", Font, Brushes.Black, xLeft, topMargin, StringFormat)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo7.Text, Font, Brushes.Black, xLeft + 20, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        'IGTF
        If Val(lte14.Text) > 0 Then
            Font.Dispose()
            Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString("TOTAL IGTF percibido", Font, Brushes.Black, xLeft, topMargin, StringFormat)
            Font.Dispose()
            Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo17.Text, Font, Brushes.Black, xLeft + 20, topMargin)
            topMargin = topMargin + Font.GetHeight(ev.Graphics)
        End If
        '
        'Pie de Pagina
        topMargin = topMargin + Font.GetHeight(ev.Graphics)

        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
        ' The footer sits at a fixed 20 units below the bottom margin, however far the body
        ' reached.
        Using pieFont As New System.Drawing.Font("Arial", 6, FontStyle.Regular)
            ' xLeft is still 300 from the data column, so the footer starts at x = 300 rather than
            ' at the page's left edge.
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", pieFont, Brushes.Black, xLeft, ev.MarginBounds.Bottom + 20)
        End Using
        Font.Dispose()
        ' The title font lives for the whole handler because the header lines are drawn with it
        ' first. It is released here, after the last text is drawn.
        FontTitulo.Dispose()

        '
        ev.HasMorePages = False
    End Sub
    '
    Private Sub Print_ResumenTipoTotalM(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Ticket variant of the summary. It uses the same labels and the same two computed sums as
        ' the full-page handler. Each caption and its value sit on separate lines at x = 0 so they
        ' fit narrow paper, and the header comes from TituloReportesTicket_Best.
        Dim fuente As String = "Arial"
        Dim Font As System.Drawing.Font
        Font = New System.Drawing.Font(fuente, 8, FontStyle.Bold)
        '
        Dim StringFormat As New StringFormat()
        '
        Dim stringForm As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        '
        Dim stringForm2 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        '
        stringForm.Alignment = StringAlignment.Center
        stringForm2.Alignment = StringAlignment.Near
        ' This Far format is not passed to any DrawString in this handler. The ticket body is
        ' drawn from plain points and so is left-aligned.
        StringFormat.Alignment = StringAlignment.Far
        '
        Dim topMargin As Single = ev.MarginBounds.Top - 70
        '
        Dim xLeft As Single = 0
        '
        Dim x As Integer = 30
        ' y ends up with two roles: it is passed to the header routine, and it later serves as the
        ' 190-unit width of the title rectangles.
        Dim y As Integer = 190
        '
        y = 190
        x = 30

        ' Facturacion is created only to draw the ticket header. Its return value becomes the
        ' body's starting y.
        Dim iFact As New Facturacion()
        ' x is passed only to the ticket header routine, which returns the y where the body
        ' begins.
        topMargin = iFact.TituloReportesTicket_Best(ev, topMargin, xLeft, x, y, 1) + 10
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' y, which is 190, is the rectangle width here, so the title wraps within the ticket. The
        ' height of two lines leaves room for one wrap.
        Dim aRect As New Rectangle(CInt(xLeft), CInt(topMargin), y, CInt(Font.GetHeight(ev.Graphics) * 2))
        ev.Graphics.DrawString("Resumen de Tipos y Totales en Documentos", Font, Brushes.Blue, aRect, stringForm)
        ' Two line heights are reserved whether or not the title actually wrapped, so the
        ' following line never overlaps it.
        topMargin += Font.GetHeight(ev.Graphics) * 2
        '
        aRect = New Rectangle(CInt(xLeft), CInt(topMargin), y, CInt(Font.GetHeight(ev.Graphics) * 3))
        ev.Graphics.DrawString(lblOpcione.Text, Font, Brushes.Blue, aRect, stringForm)
        ' The caption's rectangle allows three lines, but the cursor moves by only two. The extra
        ' line added just below provides the spacing before the cash block.
        topMargin += Font.GetHeight(ev.Graphics) * 2
        '
        ' DOCUMENTOS CONTADO 
        '
        topMargin += Font.GetHeight(ev.Graphics)
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' The section title gets a one-line rectangle that is y (190) wide, matching the ticket
        ' titles above.
        aRect = New Rectangle(CInt(xLeft), CInt(topMargin), y, CInt(Font.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString("DOCUMENTOS CONTADO", Font, Brushes.Red, aRect, stringForm2)
        topMargin += Font.GetHeight(ev.Graphics) + 2
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ' Caption and value are each given their own line at x = 0, so each pair moves the cursor
        ' by two line heights of the 10-point font.
        ev.Graphics.DrawString("TOTAL Documentos fiscales", Font, Brushes.Black, xLeft, topMargin)
        topMargin += Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo9.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin += Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("TOTAL Notas de Entrega", Font, Brushes.Black, xLeft, topMargin)
        topMargin += Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo11.Text, Font, Brushes.Black, xLeft, topMargin)
        ' As in the full-page layout, 4 extra units come before the bold sum line.
        topMargin += Font.GetHeight(ev.Graphics) + 4
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("SUMA TOTAL CONTADO", Font, Brushes.Black, xLeft, topMargin)
        topMargin += Font.GetHeight(ev.Graphics)
        ' Same rule as the full-page cash sum: both labels must be numeric or CDbl throws.
        ev.Graphics.DrawString(Lblmoneda.Text & " " & My_Formati(CDbl(LblCampo9.Text) + CDbl(LblCampo11.Text), DecTot, 1), Font, Brushes.Black, xLeft, topMargin)
        topMargin += Font.GetHeight(ev.Graphics) * 2
        '
        ' DOCUMENTOS CREDITO 
        '
        aRect = New Rectangle(CInt(xLeft), CInt(topMargin), ev.MarginBounds.Width + 160, 20)
        ' The credit and general titles reuse the still-bold 10-point font. They are drawn in a
        ' rectangle MarginBounds.Width + 160 wide instead of the 190-unit ticket width, and since
        ' they are left-aligned only the start position matters.
        ev.Graphics.DrawString("DOCUMENTOS CREDITO", Font, Brushes.Red, aRect, stringForm2)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 2
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL documentos fiscales", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo10.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("TOTAL Notas de Entrega", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo12.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 4
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("SUMA TOTAL CREDITO", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & My_Formati(CDbl(LblCampo10.Text) + CDbl(LblCampo12.Text), DecTot, 1), Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) * 2
        '
        ' OTROS DATOS GENERALES 
        '
        aRect = New Rectangle(CInt(xLeft), CInt(topMargin), ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DATOS GENERALES", Font, Brushes.Red, aRect, stringForm2)
        topMargin = topMargin + Font.GetHeight(ev.Graphics) + 2
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Documentos fiscales", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ' Counts come from the same sources as in the full-page layout: lte1.Text, then the Tag of
        ' LblCampo4, 5 and 7.
        ev.Graphics.DrawString(lte1.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Notas de entrega", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(CStr(LblCampo4.Tag), Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Ingresos por Cobros", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(CStr(LblCampo5.Tag), Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Cantidad de Salidas por Documentos", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(CStr(LblCampo7.Tag), Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        'IGTF
        If Val(lte14.Text) > 0 Then
            ' The same Val test as the full page: a zero, empty or non-numeric lte14 hides both
            ' IGTF lines of the ticket.
            Font.Dispose()
            Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString("Cantidad de Documentos con IGTF", Font, Brushes.Black, xLeft, topMargin)
            topMargin = topMargin + Font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(lte14.Text, Font, Brushes.Black, xLeft, topMargin)
            topMargin = topMargin + Font.GetHeight(ev.Graphics)
        End If
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL documentos fiscales", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & lte16.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        '
        Font.Dispose()
        ' The remaining totals switch to a 9-point regular font, as on the full page, though here
        ' the values are not bold.
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL Notas de Entrega", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo4.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL INGRESOS por cobros", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo5.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("TOTAL SALIDAS por documentos", Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo7.Text, Font, Brushes.Black, xLeft, topMargin)
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        'IGTF
        If Val(lte14.Text) > 0 Then
            Font.Dispose()
            Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString("TOTAL IGTF percibido", Font, Brushes.Black, xLeft, topMargin)
            topMargin = topMargin + Font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(Lblmoneda.Text & " " & LblCampo17.Text, Font, Brushes.Black, xLeft, topMargin)
            topMargin = topMargin + Font.GetHeight(ev.Graphics)
        End If
        '
        'Pie de Pagina
        topMargin = topMargin + Font.GetHeight(ev.Graphics)
        '
        Font.Dispose()
        Font = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
        ' The footer is fixed at MarginBounds.Bottom + 20 from x = 0, whatever height the ticket
        ' body reached.
        Using pieFont As New System.Drawing.Font("Arial", 6, FontStyle.Regular)
            ' The footer starts at x = 0. Its y depends only on MarginBounds.Bottom, not on where
            ' the ticket body ended.
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", pieFont, Brushes.Black, xLeft, ev.MarginBounds.Bottom + 20)
        End Using
        Font.Dispose()

        ' The whole ticket is one page, so the print job ends after this handler.
        ev.HasMorePages = False
    End Sub
    '
    Public Sub ImprimirAlla(ByVal i As Int16, ByVal iNorma As Boolean)
        ' These six arrays and the totals row are handed positionally to
        ' OpcionPrint.MadeReportPrinted, together with the grid Db1.
        Dim Col(), Ancho(), TAlign(), Negrita(), Anchopage() As Int32
        Dim TextoRpt() As String
        '
        Dim iAproxViaRect As Boolean = False
        ' Only i = 0 produces a report. For any other value the method ends after creating xF.
        Dim xF As New OpcionPrint()
        If i = 0 Then
            ' Col, Ancho, Anchopage, Negrita, TextoRpt and TAlign each hold 14 entries, matched by
            ' position. Adding or removing a printed column means changing all six arrays
            ' together.
            Col = {0, 1, 2, 3, 4, 5, 6, 7, 8, 19, 16, 20, 30, 10}
            ' The widths add up to 1050. Position 5 is the widest at 150, and position 1 is the
            ' narrowest at 30.
            Ancho = {60, 30, 60, 60, 60, 150, 60, 60, 100, 90, 90, 90, 90, 50} 'Nuevo
            ' Anchopage is Ancho shifted right by one: a leading 0, then Ancho without its last
            ' width of 50.
            Anchopage = {0, 60, 30, 60, 60, 60, 150, 60, 60, 100, 90, 90, 90, 90}
            ' Bold marks positions 8 to 12, counting from 0. TextoRpt puts its totals at positions
            ' 8 to 11.
            Negrita = {0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 1, 0}
            ' Totals row. Position 9 sums LblCampo10 and LblCampo12, the credit fiscal documents
            ' plus credit delivery notes. Position 11 sums LblCampo5 and LblCampo6. Example: 300
            ' and 120 print as the formatted 420. Both CDbl calls throw on non-numeric label text.
            TextoRpt = {"", "Totales", "", "", "", "", "", "", LblCampo24.Text, My_Formati(CDbl(LblCampo10.Text) + CDbl(LblCampo12.Text), DecTot, 1), LblCampo15.Text, My_Formati(CDbl(LblCampo5.Text) + CDbl(LblCampo6.Text), DecTot, 1), "", ""}
            ' TAlign repeats Ancho except at three positions. Position 0 is 70 instead of 60,
            ' position 8 is 90 instead of 100, and position 13 is 70 instead of 50.
            TAlign = {70, 60, 30, 60, 60, 60, 150, 60, 90, 90, 90, 90, 90, 70} 'Nuevo
            ' The row argument is one less than Db1.RowCount. Title and criterion are upper-cased,
            ' with the criterion text in parentheses after its label.
            xF.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblOpcione.Text.ToUpper, lblCriterio.Text.ToUpper & " (" & TxtCriterio.Text.ToUpper & ")", 6, 7, iAproxViaRect, Col, Ancho, Anchopage, Negrita, TextoRpt, TAlign, 0, True)
        End If
        '
    End Sub
    '
End Class
