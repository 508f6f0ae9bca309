' Renders DataGridView contents and tax-withholding vouchers with System.Drawing.Printing. Output
' goes either to a printer picked in a PrintDialog or into a PrintPreviewDialog. Each entry method
' copies its arguments into class fields, creates a PrintDocument and attaches one PrintPage
' handler, which reads those fields on every page. The paginated handlers share the ItemsImpresos
' row cursor, the maximoTotal last-row index and the PAGE1 counter. Each one draws rows until the
' page is full, sets HasMorePages to ask for another call, and resets the cursor after the last
' row. Because all of this state lives in fields, one instance can run only one print job at a
' time.
Imports System.Drawing.Printing
Imports System.Text
Public Class OpcionPrint
    ''' <summary>
    ''' Index of the next grid row to draw. It survives between PrintPage calls, so each new page
    ''' continues where the previous one stopped. The paginating entry paths set it to 0 before a
    ''' job, and the handlers set it back to 0 after the last row.
    ''' </summary>
    Private ItemsImpresos As Integer
    ''' <summary>
    ''' Index of the last grid row to print, normally RowCount - 1. The paginated loops stop once
    ''' ItemsImpresos passes it. With 3 rows it is 2: rows 0, 1 and 2 are drawn, the cursor reaches
    ''' 3, and the totals follow.
    ''' </summary>
    Private maximoTotal As Integer
    ''' <summary>
    ''' Page number, starting at 1 and raised each time a handler asks for another page. The grid
    ''' report passes it to the heading routine, and the fiscal listings print it as "Pagina".
    ''' </summary>
    Private PAGE1 As Integer
    Private Temprinter As New StringBuilder
    ''' <summary>
    ''' Grid whose cells the handlers read by column index and row index. The retention entry points
    ''' assign it from an Object argument, so that argument must actually be a DataGridView.
    ''' </summary>
    Private Objjt As DataGridView
    ''' <summary>
    ''' Main title of the grid reports, drawn upper-cased. ititulo1 is the optional subtitle, drawn
    ''' only when it is longer than one character.
    ''' </summary>
    Private ititulo As String
    Private ititulo1 As String
    ''' <summary>
    ''' Point size for the headers and rows of the grid reports; nfontsize2 is used for the totals
    ''' line. The handlers raise either value to 3 before drawing, and because they change the
    ''' fields, later pages keep the raised value.
    ''' </summary>
    Private nfontsize1 As Integer = 6
    Private nfontsize2 As Integer = 6
    ''' <summary>
    ''' Grid column indexes to print, in print order. msizes, mcurrent and maligment are parallel
    ''' arrays indexed the same way, so each must have at least as many elements as this one.
    ''' </summary>
    Private matrices() As Integer
    ''' <summary>
    ''' Width of the box each column's text is drawn into. It limits wrapping and alignment, not the
    ''' X position.
    ''' </summary>
    Private msizes() As Integer
    ''' <summary>
    ''' 0 draws the column left-aligned inside its box; any other value right-aligns it against the
    ''' box's right edge.
    ''' </summary>
    Private maligment() As Integer
    ''' <summary>
    ''' Amount added to the running X before each column is drawn. Each entry is therefore a gap
    ''' from the previous column's start, not an absolute position.
    ''' </summary>
    Private mcurrent() As Integer
    ''' <summary>
    ''' When True, the grid report prints a 1-based row counter before the first data column and
    ''' shifts every column 10 units right.
    ''' </summary>
    Private IC1 As Boolean = False
    ''' <summary>
    ''' Texts for the totals line of the grid report, each drawn right-aligned. CheckBasic reads
    ''' fixed positions of this same array as cheque fields.
    ''' </summary>
    Private mtotales() As String
    ''' <summary>
    ''' Offsets added to the X position before each totals entry. Like mcurrent, they accumulate
    ''' from the left edge at 20.
    ''' </summary>
    Private mcurr_tot() As Integer
    Private ajustecheque As Boolean = False
    ''' <summary>
    ''' 1 selects the wide ticket layout in ToPrintStaffMini; any other value selects the narrow
    ''' one.
    ''' </summary>
    Private TipoTicket As Byte = 0
    ''' <summary>
    ''' Extra heading lines for the ticket report, separated by "|". ToPrintStaffMini prints each
    ''' non-empty piece on its own line.
    ''' </summary>
    Private sHeaders As New StringBuilder
    Private SUMASt(8) As Double
    ''' <summary>
    ''' Voucher data joined into one string. The IVA and ISLR handlers split it on tabs and the
    ''' municipal handlers split it on "|". The handlers read the pieces by fixed position, so the
    ''' caller must supply every position a handler reads, or the lookup throws.
    ''' </summary>
    Private ptitulo As New StringBuilder
    ''' <summary>
    ''' Values for the closing totals box of the fiscal listings. The IVA listing splits it on "|"
    ''' and needs five values; the ISLR listing splits it on tabs and needs four.
    ''' </summary>
    Private pmensaje As New StringBuilder
    ''' <summary>
    ''' Voucher titles, one per tax type, handed to TituloRetenciones as the centred heading.
    ''' </summary>
    Private Const Tit_ret_IVA As String = "COMPROBANTE DE RETENCIÓN DE IMPUESTO AL VALOR AGREGADO I.V.A."
    Private Const Tit_ret_ISLR As String = "COMPROBANTE DE RETENCIÓN DE IMPUESTO SOBRE LA RENTA I.S.L.R."
    Private Const Tit_ret_mcpal As String = "COMPROBANTE DE RETENCIÓN DE IMPUESTOS MUNICIPALES"
    ''' <summary>
    ''' Legal paragraphs. The IVA and municipal texts are printed beneath the voucher title by
    ''' TituloRetenciones. Law_ret_prov is printed in the footer band of every IVA voucher page.
    ''' </summary>
    Private Const Law_ret_IVA As String = "Ley IVA - Articulo 11: La administración Tributaria podrá designar como responsables del pago del impuesto, en calidad de agentes de retención, a quienes por sus funciones públicas o por razón de sus actividades privadas intervengan en operaciones gravadas con el impuesto establecido en este decreto con Rango, Valor y Fuerza de Ley."
    Private Const Law_ret_prov As String = "Este comprobante se emite cumpliendo con lo establecido en el Articulo N°. 16 de la providencia de Administrativa SNAT/2025/000054, de fecha 02 de Julio 2025, Publicada en Gaceta Oficial N° 43.171 del 16 de julio de 2025"
    Private Const Law_ret_mcpal As String = "Ley Orgánica de Coordinación y Armonización de las Potestades Tributarias de los estados y municipios, publicada en Gaceta Oficial No. 6.755 Extraordinario del 10 de agosto de 2023"
    ''' <summary>
    ''' Prints or previews a grid report. matrices1, msizes1, mcurrent1 and maligment1 describe the
    ''' columns, mtotales1 and mcurr_tot1 describe the totals line, and MaximoA is the index of the
    ''' last row to print. Simprime True shows the printer dialog and prints; False opens a preview.
    ''' nsizepaper True makes the page landscape. The result is True whenever no exception escaped,
    ''' even if the user cancels the printer dialog. It is False after an error has been shown in a
    ''' message box.
    ''' </summary>
    Friend Function MadeReportPrinted(ByVal Simprime As Boolean, ByVal Objtt1 As DataGridView, ByVal MaximoA As Integer, ByVal titula As String, ByVal titulb As String, ByVal tamañoletra1 As Integer, ByVal tamañoletra2 As Integer, ByVal ncontadorFirst As Boolean, ByVal matrices1() As Integer, ByVal msizes1() As Integer, ByVal mcurrent1() As Integer, ByVal maligment1() As Integer, ByVal mtotales1() As String, ByVal mcurr_tot1() As Integer, nletterLegal As Int16, ByVal nsizepaper As Boolean) As Boolean
        Dim tur = New System.Drawing.Printing.PageSettings
        Dim myPreviewDialog = New PrintPreviewDialog
        Dim objDialogoMr As New PrintDialog

        Dim formatoPagina As PaperKind = New PaperKind
        Dim formatLegal As PaperKind = New PaperKind
        objDialogoMr.UseEXDialog = True
        formatoPagina = PaperKind.Letter
        formatLegal = PaperKind.Legal
        ' Every argument is copied into a field because ToPrintStaff runs later, once per page,
        ' and can only see fields. The row cursor and page counter start fresh so this job begins
        ' at row 0 on page 1.
        maximoTotal = MaximoA
        PAGE1 = 1
        ItemsImpresos = 0
        Objjt = Objtt1
        ititulo = titula
        ititulo1 = titulb
        nfontsize1 = tamañoletra1
        nfontsize2 = tamañoletra2
        IC1 = ncontadorFirst
        matrices = matrices1
        msizes = msizes1
        mcurrent = mcurrent1
        maligment = maligment1
        mtotales = mtotales1
        mcurr_tot = mcurr_tot1

        '....y usarlo luego para imprimir el documento
        Dim Docprint = New PrintDocument
        Docprint.DefaultPageSettings = tur
        objDialogoMr.Document = Docprint
        ' Orientation must be set before Print or ShowDialog, because the first PrintPage call
        ' already works from the resulting page bounds. In landscape MarginBounds is wider, which
        ' widens every layout computed from MarginBounds.Width.
        If nsizepaper = True Then
            Docprint.DefaultPageSettings.Landscape = True 'el ajuste hor y vert quedaron deshabilitados
        Else
            Docprint.DefaultPageSettings.Landscape = False
        End If
        Try


            If Simprime = True Then
                ' The PrintPage handler is attached only after the user presses OK, so a cancelled
                ' dialog prints nothing and leaves the document without a handler.
                Dim dr = objDialogoMr.ShowDialog()
                If dr = System.Windows.Forms.DialogResult.OK Then
                    AddHandler Docprint.PrintPage, AddressOf ToPrintStaff
                    Docprint.PrintController = New StandardPrintController()
                    Docprint.Print()
                End If
            Else
                'para vista preliminar en la impresora
                AddHandler Docprint.PrintPage, AddressOf ToPrintStaff
                ' The preview renders every page through ToPrintStaff. Because the handler resets
                ' its counters after the last row, printing from the preview draws the document
                ' again from row 0.
                myPreviewDialog.Document = Docprint
                myPreviewDialog.ShowDialog()
            End If
            ' True here only means no exception was raised. It says nothing about whether a page
            ' was actually printed.
            MadeReportPrinted = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error de Impresión " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MadeReportPrinted = False
        End Try
    End Function

    ''' <summary>
    ''' PrintPage handler for MadeReportPrinted. Each call draws the shared heading, the title and
    ''' subtitle, and the column headers, then grid rows from ItemsImpresos until the page is nearly
    ''' full or all rows are done. On the last page it draws the totals line and resets the cursor.
    ''' On other pages it writes a continuation note, raises PAGE1 and sets HasMorePages so the
    ''' framework calls it again. Exceptions inside the drawing block are caught and make it return
    ''' False, with no message to the user.
    ''' </summary>
    Friend Function ToPrintStaff(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim bFont As New Font("Arial", 12, FontStyle.Bold)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        ' Drawing starts 70 units above the top margin and at X 20, outside the margin area the
        ' framework reports.
        Dim corey As Single = ev.MarginBounds.Top - 70
        Dim corex As Single = 20
        Dim myformat = New StringFormat()
        Dim format = New StringFormat(StringFormatFlags.NoClip)
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        format.Alignment = System.Drawing.StringAlignment.Center
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far
        Dim xcalss As New Facturacion


        ' Width of the title boxes and end point of the rules: with MarginBounds.Width 650 the
        ' title box is 810 units wide from X 20, and the rules run from X 20 to X 810.
        Dim resultado As Integer = ev.MarginBounds.Width + 160
        ' The Y value returned by TituloReportes, plus 10, becomes the top of the report title, so
        ' the title always sits below whatever the heading routine drew.
        corey = xcalss.TituloReportes(ev, corey, corex, 0, 0, 0, PAGE1, 1) + 10

        ' Sizes below 3 are raised to 3. The row counter uses nfontsize1 - 2, so this keeps its
        ' size at 1 or more, and Font requires a positive size.
        If nfontsize1 < 3 Then nfontsize1 = 3
        If nfontsize2 < 3 Then nfontsize2 = 3
        Try
            Dim rec As New Rectangle(corex, corey, resultado, bFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(ititulo.ToUpper, bFont, Brushes.Blue, rec, format)
            ' The subtitle line appears only for text longer than one character. A shorter
            ' subtitle leaves a 10-unit gap below the title instead.
            If ititulo1.Length > 1 Then
                corey += bFont.GetHeight(ev.Graphics) + 2
                bFont = New Font("Arial", 10, FontStyle.Bold)
                rec = New Rectangle(corex, corey, resultado, bFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(ititulo1.ToUpper, bFont, Brushes.DarkGray, rec, format)
                corey += bFont.GetHeight(ev.Graphics) + 5
            Else
                corey += bFont.GetHeight(ev.Graphics) + 10
            End If
            '------------------------------print the headers and top line
            Dim i As Integer
            ' UBound gives the last column index. A one-element array yields 0, so the loops below
            ' draw a single column.
            Dim li As Integer = UBound(matrices)
            hFont = New Font("Arial", nfontsize1, FontStyle.Bold)
            corex = 20
            ' The "#" header is right-aligned against X 30, the same position used for the row
            ' numbers below, so the numbers line up under it.
            If IC1 = True Then
                corex += 10
                ev.Graphics.DrawString("#", New Font("Arial", nfontsize1 - 2, FontStyle.Regular), Brushes.Gray, corex, corey + 1, myformat)
            End If
            ' Each header shows the grid column's HeaderText. X accumulates: with mcurrent {0, 80,
            ' 120} and no counter, columns start at 20, 100 and 220, each in a box msizes(i) wide.
            For i = 0 To li
                corex += mcurrent(i)
                rec = New Rectangle(corex, corey, msizes(i), hFont.GetHeight(ev.Graphics))
                If maligment(i) = 0 Then
                    ev.Graphics.DrawString(Objjt.Columns(matrices(i)).HeaderText, hFont, Brushes.Black, rec, iformat)
                Else
                    ev.Graphics.DrawString(Objjt.Columns(matrices(i)).HeaderText, hFont, Brushes.Black, rec, myformat)
                End If
            Next
            '--------------------next line
            corex = 20
            ' The header rule spans from X 20 to MarginBounds.Width + 160, the same right edge as
            ' the title box.
            corey += hFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawLine(Pens.Gray, corex, corey, ev.MarginBounds.Width + 160, corey)
            Dim cubicle As Boolean = False
            ' The loop tests only after drawing, so each page draws at least one row. The grid
            ' must therefore contain a row at ItemsImpresos whenever this runs.
            Do
                ' The regular font is recreated for every row, so the row advance measured at the
                ' end of the row uses the regular height.
                hFont = New Font("Arial", nfontsize1, FontStyle.Regular)
                corex = 20
                If IC1 = True Then
                    corex += 10
                    ' Row numbers are 1-based: the cursor plus 1, continuing across pages because
                    ' the cursor is a field.
                    ev.Graphics.DrawString(ItemsImpresos + 1, New Font("Arial", nfontsize1 - 2, FontStyle.Regular), Brushes.Gray, corex, corey + 1, myformat)
                End If
                For i = 0 To li
                    corex += mcurrent(i)
                    rec = New Rectangle(corex, corey, msizes(i), hFont.GetHeight(ev.Graphics))
                    cubicle = False
                    ' Each cell is read with matrices(i) as the column and the shared cursor as
                    ' the row.
                    Dim vtext As Object = Objjt.Item(matrices(i), ItemsImpresos).Value
                    ' A cell may begin with a style marker such as "<Bfont=1>". The marker chooses
                    ' the font for that cell alone and is not printed.
                    If Left(Objjt.Item(matrices(i), ItemsImpresos).Value, 7) = "<Bfont=" Then
                        ' Appending ">" before splitting guarantees that data(1) exists. For
                        ' "<Bfont=1>Total" the split gives "<Bfont=1", "Total" and an empty piece,
                        ' so "Total" is drawn in bold. Any text after a second ">" in the cell is
                        ' dropped.
                        Dim data = Split(Objjt.Item(matrices(i), ItemsImpresos).Value & ">", ">")
                        ' The stripped text is kept only for drawing; the grid cell keeps its
                        ' marker, so rendering the same grid again draws that cell with its style.
                        vtext = data(1)
                        Dim mask As String = data(0)
                        ' Marker codes: 1 bold, 2 italic, 3 underline, 4 regular two points
                        ' larger, 5 bold two points larger. An unknown code still has its marker
                        ' stripped but keeps the regular font.
                        If mask = "<Bfont=1" Then
                            hFont = New Font("Arial", nfontsize1, FontStyle.Bold)
                        ElseIf mask = "<Bfont=2" Then
                            hFont = New Font("Arial", nfontsize1, FontStyle.Italic)
                        ElseIf mask = "<Bfont=3" Then
                            hFont = New Font("Arial", nfontsize1, FontStyle.Underline)
                        ElseIf mask = "<Bfont=4" Then
                            hFont = New Font("Arial", nfontsize1 + 2, FontStyle.Regular)
                        ElseIf mask = "<Bfont=5" Then
                            hFont = New Font("Arial", nfontsize1 + 2, FontStyle.Bold)
                        End If
                        cubicle = True
                    End If

                    If maligment(i) = 0 Then
                        ev.Graphics.DrawString(vtext, hFont, Brushes.Black, rec, iformat)
                    Else
                        ev.Graphics.DrawString(vtext, hFont, Brushes.Black, rec, myformat)
                    End If
                    ' Restoring the regular font stops the style leaking into the next column. It
                    ' also means the row advance below uses the regular height, not the larger
                    ' font of a code 4 or 5 cell.
                    If cubicle = True Then hFont = New Font("Arial", nfontsize1, FontStyle.Regular)
                Next
                ' The cursor moves before the page checks, so the row just drawn is not repeated
                ' on the next page.
                ItemsImpresos += 1
                corey += hFont.GetHeight(ev.Graphics) + 1
                ' Rows stop once Y reaches 20 units above the bottom margin. The next call redraws
                ' the heading and resumes at ItemsImpresos.
                If corey >= ev.MarginBounds.Bottom - 20 Then Exit Do
                If ItemsImpresos > maximoTotal Then Exit Do
            Loop
            ' This is the last page only when every row up to maximoTotal has been drawn. With
            ' MaximoA 4, five rows print and the cursor ends at 5.
            If ItemsImpresos > maximoTotal Then
                corex = 20
                ItemsImpresos = 0
                ev.Graphics.DrawLine(Pens.Gray, corex, corey, ev.MarginBounds.Width + 160, corey)
                corey += 2
                '---------------------total
                hFont = New Font("Arial", nfontsize2, FontStyle.Bold)
                Dim j As Integer
                Dim lii As Integer = UBound(mtotales)
                For j = 0 To lii
                    ' Totals use their own cumulative offsets from X 20, and right alignment makes
                    ' each value end at its X. UBound of mtotales sets how many are drawn, so
                    ' mcurr_tot needs at least as many entries.
                    corex += mcurr_tot(j)
                    ev.Graphics.DrawString(mtotales(j), hFont, Brushes.Black, corex, corey, myformat)
                Next
                corex = 20
                corey += hFont.GetHeight(ev.Graphics) + 2
                corey += hFont.GetHeight(ev.Graphics)
                ' The credit line sits 20 units below the bottom margin, outside the area the rows
                ' fill.
                ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, ev.MarginBounds.Bottom + 20)
                ' Resetting the cursor and page counter lets the same document be rendered again
                ' from the start, as happens when a preview is followed by printing.
                ItemsImpresos = 0
                PAGE1 = 1
                ev.HasMorePages = False

            Else

                ' Not the last page: a continuation note follows the last row, PAGE1 is raised for
                ' the next heading, and HasMorePages makes the framework call this handler again.
                corex = 20
                corey += hFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Continua en la siguiente pagina ... ", hFont, Brushes.Black, corex, corey)
                corey += hFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, ev.MarginBounds.Bottom + 20)

                PAGE1 += 1
                ev.HasMorePages = True
            End If
            ToPrintStaff = True
        Catch ex As Exception
            ' Any exception while drawing ends up here. The method returns False and shows no
            ' message.
            ToPrintStaff = False

        End Try
    End Function

    ''' <summary>
    ''' Draws one cheque page from fixed positions of mtotales. Position 7 is a number drawn both in
    ''' figures and through Num2Text, and 5 is a text upper-cased and cut to 120 characters.
    ''' Positions 8 and 0 share one line, 9 shifts the layout vertically, and 10 and 11 are flags
    ''' for two restrictive notes. All X and Y values are absolute rather than margin-based.
    ''' Exceptions are caught and drawing simply stops.
    ''' </summary>
    Private Sub CheckBasic(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim bFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corey As Single = 0
        Dim corex As Single = 20
        Dim myformat = New StringFormat()
        Dim cformat = New StringFormat(StringFormatFlags.NoClip)
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        cformat.Alignment = System.Drawing.StringAlignment.Center
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far

        Try
            ' Num2Text receives the value formatted with exactly two decimals, and " **** " is
            ' appended to its result before drawing.
            Dim tx As String = Num2Text(Format(CDbl(mtotales(7)), "0.00")) & " **** "
            corey += Val(mtotales(9)) * 3
            corex = 675
            bFont = New Font("Arial", 11, FontStyle.Bold)
            ' Right-aligned against X 675, so the figure ends at the same spot however many digits
            ' it has. "#,##0.00" groups thousands using the current culture's separators, so
            ' 1234.5 becomes 1,234.50 under a culture with comma grouping.
            ev.Graphics.DrawString(Mone.ToString + " *** " + Format(CDbl(mtotales(7)), "#,##0.00"), bFont, Brushes.Black, corex, corey, myformat)
            corey += 60
            corex = 110
            bFont = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawString(Left(UCase(mtotales(5)), 120), bFont, Brushes.Black, corex, corey)
            corey += 30
            corex = 105
            bFont = New Font("Arial", 7, FontStyle.Regular)
            ev.Graphics.DrawString(tx, bFont, Brushes.Black, corex, corey)
            corey += 40
            corex = 55
            bFont = New Font("Arial", 11, FontStyle.Bold)
            ' When mtotales(8) has text, at most 30 of its characters come first, followed by a
            ' comma and mtotales(0). Otherwise mtotales(0) is drawn alone at the same position.
            If mtotales(8) <> "" Then
                ev.Graphics.DrawString(Left(mtotales(8), 30) & ",  " & mtotales(0), bFont, Brushes.Black, corex, corey)
            Else
                ev.Graphics.DrawString(mtotales(0), bFont, Brushes.Black, corex, corey)
            End If
            corey += 95
            corex = 625
            bFont = New Font("Arial", 10, FontStyle.Bold)
            ' Each restrictive note prints only when its flag's Val is exactly 1. Any other text,
            ' including non-numeric text, gives another value and skips the note.
            If Val(mtotales(10)) = 1 Then
                ev.Graphics.DrawString("No Endosable", bFont, Brushes.Black, corex, corey, myformat)
            End If
            corey += 15
            bFont = New Font("Arial", 8, FontStyle.Bold)
            If Val(mtotales(11)) = 1 Then
                ev.Graphics.DrawString("Unicamente para ser depositado en cuenta de Beneficiario", bFont, Brushes.Red, corex, corey, myformat)
            End If

            ev.HasMorePages = False

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Prints a grid to a ticket printer through the printer dialog; this path has no preview.
    ''' Headers is a "|"-separated list of extra heading lines, and TicketMax1TicketMin2 picks the
    ''' wide layout (1) or the narrow one. Every grid row is printed, because maximoTotal is taken
    ''' from RowCount. Returns True unless an exception was raised, including when the dialog is
    ''' cancelled.
    ''' </summary>
    Friend Function MadeReportPrinted_Mini(ByVal Objtt1 As DataGridView, ByVal tituloA As String, ByVal Headers As String, ByVal SizeLetra1 As Integer, ByVal SizeLetra2 As Integer, ByVal matrices1() As Integer, ByVal msizes1() As Integer, ByVal mcurrent1() As Integer, ByVal maligment1() As Integer, ByVal TicketMax1TicketMin2 As Byte) As Boolean
        Dim tur = New System.Drawing.Printing.PageSettings
        Dim myPreviewDialog = New PrintPreviewDialog
        Dim objDialogoMr As New PrintDialog

        Dim formatoPagina As PaperKind = New PaperKind
        Dim formatLegal As PaperKind = New PaperKind
        objDialogoMr.UseEXDialog = True
        formatoPagina = PaperKind.Letter
        formatLegal = PaperKind.Legal

        PAGE1 = 1
        ItemsImpresos = 0
        Objjt = Objtt1
        ' Last row index to print: with 10 rows it is 9.
        maximoTotal = Objjt.RowCount - 1
        ititulo = tituloA
        nfontsize1 = SizeLetra1
        nfontsize2 = SizeLetra2
        ' Clearing the StringBuilder before appending keeps headers from an earlier job on the
        ' same instance out of this one.
        sHeaders.Length = 0
        sHeaders.Append(Headers)
        matrices = matrices1
        msizes = msizes1
        mcurrent = mcurrent1
        maligment = maligment1

        Dim Docprint = New PrintDocument
        Docprint.DefaultPageSettings = tur
        objDialogoMr.Document = Docprint
        TipoTicket = TicketMax1TicketMin2
        ' Ticket output is always portrait, whatever the page settings default to.
        Docprint.DefaultPageSettings.Landscape = False 'el ajuste hor y vert quedaron deshabilitados

        Try
            Dim dr = objDialogoMr.ShowDialog()
            If dr = System.Windows.Forms.DialogResult.OK Then
                AddHandler Docprint.PrintPage, AddressOf ToPrintStaffMini
                Docprint.PrintController = New StandardPrintController()
                Docprint.Print()
            End If
            MadeReportPrinted_Mini = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error de Impresión " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MadeReportPrinted_Mini = False
        End Try
    End Function

    ''' <summary>
    ''' PrintPage handler for MadeReportPrinted_Mini. It draws the shared ticket heading, the title,
    ''' the extra header lines and the column headers, then every remaining row. Columns wrap onto a
    ''' new line when they would pass the ticket width held in searching. Cell style markers are not
    ''' interpreted here.
    ''' </summary>
    Friend Function ToPrintStaffMini(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim bFont As New Font("Arial", 10, FontStyle.Bold)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corey As Single = 0
        Dim corex As Single = 0
        Dim myformat = New StringFormat()
        Dim format = New StringFormat(StringFormatFlags.NoClip)
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        format.Alignment = System.Drawing.StringAlignment.Center
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far

        ' searching is the usable width for the title box, the rules and column wrapping; corx is
        ' passed to the ticket heading routine. TipoTicket 1 gives 280 and 40, any other value 190
        ' and 30.
        Dim corx As Integer = 40
        Dim searching As Integer = 280
        If TipoTicket = 1 Then
            searching = 280
            corx = 40
        Else
            searching = 190
            corx = 30
        End If
        Dim xcalss As New Facturacion

        ' The heading routine receives the width, and its return value plus 10 becomes the Y where
        ' the title starts.
        corey = xcalss.TituloReportesTicket_Best(ev, corey, corex, corx, searching, 1) + 10
        If nfontsize1 < 3 Then nfontsize1 = 3
        If nfontsize2 < 3 Then nfontsize2 = 3
        Try

            Dim rec As New Rectangle(corex, corey, searching, bFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(ititulo.ToUpper, bFont, Brushes.Blue, rec, format)
            corey += bFont.GetHeight(ev.Graphics) + 5
            '------------------------------print the headers and top line
            Dim i As Integer
            hFont = New Font("Arial", nfontsize1, FontStyle.Bold)
            corex = 0
            ' Empty pieces are skipped, so "A||B" prints two lines and a trailing separator adds
            ' nothing. Each line is drawn in a box as wide as the ticket.
            Dim nvector() As String = Split(sHeaders.ToString, "|")
            Dim j As Integer
            For j = 0 To UBound(nvector)
                If nvector(j) <> "" Then
                    rec = New Rectangle(corex, corey, searching, hFont.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(nvector(j), hFont, Brushes.DarkGray, rec, iformat)
                    corey += hFont.GetHeight(ev.Graphics)
                End If
            Next
            corey += hFont.GetHeight(ev.Graphics)
            Dim li As Integer = UBound(matrices)

            For i = 0 To li
                corex += mcurrent(i)
                ' Column wrapping: when the running X reaches the ticket width, Y moves down one
                ' line and X restarts at 0, dropping the offset that caused the wrap. With width
                ' 190 and mcurrent {0, 100, 100}, columns land at 0 and 100, and the third moves
                ' to X 0 on the next line.
                If corex >= searching Then corey += hFont.GetHeight(ev.Graphics) : corex = 0
                rec = New Rectangle(corex, corey, msizes(i), hFont.GetHeight(ev.Graphics))
                If maligment(i) = 0 Then
                    ev.Graphics.DrawString(Objjt.Columns(matrices(i)).HeaderText, hFont, Brushes.Black, rec, iformat)
                Else
                    ev.Graphics.DrawString(Objjt.Columns(matrices(i)).HeaderText, hFont, Brushes.Black, rec, myformat)
                End If
            Next
            '--------------------next line
            corex = 0
            ' The rule under the headers spans only the ticket width, from X 0 to searching.
            corey += hFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawLine(Pens.Gray, corex, corey, searching, corey)
            ' This loop has no page-bottom test. It runs until the cursor passes maximoTotal, so
            ' every row goes on one page however long the grid is.
            Do
                hFont = New Font("Arial", nfontsize1, FontStyle.Regular)
                corex = 0
                For i = 0 To li
                    corex += mcurrent(i)
                    If corex >= searching Then corey += hFont.GetHeight(ev.Graphics) : corex = 0

                    rec = New Rectangle(corex, corey, msizes(i), hFont.GetHeight(ev.Graphics))
                    ' The cell value is converted to String before drawing. Style markers are
                    ' printed exactly as typed, unlike in ToPrintStaff.
                    Dim vtext As String = Objjt.Item(matrices(i), ItemsImpresos).Value
                    If maligment(i) = 0 Then
                        ev.Graphics.DrawString(vtext, hFont, Brushes.Black, rec, iformat)
                    Else
                        ev.Graphics.DrawString(vtext, hFont, Brushes.Black, rec, myformat)
                    End If
                Next
                ItemsImpresos += 1
                corey += hFont.GetHeight(ev.Graphics) + 1
                If ItemsImpresos > maximoTotal Then Exit Do
            Loop
            ' With the cursor past maximoTotal, this branch draws the closing rule and a short
            ' credit line, then resets the cursor and page counter for a later job.
            If ItemsImpresos >= maximoTotal Then

                corex = 0
                ItemsImpresos = 0
                ev.Graphics.DrawLine(Pens.Gray, corex, corey, searching, corey)
                corey += 2

                '---------------------total
                hFont = New Font("Arial", nfontsize2, FontStyle.Bold)
                corey += hFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey + 5)
                ItemsImpresos = 0
                PAGE1 = 1
                ev.HasMorePages = False

            Else
                corex = 20

                corey += hFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Continua en la siguiente pagina ... ", hFont, Brushes.Black, corex, corey)
                corey += hFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey + 5)

                PAGE1 += 1
                ev.HasMorePages = True
            End If
            ToPrintStaffMini = True
        Catch ex As Exception
            ToPrintStaffMini = False

        End Try
    End Function
#Region "RETENCIONES"
    ''' <summary>
    ''' Prints or previews one retention voucher or ticket, chosen by i: 1 IVA voucher, 2 ISLR
    ''' voucher, 3 IVA ticket, 4 ISLR ticket, 5 municipal voucher, 6 municipal ticket. Any other
    ''' value does nothing. iNorma True prints through the printer dialog; False opens a preview. Ob
    ''' is the grid of voucher lines, T_titulo the separated voucher fields, and T_Totales the
    ''' totals read by the IVA and ISLR layouts. Exceptions raised here are shown in a plain message
    ''' box.
    ''' </summary>
    Public Sub ImprimirRetenciones(ByVal i As Int16, ByVal iNorma As Boolean, ByVal Ob As Object, ByVal T_titulo As String, ByVal T_Totales() As Double)

        Dim mytur = New System.Drawing.Printing.PageSettings
        Dim myPreviewDialog = New PrintPreviewDialog
        Dim objDialogoMr = New PrintDialog
        Dim AdocRete = New PrintDocument

        Objjt = Ob
        ptitulo.Length = 0
        ptitulo.Append(T_titulo)
        ' The array reference is kept, not a copy, so any change the caller makes to T_Totales
        ' before the pages are drawn appears in the printout.
        LocalTotales = T_Totales
        Try
            AdocRete.DefaultPageSettings = mytur
            objDialogoMr.UseEXDialog = True
            objDialogoMr.Document = AdocRete
            ' The full-page vouchers paginate, so they reset the cursor and take the last row
            ' index from the grid. Their pages are landscape.
            If i = 1 Then 'normales
                ItemsImpresos = 0
                maximoTotal = Objjt.RowCount - 1
                AdocRete.DefaultPageSettings.Landscape = True
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        ' StandardPrintController replaces the default Windows Forms controller, so no
                        ' printing-status window is left open after the voucher prints.
                        AddHandler AdocRete.PrintPage, AddressOf PrtRetenciónII
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf PrtRetenciónII
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If
            ElseIf i = 2 Then 'retenciones islr
                ItemsImpresos = 0
                maximoTotal = Objjt.RowCount - 1
                AdocRete.DefaultPageSettings.Landscape = True
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler AdocRete.PrintPage, AddressOf PrtRetenciónISLRII
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf PrtRetenciónISLRII
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If
            ElseIf i = 3 Then 'Ticket 80
                ' The tickets walk the grid with their own For loop over RowCount and finish in
                ' one page, so they need no maximoTotal.
                ItemsImpresos = 0
                AdocRete.DefaultPageSettings.Landscape = False
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler AdocRete.PrintPage, AddressOf PrtCintillo
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf PrtCintillo
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If
            ElseIf i = 4 Then 'ticket 80 islr
                ItemsImpresos = 0
                AdocRete.DefaultPageSettings.Landscape = False
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler AdocRete.PrintPage, AddressOf PrtCintilloISLR
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf PrtCintilloISLR
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If

            ElseIf i = 5 Then 'Reporte Municipal
                ItemsImpresos = 0
                ' The municipal voucher reads no grid rows. With the cursor and maximoTotal both
                ' 0, PrtRetenMcpal's last-page test 0 >= 0 holds, and the job is a single page.
                maximoTotal = 0
                AdocRete.DefaultPageSettings.Landscape = True
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler AdocRete.PrintPage, AddressOf PrtRetenMcpal
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf PrtRetenMcpal
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If
            ElseIf i = 6 Then 'reporte municipal Ticket 80
                ' The municipal ticket draws everything from T_titulo and always finishes in one
                ' page.
                AdocRete.DefaultPageSettings.Landscape = False
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler AdocRete.PrintPage, AddressOf PrtCintilloMcpal
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf PrtCintilloMcpal
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Modulo Nuevo"
    ''' <summary>
    ''' Totals for the IVA and ISLR layouts, set only by ImprimirRetenciones. Index 5 is printed as
    ''' the retained total and index 0 minus index 5 as the paid total. Indexes 1 to 4 fill the
    ''' totals row of the IVA voucher, and the ISLR voucher reads 1 and 5.
    ''' </summary>
    Dim LocalTotales() As Double
    ''' <summary>
    ''' Prints or previews a period listing of retentions: i 0 gives the IVA listing, 1 the ISLR
    ''' listing, and any other value does nothing. T_titulo becomes the centred blue subtitle, and
    ''' T_mensaje carries the values of the closing totals box. iNorma True prints through the
    ''' printer dialog; False opens a preview.
    ''' </summary>
    Public Sub ImprimirPeriodos(ByVal i As Int16, ByVal iNorma As Boolean, ByVal Ob As Object, ByVal T_titulo As String, ByVal T_mensaje As String)
        Dim mytur = New System.Drawing.Printing.PageSettings
        Dim myPreviewDialog = New PrintPreviewDialog
        Dim objDialogoMr = New PrintDialog
        Dim AdocRete = New PrintDocument
        Objjt = Ob
        ptitulo.Length = 0
        ptitulo.Append(T_titulo)
        pmensaje.Length = 0
        pmensaje.Append(T_mensaje)
        Try
            AdocRete.DefaultPageSettings = mytur
            objDialogoMr.UseEXDialog = True
            objDialogoMr.Document = AdocRete
            ' Both listings start at page 1 and row 0 and print through the grid's last row.
            If i = 0 Then
                PAGE1 = 1
                ItemsImpresos = 0
                maximoTotal = Objjt.Rows.Count - 1
                AdocRete.DefaultPageSettings.Landscape = True
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler AdocRete.PrintPage, AddressOf Reportesimple
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf Reportesimple
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If
            ElseIf i = 1 Then
                PAGE1 = 1
                ItemsImpresos = 0
                maximoTotal = Objjt.Rows.Count - 1
                AdocRete.DefaultPageSettings.Landscape = True
                If iNorma = True Then
                    Dim dr = objDialogoMr.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler AdocRete.PrintPage, AddressOf ReportesISLR
                        AdocRete.PrintController = New StandardPrintController()
                        AdocRete.Print()
                    End If
                Else
                    AddHandler AdocRete.PrintPage, AddressOf ReportesISLR
                    myPreviewDialog.Document = AdocRete
                    myPreviewDialog.ShowDialog()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#Region "REPORTE IVA"
    ''' <summary>
    ''' PrintPage handler for the IVA listing. Every page repeats the company heading, the page
    ''' number, the titles and the column headers. It then draws rows from the shared cursor until
    ''' 50 units above the bottom margin or the last row. The last page adds a red-framed totals box
    ''' filled from pmensaje; earlier pages get a continuation note and request another page.
    ''' </summary>
    Private Sub Reportesimple(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim bFont As New Font("Arial", 12, FontStyle.Bold)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        ' Both coordinates start 70 units outside the top-left corner of the margin area.
        Dim corey As Single = ev.MarginBounds.Top - 70
        Dim corex As Single = ev.MarginBounds.Left - 70
        Dim myformat = New StringFormat()
        Dim format = New StringFormat(StringFormatFlags.NoClip)
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        format.Alignment = System.Drawing.StringAlignment.Center
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far
        ' The logo is optional. Using disposes the image right after drawing, which releases the
        ' file that Image.FromFile keeps open.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Servicios\logo.png") Then
            Using logoImg As Image = Image.FromFile(RutaMain.ToString + EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(logoImg, ev.MarginBounds.Width + 70, corey, 100, 100)
            End Using
        End If
        ev.Graphics.DrawString(NombreEmpresa.ToString, bFont, Brushes.DarkBlue, corex, corey)
        corey += bFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("RIF: " + RifEmpresa.ToString, hFont, Brushes.Black, corex, corey)
        hFont = New Font("Arial", 7, FontStyle.Regular)
        ' Right-aligned against MarginBounds.Width + 60, so the date ends at a fixed position on
        ' the right.
        ev.Graphics.DrawString("Fecha " & Main.LblFecaja.Text, hFont, Brushes.Black, ev.MarginBounds.Width + 60, corey, myformat)
        corey += hFont.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString(DirEmpresa.ToString, hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight(ev.Graphics) + 2
        hFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " + TelEmpresa.ToString, hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Pagina " & PAGE1, hFont, Brushes.Black, ev.MarginBounds.Width + 60, corey, myformat)
        corey += bFont.GetHeight(ev.Graphics) + 20

        Dim rec1 As New Rectangle(corex, corey, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Relación de Retenciones de " + IVApais.ToString, bFont, Brushes.Black, rec1, format)
        corey += bFont.GetHeight(ev.Graphics) + 10
        ' When Ltrue is False and LdemoX is anything but 2, a large red notice is drawn across the
        ' body, 100 units below the title.
        If Not (Ltrue) And Not (LdemoX = 2) Then
            ev.Graphics.DrawString("Versión demostrativa Sistemas DordaBex - Selvitix ", New Font("Arial", 16, FontStyle.Bold), Brushes.Red, 50, corey + 100)
        End If
        '-----------
        Dim rec As New Rectangle(corex, corey, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString(ptitulo.ToString.ToUpper, bFont, Brushes.Blue, rec, format)
        corey += bFont.GetHeight(ev.Graphics) + 10

        ' Left-hand columns use a running X starting at 30. The numeric columns on the right are
        ' right-aligned at positions tied to MarginBounds.Width: with a width of 900 they end at
        ' 760, 820, 880, 940, 1000 and 1060.
        corex = 30
        corey += bFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 6, FontStyle.Bold)
        ev.Graphics.DrawString("N", hFont, Brushes.Black, corex, corey, myformat)

        corex += 20
        ev.Graphics.DrawString("Fecha Ret", hFont, Brushes.Black, corex, corey)
        corex += 50
        ev.Graphics.DrawString("Nro. Retención", hFont, Brushes.Black, corex, corey)

        corex += 90
        ev.Graphics.DrawString("Fecha Doc", hFont, Brushes.Black, corex, corey)

        corex += 50
        ev.Graphics.DrawString("Oper.", hFont, Brushes.Black, corex, corey)

        corex += 30
        ev.Graphics.DrawString("Tipo", hFont, Brushes.Black, corex, corey)

        corex += 30
        ev.Graphics.DrawString("Sujeto Retenido", hFont, Brushes.Black, corex, corey)

        corex += 180
        ev.Graphics.DrawString("N. Doc", hFont, Brushes.Black, corex, corey)

        corex += 80
        ev.Graphics.DrawString("N. Control", hFont, Brushes.Black, corex, corey)
        corex += 80
        ev.Graphics.DrawString("N. F. Afe", hFont, Brushes.Black, corex, corey)

        corex += 80
        ev.Graphics.DrawString("Total + Iva", hFont, Brushes.Black, ev.MarginBounds.Width - 140, corey, myformat)
        ev.Graphics.DrawString("Total Exento", hFont, Brushes.Black, ev.MarginBounds.Width - 80, corey, myformat)
        ev.Graphics.DrawString("Base Imp.", hFont, Brushes.Black, ev.MarginBounds.Width - 20, corey, myformat)
        ev.Graphics.DrawString("% Alicuota", hFont, Brushes.Black, ev.MarginBounds.Width + 40, corey, myformat)
        ev.Graphics.DrawString("Iva", hFont, Brushes.Black, ev.MarginBounds.Width + 100, corey, myformat)
        ev.Graphics.DrawString("Iva Rete.", hFont, Brushes.Black, ev.MarginBounds.Width + 160, corey, myformat)

        corey += hFont.GetHeight(ev.Graphics) + 2
        hFont = New Font("Arial", 6, FontStyle.Regular)
        ' Grid columns read per row: 18, 0, 2, 3, 4, then 5 and 20 joined, then 6, 7 and 8, and 9
        ' to 13 and 15 on the right. The grid therefore needs at least 21 columns.
        Do
            corex = 30
            ev.Graphics.DrawString(ItemsImpresos + 1, hFont, Brushes.Black, corex, corey, myformat)
            corex += 20
            ev.Graphics.DrawString(Objjt.Item(18, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 50
            ev.Graphics.DrawString(Objjt.Item(0, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 90
            ev.Graphics.DrawString(Objjt.Item(2, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 50
            ev.Graphics.DrawString(Objjt.Item(3, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 30
            ev.Graphics.DrawString(Objjt.Item(4, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 30
            ' Columns 5 and 20 are joined with a space and drawn in a box 170 units wide, so long
            ' text wraps within that width instead of running on to the right.
            Dim rowRec = New Rectangle(corex, corey, 170, hFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Objjt.Item(5, ItemsImpresos).Value & " " & Objjt.Item(20, ItemsImpresos).Value, hFont, Brushes.Black, rowRec, iformat)
            corex += 180
            ev.Graphics.DrawString(Objjt.Item(6, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 80
            ev.Graphics.DrawString(Objjt.Item(7, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 80
            ev.Graphics.DrawString(Objjt.Item(8, ItemsImpresos).Value, hFont, Brushes.Black, corex, corey)
            corex += 80
            ev.Graphics.DrawString(Objjt.Item(9, ItemsImpresos).Value, hFont, Brushes.Black, ev.MarginBounds.Width - 140, corey, myformat)
            ev.Graphics.DrawString(Objjt.Item(10, ItemsImpresos).Value, hFont, Brushes.Black, ev.MarginBounds.Width - 80, corey, myformat)
            ev.Graphics.DrawString(Objjt.Item(11, ItemsImpresos).Value, hFont, Brushes.Black, ev.MarginBounds.Width - 20, corey, myformat)
            ev.Graphics.DrawString(Objjt.Item(12, ItemsImpresos).Value, hFont, Brushes.Black, ev.MarginBounds.Width + 40, corey, myformat)
            ev.Graphics.DrawString(Objjt.Item(13, ItemsImpresos).Value, hFont, Brushes.Black, ev.MarginBounds.Width + 100, corey, myformat)
            ev.Graphics.DrawString(Objjt.Item(15, ItemsImpresos).Value, hFont, Brushes.Black, ev.MarginBounds.Width + 160, corey, myformat)


            ItemsImpresos += 1
            corey += hFont.GetHeight(ev.Graphics) + 1
            ' Like the grid report, the cursor moves before this check, so a page break never
            ' repeats a row.
            If corey >= ev.MarginBounds.Bottom - 50 Then Exit Do
            If ItemsImpresos > maximoTotal Then Exit Do
        Loop
        ' Reached once the last row is drawn: a rule, the totals box, then two footer lines placed
        ' below the bottom margin.
        If ItemsImpresos > maximoTotal Then

            ev.Graphics.DrawLine(Pens.Gray, 20, corey, ev.MarginBounds.Width + 160, corey)

            corey += 15
            ev.Graphics.DrawRectangle(Pens.Red, ev.MarginBounds.Left - 70, corey, ev.MarginBounds.Width + 160, 40)
            corey += 5
            hFont = New Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString("Comprobantes Correctos", hFont, Brushes.Black, ev.MarginBounds.Width - 630, corey, myformat)
            ev.Graphics.DrawString("Comprobantes Anulados", hFont, Brushes.Black, ev.MarginBounds.Width - 430, corey, myformat)
            ev.Graphics.DrawString("Total Documentos " + Mone.ToString, hFont, Brushes.Black, ev.MarginBounds.Width - 230, corey, myformat)
            ev.Graphics.DrawString("Total Retenido " + Mone.ToString, hFont, Brushes.Black, ev.MarginBounds.Width - 30, corey, myformat)
            ev.Graphics.DrawString("Total Pagado " + Mone.ToString, hFont, Brushes.Black, ev.MarginBounds.Width + 150, corey, myformat)
            corey += 15
            Dim tx1(4) As String
            ' pmensaje must hold five "|"-separated values, drawn in order under the five labels
            ' above. With fewer pieces the missing index throws.
            tx1 = Split(pmensaje.ToString, "|")
            hFont = New Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(tx1(0), hFont, Brushes.Black, ev.MarginBounds.Width - 630, corey, myformat)
            ev.Graphics.DrawString(tx1(1), hFont, Brushes.Black, ev.MarginBounds.Width - 430, corey, myformat)
            ev.Graphics.DrawString(tx1(2), hFont, Brushes.Black, ev.MarginBounds.Width - 230, corey, myformat)
            ev.Graphics.DrawString(tx1(3), hFont, Brushes.Black, ev.MarginBounds.Width - 30, corey, myformat)
            ev.Graphics.DrawString(tx1(4), hFont, Brushes.Black, ev.MarginBounds.Width + 150, corey, myformat)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", hFont, Brushes.Black, 20, ev.MarginBounds.Bottom + 40)

            ItemsImpresos = 0
            corey = 20

            ev.HasMorePages = False
        Else
            ' Earlier pages: the counter advances so the next call prints the following page
            ' number in its heading.
            PAGE1 += 1

            corey += 20

            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, corey)

            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", hFont, Brushes.Black, 20, ev.MarginBounds.Bottom + 40)

            corey = 20

            ev.HasMorePages = True
        End If
    End Sub
#End Region

#Region "Reportes ISLR"
    ''' <summary>
    ''' PrintPage handler for the ISLR listing. It paginates like the IVA listing but has its own
    ''' columns. Its totals box takes its values from pmensaje split on tabs.
    ''' </summary>
    Private Sub ReportesISLR(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim bFont As New Font("Arial", 12, FontStyle.Bold)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corey As Single = ev.MarginBounds.Top - 70
        Dim corex As Single = ev.MarginBounds.Left - 70
        Dim myformat = New StringFormat()
        Dim format = New StringFormat(StringFormatFlags.NoClip)
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        format.Alignment = System.Drawing.StringAlignment.Center
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far
        If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Servicios\logo.png") Then
            Using logoImg As Image = Image.FromFile(RutaMain.ToString + EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(logoImg, ev.MarginBounds.Width + 70, corey, 100, 100)
            End Using
        End If
        ev.Graphics.DrawString(NombreEmpresa.ToString, bFont, Brushes.DarkBlue, corex, corey)
        corey += bFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("RIF: " + RifEmpresa.ToString, hFont, Brushes.Black, corex, corey)
        hFont = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha " & Main.LblFecaja.Text, hFont, Brushes.Black, ev.MarginBounds.Width + 60, corey, myformat)
        corey += hFont.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString(DirEmpresa.ToString, hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight(ev.Graphics) + 2
        hFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " + TelEmpresa.ToString, hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Pagina " & PAGE1, hFont, Brushes.Black, ev.MarginBounds.Width + 60, corey, myformat)
        corey += bFont.GetHeight(ev.Graphics) + 20

        Dim rec1 As New Rectangle(corex, corey, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Relación de Retenciones de I.S.L.R.", bFont, Brushes.Black, rec1, format)
        corey += bFont.GetHeight(ev.Graphics) + 5
        If Not (Ltrue) And Not (LdemoX = 2) Then
            ev.Graphics.DrawString("Versión demostrativa Sistemas DordaBex - Selvitix ", New Font("Arial", 16, FontStyle.Bold), Brushes.Red, 50, corey + 100)
        End If
        '-----------
        Dim rec As New Rectangle(corex, corey, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString(ptitulo.ToString.ToUpper, bFont, Brushes.Blue, rec, format)
        corey += bFont.GetHeight(ev.Graphics) + 10

        ' Headers start at X 30 with the row number right-aligned there. The three amount columns
        ' end at MarginBounds.Width + 40, + 100 and + 160.
        corex = 30
        corey += 10
        hFont = New Font("Arial", 6, FontStyle.Bold)
        ev.Graphics.DrawString("N", hFont, Brushes.Black, corex, corey, myformat)
        corex += 10
        ev.Graphics.DrawString("Periodo", hFont, Brushes.Black, corex, corey)
        corex += 50
        ev.Graphics.DrawString("Rif", hFont, Brushes.Black, corex, corey)
        corex += 60
        ev.Graphics.DrawString("Sujeto", hFont, Brushes.Black, corex, corey)
        corex += 200
        ev.Graphics.DrawString("Fecha", hFont, Brushes.Black, corex, corey)
        corex += 60
        ev.Graphics.DrawString("N. Doc", hFont, Brushes.Black, corex, corey)
        corex += 80
        ev.Graphics.DrawString("N. Control", hFont, Brushes.Black, corex, corey)
        corex += 80
        ev.Graphics.DrawString("Código", hFont, Brushes.Black, corex, corey)
        corex += 60
        ev.Graphics.DrawString("Concepto", hFont, Brushes.Black, corex, corey)
        corex += 150
        ev.Graphics.DrawString("Monto Operación", hFont, Brushes.Black, ev.MarginBounds.Width + 40, corey, myformat)
        ev.Graphics.DrawString("% Reten", hFont, Brushes.Black, ev.MarginBounds.Width + 100, corey, myformat)
        ev.Graphics.DrawString("Total Retenido", hFont, Brushes.Black, ev.MarginBounds.Width + 160, corey, myformat)
        corey += hFont.GetHeight(ev.Graphics) + 2

        ' Each row reads grid columns 0 to 10. The text in column 7 is cut to 40 characters.
        Do
            corex = 30
            ev.Graphics.DrawString(ItemsImpresos + 1, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, corex, corey, myformat)
            corex += 10
            ev.Graphics.DrawString(Objjt.Item(0, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey)
            corex += 50
            ev.Graphics.DrawString(Objjt.Item(1, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey)
            corex += 60
            ' Column 2 is drawn in a 190-wide box using hFont, which still holds the 6-point bold
            ' header font.
            Dim rowRec = New Rectangle(corex, corey, 190, hFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(Objjt.Item(2, ItemsImpresos).Value, hFont, Brushes.Black, rowRec, iformat)
            corex += 200
            ev.Graphics.DrawString(Objjt.Item(3, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey)
            corex += 60
            ev.Graphics.DrawString(Objjt.Item(4, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey)
            corex += 80
            ev.Graphics.DrawString(Objjt.Item(5, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey)
            corex += 80
            ev.Graphics.DrawString(Objjt.Item(6, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey)
            corex += 60
            ev.Graphics.DrawString(Left(Objjt.Item(7, ItemsImpresos).Value, 40), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, corey)
            corex += 150
            ev.Graphics.DrawString(Objjt.Item(8, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, ev.MarginBounds.Width + 40, corey, myformat)
            ev.Graphics.DrawString(Objjt.Item(9, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, ev.MarginBounds.Width + 100, corey, myformat)
            ev.Graphics.DrawString(Objjt.Item(10, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, ev.MarginBounds.Width + 160, corey, myformat)

            ItemsImpresos += 1
            ' Row height comes from hFont, the 6-point bold header font, not the regular font used
            ' for most cells.
            corey += hFont.GetHeight(ev.Graphics) + 1
            If corey >= ev.MarginBounds.Bottom - 50 Then Exit Do
            If ItemsImpresos > maximoTotal Then Exit Do
        Loop
        If ItemsImpresos > maximoTotal Then

            ev.Graphics.DrawLine(Pens.Gray, 20, corey, ev.MarginBounds.Width + 160, corey)

            corey += 15

            ' Three lines draw the top and both sides of the totals box, from MarginBounds.Width -
            ' 600 to + 160. Its bottom rule is drawn after the values.
            ev.Graphics.DrawLine(Pens.Gray, ev.MarginBounds.Width - 600, corey, ev.MarginBounds.Width + 160, corey)
            ev.Graphics.DrawLine(Pens.Gray, ev.MarginBounds.Width - 600, corey, ev.MarginBounds.Width - 600, corey + 40)
            ev.Graphics.DrawLine(Pens.Gray, ev.MarginBounds.Width + 160, corey, ev.MarginBounds.Width + 160, corey + 40)

            corey += 5
            ev.Graphics.DrawString("Totales ", New Font("Arial", 12, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width - 650, corey, myformat)

            ev.Graphics.DrawString("Comprobantes (Sal. y Otras)", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width - 430, corey, myformat)
            ev.Graphics.DrawString("Total Reten. (Sal. y Otras) " + Mone.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width - 230, corey, myformat)


            ev.Graphics.DrawString("Comprobantes (Div. y Accio)", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width - 30, corey, myformat)
            ev.Graphics.DrawString("Total Reten. (Div. y Accio) " + Mone.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 150, corey, myformat)


            corey += 15
            Dim tx1(4) As String
            ' pmensaje is split on tabs here and must hold four values, printed under the four
            ' count and total labels.
            tx1 = Split(pmensaje.ToString, vbTab)
            ev.Graphics.DrawString(tx1(0), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width - 430, corey, myformat)
            ev.Graphics.DrawString(tx1(1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width - 230, corey, myformat)
            ev.Graphics.DrawString(tx1(2), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width - 30, corey, myformat)
            ev.Graphics.DrawString(tx1(3), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 150, corey, myformat)

            corey += 20

            ev.Graphics.DrawLine(Pens.Gray, ev.MarginBounds.Width - 600, corey, ev.MarginBounds.Width + 160, corey)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 40)
            ItemsImpresos = 0
            corey = 20

            ev.HasMorePages = False
        Else
            PAGE1 += 1

            corey += 20

            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, corey)

            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 40)
            corey = 20

            ev.HasMorePages = True
        End If
    End Sub

#End Region
    ''' <summary>
    ''' PrintPage handler for the full-page IVA voucher. It draws the shared retention heading, then
    ''' a block of voucher, agent and subject fields taken from ptitulo split on tabs. Next comes a
    ''' boxed table of grid lines, paginated by the shared cursor. On the last page it adds a totals
    ''' row from LocalTotales, the paid and retained summary, signature lines and the legal footer.
    ''' </summary>
    Private Sub PrtRetenciónII(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim myformat = New StringFormat()
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corex As Int32
        Dim corey As Int32
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far
        corey = 60
        corex = ev.MarginBounds.Left - 70
        ' TituloRetenciones draws the title and legal paragraph and returns the Y just below its
        ' rule.
        corey = TituloRetenciones(ev, corey, corex, Tit_ret_IVA, Law_ret_IVA)

        ' Split on tabs. This handler reads positions 0, 1, 2, 13, 18, 19, 20 and 21, so the
        ' string needs at least 22 fields.
        Dim tvector() As String = Split(ptitulo.ToString, vbTab)
        Dim lenghx As Integer = ev.MarginBounds.Width + 160
        Dim resultante As Integer = 250
        Dim ncontrol As Boolean = False
        ' A control number longer than three characters adds a "Numero de Control Digital" column
        ' and tightens spacing from 250 to 200. Headings then start at +80, +280, +480 and +680
        ' from the left X, instead of +80, +330 and +580.
        If tvector(21) <> "" Then
            If tvector(21).Length > 3 Then
                ncontrol = True
                resultante = 200
            End If
        End If
        corex = corex + 80
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Numero de Comprobante", hFont, Brushes.Black, corex, corey)
        hFont = New Font("Arial", 8, FontStyle.Bold)
        If ncontrol Then
            corex = corex + resultante
            ev.Graphics.DrawString("Numero de Control Digital", hFont, Brushes.Black, corex, corey)
            hFont = New Font("Arial", 8, FontStyle.Bold)
        End If

        corex = corex + resultante
        ev.Graphics.DrawString("Fecha de Emisión", hFont, Brushes.Black, corex, corey)
        hFont = New Font("Arial", 6, FontStyle.Bold)
        corex = corex + resultante
        ev.Graphics.DrawString("Fecha de Entrega (Si es Diferente a la de emisión)", hFont, Brushes.Black, corex, corey)

        corey += 15 + 0
        corex = ev.MarginBounds.Left - 70
        corex = corex + 80
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ' Dashes are removed from the voucher number, so "12-34" prints as "1234".
        ev.Graphics.DrawString(Replace(tvector(0), "-", ""), hFont, Brushes.Blue, corex, corey)
        hFont = New Font("Arial", 8, FontStyle.Regular)
        If ncontrol Then
            corex = corex + resultante
            ev.Graphics.DrawString(tvector(21), hFont, Brushes.Blue, corex, corey)
            hFont = New Font("Arial", 8, FontStyle.Bold)
        End If
        corex = corex + resultante
        ev.Graphics.DrawString(tvector(18), hFont, Brushes.Blue, corex, corey)
        hFont = New Font("Arial", 8, FontStyle.Regular)
        corex = corex + resultante
        ev.Graphics.DrawString("______/______/__________", hFont, Brushes.Blue, corex, corey)
        '-------------------------------------------------
        corex = ev.MarginBounds.Left - 70
        corey += 20 + hFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre o Razón Social del Agente de Retención ", hFont, Brushes.Black, corex, corey)
        ev.Graphics.DrawString("Rif del Agente de Retención ", hFont, Brushes.Black, 700, corey)
        ev.Graphics.DrawString("Periodo Fiscal", hFont, Brushes.Black, 900, corey)
        corey += 6 + hFont.GetHeight(ev.Graphics)

        hFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(NombreEmpresa.ToString, hFont, Brushes.Black, corex, corey)
        ev.Graphics.DrawString(RifEmpresa.ToString, hFont, Brushes.Black, 700, corey)
        ' tvector(19) is split into its first four characters as the year and everything from the
        ' sixth character on as the month; the fifth character is skipped.
        ev.Graphics.DrawString("Año: " & Left(tvector(19), 4) & "     Mes: " & Mid(tvector(19), 6), hFont, Brushes.Black, 900, corey)
        corey += 6 + hFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Dirección fiscal del Agente de Retención", hFont, Brushes.Black, corex, corey)
        corey += 2 + hFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 8, FontStyle.Regular)

        ev.Graphics.DrawString(DirEmpresa.ToString, hFont, Brushes.Black, corex, corey)

        '----------------------------------------------
        corey += 6 + hFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre o Razón Social del Sujeto Retenido ", hFont, Brushes.Black, corex, corey)
        ev.Graphics.DrawString("Rif del Sujeto Retenido ", hFont, Brushes.Black, 700, corey)
        corey += 2 + hFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 9, FontStyle.Regular)

        ev.Graphics.DrawString(tvector(2), hFont, Brushes.Black, corex, corey)
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(1), hFont, Brushes.Black, 700, corey)

        corey += 6 + hFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Dirección fiscal del Agente del Sujeto Retenido", hFont, Brushes.Black, corex, corey)
        corey += 2 + hFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(20), hFont, Brushes.Black, corex, corey)

        corey += 30 + hFont.GetHeight(ev.Graphics)
        Dim erey As Int32 = corey + 5
        Dim erey1 As Int32 = corey + 15
        Dim erey2 As Int32 = corey + 25
        corex = ev.MarginBounds.Left - 70
        Dim stx As Int32 = corex
        Dim sty As Int32 = corey
        hFont = New Font("Arial", 6, FontStyle.Bold)

        ev.Graphics.DrawString("Op", hFont, Brushes.Black, corex + 2, erey1)
        ev.Graphics.DrawString("N°", hFont, Brushes.Black, corex + 2, erey2)
        corex = corex + 30
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Fecha de", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("Documento", hFont, Brushes.Black, corex, erey2)
        corex = corex + 60
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Tipo", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("Documento", hFont, Brushes.Black, corex, erey2)
        corex = corex + 60
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Numero de", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("Documento", hFont, Brushes.Black, corex, erey2)
        ' The column widths 30, 60, 60, 120, 120, 120, 45, 90, 90, 90, 45 and 70 must stay
        ' identical in the header, the data rows and the totals row, or text and lines fall out of
        ' line.
        corex = corex + 120
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Numero de", hFont, Brushes.Black, corex, erey)
        ev.Graphics.DrawString("Control de", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("Documento", hFont, Brushes.Black, corex, erey2)
        corex = corex + 120
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Numero de", hFont, Brushes.Black, corex, erey)
        ev.Graphics.DrawString("Factura", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("Afectada", hFont, Brushes.Black, corex, erey2)

        corex = corex + 120
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Transac", hFont, Brushes.Black, corex, erey2)

        corex = corex + 45
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Total compra", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("mas IVA", hFont, Brushes.Black, corex, erey2)

        corex = corex + 90
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Total compra", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("Exenta", hFont, Brushes.Black, corex, erey2)
        corex = corex + 90
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Base", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("Imponible", hFont, Brushes.Black, corex, erey2)
        corex = corex + 90
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Alicuota", hFont, Brushes.Black, corex, erey1)
        ev.Graphics.DrawString("%", hFont, Brushes.Black, corex, erey2)

        corex = corex + 45
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("Impuesto IVA", hFont, Brushes.Black, corex, erey2)

        corex = corex + 70
        ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, corey + 40)
        ev.Graphics.DrawString("IVA Retenido", hFont, Brushes.Black, corex, erey1)
        ' tvector(13) is printed with a percent sign under the "IVA Retenido" heading.
        ev.Graphics.DrawString(tvector(13) & " %", hFont, Brushes.Blue, corex, erey2)

        ' Frame for the header row, MarginBounds.Width + 120 wide. The same width, kept in redond,
        ' frames the data rows and the summary box.
        ev.Graphics.DrawRectangle(Pens.Gray, stx, sty, ev.MarginBounds.Width + 120, 40)
        hFont = New Font("Arial", 6, FontStyle.Regular)
        Dim redond As Int32 = ev.MarginBounds.Width + 120
        corey = corey + 45
        corex = ev.MarginBounds.Left - 70
        stx = corex
        sty = corey
        Dim ContadorY As Integer = 0
        ' Rows are 20 units tall. ContadorY adds up their heights, so the frame drawn after the
        ' loop encloses exactly this page's rows: 12 rows give a 240-unit frame.
        Do
            corex = ev.MarginBounds.Left - 70
            Dim OperacionX As String = Objjt.Item(6, ItemsImpresos).Value
            ' Document type comes from the first two characters of grid column 4: 2 prints
            ' "N.Débito", 3 prints "N.Crédito", and anything else, including non-numeric text,
            ' prints "Factura".
            Dim ty As Int32 = Val(Left(Objjt.Item(4, ItemsImpresos).Value, 2))
            Dim tyoper As String = "Factura"
            If ty = 2 Then
                tyoper = "N.Débito"
            ElseIf ty = 3 Then
                tyoper = "N.Crédito"
            End If
            ' Data rows use one text baseline 5 units below the row top, and their column lines
            ' run down to 20 units below it.
            erey1 = corey + 5
            erey2 = corey + 20

            ev.Graphics.DrawString(ItemsImpresos + 1, hFont, Brushes.Black, corex + 2, erey1)
            corex = corex + 30
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(Objjt.Item(2, ItemsImpresos).Value, hFont, Brushes.Black, corex, erey1)
            corex = corex + 60
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(tyoper, hFont, Brushes.Black, corex, erey1)
            corex = corex + 60
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(OperacionX, hFont, Brushes.Black, corex, erey1)
            corex = corex + 120
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)

            ' Long values are cut to fit the fixed widths: 20 characters for column 7, 15 for
            ' columns 8 and 3.
            ev.Graphics.DrawString(Left(Objjt.Item(7, ItemsImpresos).Value, 20), hFont, Brushes.Black, corex, erey1)
            corex = corex + 120
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(Left(Objjt.Item(8, ItemsImpresos).Value, 15), hFont, Brushes.Black, corex, erey1)

            corex = corex + 120
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(Left(Objjt.Item(3, ItemsImpresos).Value, 15), hFont, Brushes.Black, corex, erey1)

            corex = corex + 45
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ' Amounts go through My_Formati with DecTot and are drawn left-aligned at each
            ' column's start.
            ev.Graphics.DrawString(My_Formati(Objjt.Item(9, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Black, corex, erey1)
            corex = corex + 90
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(Objjt.Item(10, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Black, corex, erey1)
            corex = corex + 90
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(Objjt.Item(11, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Black, corex, erey1)
            corex = corex + 90
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(Objjt.Item(12, ItemsImpresos).Value, DecTot, 1) & " %", hFont, Brushes.Black, corex, erey1)

            corex = corex + 45
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(Objjt.Item(13, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Black, corex, erey1)

            corex = corex + 70
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(Objjt.Item(15, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Blue, corex, erey1)


            ItemsImpresos += 1
            corey += 20
            ContadorY += 20
            ' The page ends 50 units above the bottom margin or after the last row, whichever
            ' comes first.
            If corey >= ev.MarginBounds.Bottom - 50 Then Exit Do
            If ItemsImpresos > maximoTotal Then Exit Do
        Loop
        ev.Graphics.DrawRectangle(Pens.Gray, stx, sty, redond, ContadorY)


        corey += 5
        corex = ev.MarginBounds.Left - 70

        stx = corex
        sty = corey
        ' Last page only: totals row, summary box, signature lines and footer.
        If ItemsImpresos > maximoTotal Then
            hFont = New Font("Arial", 7, FontStyle.Bold)
            erey1 = corey + 5
            erey2 = corey + 20
            Dim TotTotal As Double = LocalTotales(5)
            ' The figure labelled "Total Pagado" is LocalTotales(0) minus the retained total
            ' LocalTotales(5): 1160 less 87 prints 1073.
            Dim ElProcesos As Double = LocalTotales(0) - LocalTotales(5)
            ' These seven steps repeat the first seven column widths, 555 units in all, so the
            ' totals start under the "Total compra mas IVA" column. tex_er keeps that X for the
            ' totals frame.
            corex += 30
            corex += 60
            corex += 60
            corex += 120
            corex += 120
            corex += 120
            corex += 45
            Dim tex_er = corex
            ev.Graphics.DrawString(My_Formati(LocalTotales(0), DecTot, 1), hFont, Brushes.Black, corex, erey1)

            corex = corex + 90
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ' The exempt column shows LocalTotales(2) plus LocalTotales(3), and the next column
            ' shows LocalTotales(1). The rate column shows only a dash.
            ev.Graphics.DrawString(My_Formati((LocalTotales(2) + LocalTotales(3)), DecTot, 1), hFont, Brushes.Black, corex, erey1)
            corex = corex + 90
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(LocalTotales(1), DecTot, 1), hFont, Brushes.Black, corex, erey1)
            corex = corex + 90
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString("-", hFont, Brushes.Black, corex, erey1)
            corex = corex + 45
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(LocalTotales(4), DecTot, 1), hFont, Brushes.Black, corex, erey1)

            corex = corex + 70
            ev.Graphics.DrawLine(Pens.Gray, corex - 4, corey, corex - 4, erey2)
            ev.Graphics.DrawString(My_Formati(LocalTotales(5), DecTot, 1), hFont, Brushes.Blue, corex, erey1)
            corex = ev.MarginBounds.Left - 70
            ' The frame runs from just left of the totals to the table's right edge, redond -
            ' tex_er + 35 units wide.
            ev.Graphics.DrawRectangle(Pens.Gray, tex_er - 4, sty, redond - tex_er + 35, 20)


            corey += 30

            ' Half the table width splits the summary box: the paid total ends 20 units left of
            ' the divider and the retained total starts 20 units right of it. The division gives a
            ' Double, which is rounded on assignment to Integer.
            Dim calculo As Integer = redond / 2
            ev.Graphics.DrawRectangle(Pens.Gray, corex, corey - 5, redond, 30)
            hFont = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawString("Total Pagado " + Mone.ToString & " " & My_Formati(ElProcesos, DecTot, 1), hFont, Brushes.Black, calculo - 20, corey, myformat)
            ev.Graphics.DrawLine(Pens.Gray, calculo, corey - 5, calculo, corey + 25)
            ev.Graphics.DrawString("Total Retenido " + Mone.ToString & " " & My_Formati(TotTotal, DecTot, 1), hFont, Brushes.Black, calculo + 20, corey)

            corey += 60
            ev.Graphics.DrawLine(Pens.Gray, 200, corey, 400, corey)
            ev.Graphics.DrawLine(Pens.Gray, 700, corey, 900, corey)
            corey += 15
            ev.Graphics.DrawString("El Agente de Retención", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 200, corey)
            ev.Graphics.DrawString("El Sujeto Retenido", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 700, corey)
            hFont = New Font("Arial", 6, FontStyle.Bold)
            ' The legal provision text sits between two rules 10 and 25 units below the bottom
            ' margin, above the credit and licence lines. The same band is drawn on every page.
            ev.Graphics.DrawLine(Pens.Gray, corex, ev.MarginBounds.Bottom + 10, lenghx, ev.MarginBounds.Bottom + 10)
            ev.Graphics.DrawString(Law_ret_prov, hFont, Brushes.Black, corex, ev.MarginBounds.Bottom + 13)
            ev.Graphics.DrawLine(Pens.Gray, corex, ev.MarginBounds.Bottom + 25, lenghx, ev.MarginBounds.Bottom + 25)
            hFont = New Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", hFont, Brushes.Black, corex, ev.MarginBounds.Bottom + 30)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", hFont, Brushes.Black, corex, ev.MarginBounds.Bottom + 45)

            ItemsImpresos = 0
            ev.HasMorePages = False
        Else

            ' Other pages: a continuation note plus the same footer band, and PAGE1 advances
            ' before another page is requested.
            corey += hFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", hFont, Brushes.Black, corex, corey)
            hFont = New Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawLine(Pens.Gray, corex, ev.MarginBounds.Bottom + 10, lenghx, ev.MarginBounds.Bottom + 10)
            ev.Graphics.DrawString(Law_ret_prov, hFont, Brushes.Black, corex, ev.MarginBounds.Bottom + 13)
            ev.Graphics.DrawLine(Pens.Gray, corex, ev.MarginBounds.Bottom + 25, lenghx, ev.MarginBounds.Bottom + 25)
            hFont = New Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", hFont, Brushes.Black, corex, ev.MarginBounds.Bottom + 30)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", hFont, Brushes.Black, corex, ev.MarginBounds.Bottom + 45)


            PAGE1 += 1


            ev.HasMorePages = True
        End If
    End Sub
    ''' <summary>
    ''' PrintPage handler for the full-page ISLR voucher. It shares the heading and field block of
    ''' the IVA voucher, reading ptitulo split on tabs at positions 0, 1, 2, 16, 17, 18 and 19. It
    ''' then draws a table with fixed absolute column lines. On the last page it adds totals from
    ''' LocalTotales(1) and LocalTotales(5) and signature lines.
    ''' </summary>
    Private Sub PrtRetenciónISLRII(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim myformat = New StringFormat()
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corex As Int32
        Dim corey As Int32
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far
        corey = 60
        corex = ev.MarginBounds.Left - 70
        corey = TituloRetenciones(ev, corey, corex, Tit_ret_ISLR, "")

        Dim tvector() As String = Split(ptitulo.ToString, vbTab)
        Dim resultante As Integer = 250
        Dim ncontrol As Boolean = False
        ' Same control-number rule as the IVA voucher, but here the control number is at position
        ' 19.
        If tvector(19) <> "" Then
            If tvector(19).Length > 3 Then
                ncontrol = True
                resultante = 200
            End If
        End If
        corex = corex + 80
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Numero de Comprobante", hFont, Brushes.Black, corex, corey)
        hFont = New Font("Arial", 8, FontStyle.Bold)
        If ncontrol Then
            corex = corex + resultante
            ev.Graphics.DrawString("Numero de Control Digital", hFont, Brushes.Black, corex, corey)
            hFont = New Font("Arial", 8, FontStyle.Bold)
        End If

        corex = corex + resultante
        ev.Graphics.DrawString("Fecha de Emisión", hFont, Brushes.Black, corex, corey)
        hFont = New Font("Arial", 6, FontStyle.Bold)
        corex = corex + resultante
        ev.Graphics.DrawString("Fecha de Entrega (Si es Diferente a la de emisión)", hFont, Brushes.Black, corex, corey)

        corey += 15 + 0
        corex = ev.MarginBounds.Left - 70
        corex = corex + 80
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(Replace(tvector(0), "-", ""), hFont, Brushes.Blue, corex, corey)
        hFont = New Font("Arial", 8, FontStyle.Regular)
        If ncontrol Then
            corex = corex + resultante
            ev.Graphics.DrawString(tvector(19), hFont, Brushes.Blue, corex, corey)
            hFont = New Font("Arial", 8, FontStyle.Bold)
        End If
        corex = corex + resultante
        ev.Graphics.DrawString(tvector(16), hFont, Brushes.Blue, corex, corey)
        hFont = New Font("Arial", 8, FontStyle.Regular)
        corex = corex + resultante
        ev.Graphics.DrawString("______/______/__________", hFont, Brushes.Blue, corex, corey)
        '-------------------------------------------------
        corex = ev.MarginBounds.Left - 70
        ' From here the layout uses absolute X positions 20, 700 and 900 rather than the
        ' margin-based X.
        corey += 40
        ev.Graphics.DrawString("Nombre o Razón Social del Agente de Retención ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 20, corey)
        ev.Graphics.DrawString("Rif del Agente de Retención ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 700, corey)
        ev.Graphics.DrawString("Periodo Fiscal", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 900, corey)
        corey += 20
        ev.Graphics.DrawString(NombreEmpresa.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Blue, 20, corey)
        ev.Graphics.DrawString(RifEmpresa.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Blue, 700, corey)
        ev.Graphics.DrawString("Año: " & Left(tvector(17), 4) & "     Mes: " & Mid(tvector(17), 6), New Font("Arial", 8, FontStyle.Regular), Brushes.Blue, 900, corey)
        corey += 30
        ev.Graphics.DrawString("Dirección fiscal del Agente de Retención", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 20, corey)
        corey += 20
        ev.Graphics.DrawString(DirEmpresa.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Blue, 20, corey)

        '----------------------------------------------
        corey += 40
        ev.Graphics.DrawString("Nombre o Razón Social del Sujeto Retenido ", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 20, corey)
        ev.Graphics.DrawString("Rif del Sujeto Retenido ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 700, corey)

        corey += 20
        ev.Graphics.DrawString(tvector(2), New Font("Arial", 8, FontStyle.Regular), Brushes.Blue, 20, corey)
        ev.Graphics.DrawString(tvector(1), New Font("Arial", 8, FontStyle.Regular), Brushes.Blue, 700, corey)

        ' These two steps use hFont's height, which at this point is still the 8-point regular
        ' font set for the voucher data line.
        corey += 6 + hFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Dirección fiscal del Agente del Sujeto Retenido", New Font("Arial", 9, FontStyle.Bold), Brushes.Black, 20, corey)
        corey += 2 + hFont.GetHeight(ev.Graphics)
        hFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(18), hFont, Brushes.Blue, 20, corey)

        ' Column boundaries are fixed at X 20, 46, 106, 206, 306, 696, 796, 896 and 1040, and each
        ' row repeats them. Header cells are 30 units tall; data cells are 15.
        corey += 40
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, 1040, corey)
        Dim dreys As Integer = 30
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, 20, corey + dreys)
        ev.Graphics.DrawLine(Pens.Gray, 46, corey, 46, corey + dreys)

        ev.Graphics.DrawLine(Pens.Gray, 106, corey, 106, corey + dreys)
        ev.Graphics.DrawLine(Pens.Gray, 206, corey, 206, corey + dreys)

        ev.Graphics.DrawLine(Pens.Gray, 306, corey, 306, corey + dreys)
        ev.Graphics.DrawLine(Pens.Gray, 696, corey, 696, corey + dreys)
        ev.Graphics.DrawLine(Pens.Gray, 796, corey, 796, corey + dreys)
        ev.Graphics.DrawLine(Pens.Gray, 896, corey, 896, corey + dreys)
        ev.Graphics.DrawLine(Pens.Gray, 1040, corey, 1040, corey + dreys)
        hFont = New Font("Arial", 6, FontStyle.Bold)
        corey = corey + 5
        ev.Graphics.DrawString("Oper.", hFont, Brushes.Black, 25, corey)
        ev.Graphics.DrawString("Fecha de", hFont, Brushes.Black, 50, corey)
        ev.Graphics.DrawString("Numero de", hFont, Brushes.Black, 110, corey)
        ev.Graphics.DrawString("Numero de", hFont, Brushes.Black, 210, corey)
        ev.Graphics.DrawString("Detalle del", hFont, Brushes.Black, 310, corey)
        ev.Graphics.DrawString("Monto Sujeto", hFont, Brushes.Black, 700, corey)
        ev.Graphics.DrawString("Total %", hFont, Brushes.Black, 800, corey)
        ev.Graphics.DrawString("Total Monto", hFont, Brushes.Black, 900, corey)

        corey = corey + 10
        ev.Graphics.DrawString("Nª", hFont, Brushes.Black, 25, corey)
        ev.Graphics.DrawString("Documento", hFont, Brushes.Black, 50, corey)
        ev.Graphics.DrawString("Factura", hFont, Brushes.Black, 110, corey)
        ev.Graphics.DrawString("Control", hFont, Brushes.Black, 210, corey)
        ev.Graphics.DrawString("Concepto de Retención", hFont, Brushes.Black, 310, corey)
        ev.Graphics.DrawString("a Retención", hFont, Brushes.Black, 700, corey)
        ev.Graphics.DrawString("a Retener", hFont, Brushes.Black, 800, corey)
        ev.Graphics.DrawString("Retenido", hFont, Brushes.Black, 900, corey)

        corey += 15
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, 1040, corey)
        corey += 5
        hFont = New Font("Arial", 6, FontStyle.Regular)

        Do
            Dim dreys1 As Integer = 15
            ev.Graphics.DrawLine(Pens.Gray, 20, corey, 20, corey + dreys1)
            ev.Graphics.DrawLine(Pens.Gray, 46, corey, 46, corey + dreys1)

            ev.Graphics.DrawLine(Pens.Gray, 106, corey, 106, corey + dreys1)
            ev.Graphics.DrawLine(Pens.Gray, 206, corey, 206, corey + dreys1)

            ev.Graphics.DrawLine(Pens.Gray, 306, corey, 306, corey + dreys1)
            ev.Graphics.DrawLine(Pens.Gray, 696, corey, 696, corey + dreys1)
            ev.Graphics.DrawLine(Pens.Gray, 796, corey, 796, corey + dreys1)
            ev.Graphics.DrawLine(Pens.Gray, 896, corey, 896, corey + dreys1)
            ev.Graphics.DrawLine(Pens.Gray, 1040, corey, 1040, corey + dreys1)

            ev.Graphics.DrawString(ItemsImpresos + 1, hFont, Brushes.Black, 25, corey)
            ev.Graphics.DrawString(Objjt.Item(3, ItemsImpresos).Value, hFont, Brushes.Black, 50, corey)
            ev.Graphics.DrawString(Objjt.Item(4, ItemsImpresos).Value, hFont, Brushes.Black, 110, corey)
            ev.Graphics.DrawString(Objjt.Item(5, ItemsImpresos).Value, hFont, Brushes.Black, 210, corey)
            ' The concept cell joins the first three characters of column 6 with up to 65
            ' characters of column 7.
            ev.Graphics.DrawString(Left(Objjt.Item(6, ItemsImpresos).Value, 3) & "-" & Left(Objjt.Item(7, ItemsImpresos).Value, 65), hFont, Brushes.Black, 310, corey)
            ' Amounts are right-aligned at 795, 895 and 995. The first two sit just inside the
            ' column lines at 796 and 896.
            ev.Graphics.DrawString(My_Formati(Objjt.Item(8, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Black, 795, corey, myformat)
            ev.Graphics.DrawString(My_Formati(Objjt.Item(9, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Black, 895, corey, myformat)
            ev.Graphics.DrawString(My_Formati(Objjt.Item(10, ItemsImpresos).Value, DecTot, 1), hFont, Brushes.Black, 995, corey, myformat)
            ' Each row takes 20 units: 15 for the cell, then a rule, then a 5-unit gap.
            corey += 15
            ev.Graphics.DrawLine(Pens.Gray, 20, corey, 1040, corey)
            corey += 5

            ItemsImpresos += 1
            If corey >= ev.MarginBounds.Bottom - 50 Then Exit Do
            If ItemsImpresos > maximoTotal Then Exit Do
        Loop
        ' On the last page, LocalTotales(1) is drawn under the amount-subject column and
        ' LocalTotales(5) under the retained column.
        If ItemsImpresos > maximoTotal Then
            corey = corey + 25
            hFont = New Font("Arial", 7, FontStyle.Bold)
            ev.Graphics.DrawRectangle(Pens.Gray, 470, corey - 5, 1040, 20)
            ev.Graphics.DrawString("Totales", hFont, Brushes.Black, 480, corey)
            ev.Graphics.DrawString(My_Formati(LocalTotales(1), DecTot, 1), hFont, Brushes.Black, 795, corey, myformat)
            ev.Graphics.DrawString(My_Formati(LocalTotales(5), DecTot, 1), hFont, Brushes.Black, 995, corey, myformat)
            corey += 15
            ev.Graphics.DrawLine(Pens.Gray, 470, corey, 1040, corey)
            corey += 60
            ev.Graphics.DrawLine(Pens.Gray, 200, corey, 400, corey)
            ev.Graphics.DrawLine(Pens.Gray, 700, corey, 900, corey)
            corey += 15
            ev.Graphics.DrawString("El Agente de Retención", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 200, corey)
            ev.Graphics.DrawString("El Sujeto Retenido", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 700, corey)

            corey += 20
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 40)

            ItemsImpresos = 0
            corey = 20

            ev.HasMorePages = False
        Else

            corey += hFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", hFont, Brushes.Black, corex, corey)
            corey += hFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 40)

            PAGE1 += 1


            ev.HasMorePages = True
        End If
    End Sub
    ''' <summary>
    ''' PrintPage handler for the IVA ticket. It draws a compact header from ptitulo split on tabs,
    ''' then every grid row in a single For loop, then the paid and retained totals. Everything goes
    ''' on one page regardless of the row count.
    ''' </summary>
    Private Sub PrtCintillo(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corey As Single = ev.MarginBounds.Top - 70
        Dim corex As Single = ev.MarginBounds.Left - 70
        ' Unlike most handlers, iformat here is far-aligned: labels end at X 150 and their values
        ' start at 160.
        Dim iformat = New StringFormat()
        iformat.Alignment = System.Drawing.StringAlignment.Far
        Dim tvector(21) As String
        tvector = Split(ptitulo.ToString, vbTab)

        hFont = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString("COMPROBANTE DE RETENCIÓN IVA   Numero " & Replace(tvector(0), "-", "") & "  de fecha " & tvector(18), hFont, Brushes.Black, corex, corey)

        ' GetHeight without a Graphics measures at screen resolution, so line spacing here does
        ' not follow the printer's resolution.
        corey += hFont.GetHeight + 3
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Agente de Retención:", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(NombreEmpresa.ToString + ", Rif: " + RifEmpresa.ToString, hFont, Brushes.Blue, 160, corey)
        corey += hFont.GetHeight + 1
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Periodo", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Año: " & Left(tvector(19), 4) & "     Mes: " & Mid(tvector(19), 6), hFont, Brushes.Blue, 160, corey)
        hFont = New Font("Arial", 10, FontStyle.Regular)
        If Not (Ltrue) And Not (LdemoX = 2) Then
            ev.Graphics.DrawString("Versión demostrativa Sistemas DordaBex - Selvitix ", New Font("Arial", 16, FontStyle.Bold), Brushes.Red, 50, corey)
        End If
        hFont = New Font("Arial", 10, FontStyle.Regular)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawString("Sujeto Retenido:", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tvector(2) + ", Rif: " + tvector(1), hFont, Brushes.Blue, 160, corey)
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, ev.MarginBounds.Left - 70, corey)
        corey += hFont.GetHeight + 1

        hFont = New Font("Arial", 6, FontStyle.Bold)
        corex = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Fecha Doc.", hFont, Brushes.Black, corex, corey)
        corex += 70
        ev.Graphics.DrawString("Nro. Documento", hFont, Brushes.Black, corex, corey)
        corex += 90
        ev.Graphics.DrawString("Nro. Control", hFont, Brushes.Black, corex, corey)
        corex += 90
        ev.Graphics.DrawString("Tipo", hFont, Brushes.Black, corex, corey)
        corex += 120
        ev.Graphics.DrawString("Total compra + IVA", hFont, Brushes.Black, corex, corey, iformat)
        corex += 100
        ev.Graphics.DrawString("Base Imponible", hFont, Brushes.Black, corex, corey, iformat)
        corex += 70
        ev.Graphics.DrawString("Alicuota %", hFont, Brushes.Black, corex, corey, iformat)
        corex += 100
        ev.Graphics.DrawString("Impuesto IVA", hFont, Brushes.Black, corex, corey, iformat)
        corex += 100
        ev.Graphics.DrawString("IVA Retenido ", hFont, Brushes.Black, corex, corey, iformat)
        corey += hFont.GetHeight + 3
        corex = ev.MarginBounds.Left - 70
        Dim i As Integer
        ' Rows are 15 units apart and there is no page-bottom test, so every row prints on this
        ' one page.
        For i = 0 To Objjt.RowCount - 1
            corex = ev.MarginBounds.Left - 70
            ev.Graphics.DrawString(Objjt.Item(2, i).Value, hFont, Brushes.Black, corex, corey)
            corex += 70
            ev.Graphics.DrawString(Objjt.Item(6, i).Value, hFont, Brushes.Black, corex, corey)
            corex += 90
            ev.Graphics.DrawString(Objjt.Item(7, i).Value, hFont, Brushes.Black, corex, corey)
            corex += 90
            ev.Graphics.DrawString(Objjt.Item(3, i).Value, hFont, Brushes.Black, corex, corey)

            corex += 120
            ev.Graphics.DrawString(My_Formati(Objjt.Item(9, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corex += 100
            ev.Graphics.DrawString(My_Formati(Objjt.Item(11, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corex += 70
            ev.Graphics.DrawString(My_Formati(Objjt.Item(12, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corex += 100
            ev.Graphics.DrawString(My_Formati(Objjt.Item(13, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corex += 100
            ev.Graphics.DrawString(My_Formati(Objjt.Item(15, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corey += 15
        Next
        Dim TotTotal As Double = LocalTotales(5)
        ' Same totals as the IVA voucher: retained is LocalTotales(5), paid is LocalTotales(0)
        ' minus it.
        Dim ElProcesos As Double = LocalTotales(0) - LocalTotales(5)
        corex = 150
        corey += hFont.GetHeight + 1
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Total Pagado " + Mone.ToString, hFont, Brushes.Black, corex, corey, iformat)
        ev.Graphics.DrawString(Mone.ToString & " " & My_Formati(ElProcesos, DecTot, 1), hFont, Brushes.Blue, corex + 20, corey)
        corex += 300
        ev.Graphics.DrawString("Total Retenido " + Mone.ToString, hFont, Brushes.Black, corex, corey, iformat)
        ev.Graphics.DrawString(Mone.ToString & " " & My_Formati(TotTotal, DecTot, 1), hFont, Brushes.Blue, corex + 20, corey)
        corey += hFont.GetHeight + 1
        hFont = New Font("Arial", 5, FontStyle.Regular)
        ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", hFont, Brushes.Black, 20, corey)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + ")", hFont, Brushes.Black, 20, corey)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, 1040, corey)


        ItemsImpresos = 0
        corey = 0
        ev.HasMorePages = False

    End Sub
    ''' <summary>
    ''' PrintPage handler for the ISLR ticket, laid out like the IVA ticket. It takes its fields
    ''' from positions 1, 2, 16 and 17 of ptitulo and ends with the footer lines, without a totals
    ''' block.
    ''' </summary>
    Private Sub PrtCintilloISLR(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corey As Single = ev.MarginBounds.Top - 70
        Dim corex As Single = ev.MarginBounds.Left - 70
        Dim iformat = New StringFormat()
        iformat.Alignment = System.Drawing.StringAlignment.Far
        Dim tvector(21) As String
        tvector = Split(ptitulo.ToString, vbTab)

        hFont = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString("COMPROBANTE DE RETENCIÓN ISLR de fecha " & tvector(16), hFont, Brushes.Black, corex, corey)

        corey += hFont.GetHeight + 3
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Agente de Retención:", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(NombreEmpresa.ToString + ", Rif: " + RifEmpresa.ToString, hFont, Brushes.Blue, 160, corey)
        corey += hFont.GetHeight + 1
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Periodo", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Año: " & Left(tvector(17), 4) & "     Mes: " & Mid(tvector(17), 6), hFont, Brushes.Blue, 160, corey)
        hFont = New Font("Arial", 10, FontStyle.Regular)
        If Not (Ltrue) And Not (LdemoX = 2) Then
            ev.Graphics.DrawString("Versión demostrativa Sistemas DordaBex - Selvitix ", New Font("Arial", 16, FontStyle.Bold), Brushes.Red, 50, corey)
        End If
        hFont = New Font("Arial", 10, FontStyle.Regular)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawString("Sujeto Retenido:", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tvector(2) + ", Rif: " + tvector(1), hFont, Brushes.Blue, 160, corey)
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, ev.MarginBounds.Left - 70, corey)
        corey += (hFont.GetHeight * 2) + 0
        hFont = New Font("Arial", 6, FontStyle.Bold)
        corex = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Fecha Documento", hFont, Brushes.Black, corex, corey)
        corex += 100
        ev.Graphics.DrawString("Nro. Documento", hFont, Brushes.Black, corex, corey)
        corex += 100
        ev.Graphics.DrawString("Nro. Control", hFont, Brushes.Black, corex, corey)
        corex += 100
        ev.Graphics.DrawString("Concepto de Retención", hFont, Brushes.Black, corex, corey)
        corex += 220
        ev.Graphics.DrawString("Monto Sujeto", hFont, Brushes.Black, corex, corey, iformat)
        corex += 100
        ev.Graphics.DrawString("Total % Reten", hFont, Brushes.Black, corex, corey, iformat)
        corex += 100
        ev.Graphics.DrawString("Retenido", hFont, Brushes.Black, corex, corey, iformat)

        corey += hFont.GetHeight + 1
        Dim i As Int32
        For i = 0 To Objjt.RowCount - 1
            corex = ev.MarginBounds.Left - 70
            ev.Graphics.DrawString(Objjt.Item(3, i).Value, hFont, Brushes.Black, corex, corey)
            corex += 100
            ev.Graphics.DrawString(Objjt.Item(4, i).Value, hFont, Brushes.Black, corex, corey)
            corex += 100
            ev.Graphics.DrawString(Objjt.Item(5, i).Value, hFont, Brushes.Black, corex, corey)
            corex += 100
            ' The concept joins columns 6 and 7 with a dash and cuts the whole result to 30
            ' characters.
            ev.Graphics.DrawString(Left(Objjt.Item(6, i).Value & "-" & Objjt.Item(7, i).Value, 30), hFont, Brushes.Black, corex, corey)
            corex += 220
            ev.Graphics.DrawString(My_Formati(Objjt.Item(8, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corex += 100
            ev.Graphics.DrawString(My_Formati(Objjt.Item(9, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corex += 100
            ev.Graphics.DrawString(My_Formati(Objjt.Item(10, i).Value, DecTot, 1), hFont, Brushes.Black, corex, corey, iformat)
            corey += 15
        Next i

        corex = ev.MarginBounds.Left - 70
        corey += hFont.GetHeight + 1
        hFont = New Font("Arial", 6, FontStyle.Regular)
        corex = ev.MarginBounds.Left - 70
        hFont = New Font("Arial", 5, FontStyle.Regular)

        ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", hFont, Brushes.Black, 20, corey)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + ")", hFont, Brushes.Black, 20, corey)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, 1040, corey)


        ItemsImpresos = 0
        corey = 0
        ev.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Draws the heading shared by the full-page retention vouchers: optional logo, centred title,
    ''' law paragraph and a rule. It returns the Y where the caller should continue. corey and corex
    ''' are ByVal, so the caller's variables change only through the returned value.
    ''' </summary>
    Friend Function TituloRetenciones(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal corey As Integer, ByVal corex As Integer, Titul As String, Laley As String) As Integer
        Dim bFont As New Font("Arial", 14, FontStyle.Bold)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim myformat = New StringFormat()
        Dim format = New StringFormat(StringFormatFlags.NoClip)
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        format.Alignment = System.Drawing.StringAlignment.Center
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far
        ' salto narrows the title area by 105 units when a logo is drawn, keeping the centred
        ' title clear of the logo. With MarginBounds.Width 900 the box is 1040 units wide without
        ' a logo and 935 with one.
        Dim salto As Integer = 0

        Dim putx = ev.MarginBounds.Width + 140
        ev.Graphics.DrawLine(Pens.Gray, 520, 0, 520, 20)

        If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Servicios\logo.png") Then
            Using logoImg As Image = Image.FromFile(RutaMain.ToString + EmpFolder + "Servicios\logo.png")
                ev.Graphics.DrawImage(logoImg, ev.MarginBounds.Width + 40, corey, 100, 100)
            End Using
            salto = 105
        End If
        putx = ev.MarginBounds.Width + 140 - salto
        Dim rec As New Rectangle(corex, corey, putx, bFont.GetHeight(ev.Graphics) + 2)
        ' When Ltrue is False and LdemoX is not 2, a fixed red text replaces Titul.
        If Not (Ltrue) And Not (LdemoX = 2) Then
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix ", bFont, Brushes.Red, rec, format)
        Else
            ev.Graphics.DrawString(Titul, bFont, Brushes.DarkBlue, rec, format)
        End If
        corey += bFont.GetHeight(ev.Graphics) + 3
        hFont = New Font("Arial", 6, FontStyle.Regular)
        ' The law paragraph is centred in a box 25 units tall and 40 units narrower than the title
        ' box.
        rec = New Rectangle(corex, corey, putx - 40, 25)
        ev.Graphics.DrawString(Laley, hFont, Brushes.Black, rec, format)
        ' Y advances by a fixed 25 units plus one line, however many lines the paragraph wraps to.
        corey += hFont.GetHeight(ev.Graphics) + 25
        ev.Graphics.DrawLine(Pens.Gray, corex, corey, putx, corey)
        corey += hFont.GetHeight(ev.Graphics) + 10
        TituloRetenciones = corey
    End Function
    ''' <summary>
    ''' PrintPage handler for the municipal voucher. All data comes from ptitulo split on "|", at
    ''' positions 0 to 13, and no grid rows are read. The amounts at positions 8, 9 and 12 are
    ''' converted only when IsNumeric accepts them; otherwise they count as 0.
    ''' </summary>
    Private Sub PrtRetenMcpal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim myformat = New StringFormat()
        Dim hFont As New Font("Arial", 10, FontStyle.Bold)
        Dim corex As Int32
        Dim corey As Int32
        Dim iformat = New StringFormat(StringFormatFlags.NoClip)
        iformat.Alignment = System.Drawing.StringAlignment.Near
        myformat.Alignment = System.Drawing.StringAlignment.Far
        corey = 60
        corex = ev.MarginBounds.Left - 70
        corey = TituloRetenciones(ev, corey, corex, Tit_ret_mcpal, Law_ret_mcpal)
        Dim tvector() As String = Split(ptitulo.ToString, "|")
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Fecha de Emisión", hFont, Brushes.Black, corex, corey)

        ev.Graphics.DrawString("Número de Comprobante " & tvector(0), hFont, Brushes.Black, corex + 550, corey, myformat)

        ev.Graphics.DrawString("Fecha de Entrega", hFont, Brushes.Black, corex + 700, corey)
        corey += hFont.GetHeight
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(4), hFont, Brushes.Blue, corex, corey)
        ev.Graphics.DrawString(tvector(13), hFont, Brushes.Blue, corex + 700, corey)
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("DATOS DEL AGENTE DE RETENCIÓN", hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre o Razón Social del Agente de Retención ", hFont, Brushes.Black, corex, corey)
        ev.Graphics.DrawString("Rif del Agente de Retención ", hFont, Brushes.Black, corex + 700, corey)
        corey += hFont.GetHeight
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(NombreEmpresa.ToString, hFont, Brushes.Blue, corex, corey)
        ev.Graphics.DrawString(RifEmpresa.ToString, hFont, Brushes.Blue, corex + 700, corey)
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Dirección fiscal del Agente de Retención", hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(DirEmpresa.ToString, hFont, Brushes.Blue, corex, corey)
        corey += hFont.GetHeight + 5

        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("DATOS DEL SUJETO RETENIDO", hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre o Razón Social del Sujeto Retenido ", hFont, Brushes.Black, corex, corey)
        ev.Graphics.DrawString("Rif del Sujeto Retenido ", hFont, Brushes.Black, corex + 700, corey)
        corey += hFont.GetHeight
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(2), hFont, Brushes.Blue, corex, corey)
        ev.Graphics.DrawString(tvector(1), hFont, Brushes.Blue, corex + 700, corey)
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Dirección fiscal del Agente del Sujeto Retenido", hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight(ev.Graphics) + 2
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(3), hFont, Brushes.Black, corex, corey)
        '---------------------------------
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("DATOS DEL DOCUMENTO", hFont, Brushes.Black, corex, corey)
        '-------------------------------------
        corey += hFont.GetHeight + 5
        Dim Local_ImpTotal As Double = 0.0
        ' IsNumeric guards CDbl, so non-numeric text prints as 0 instead of throwing.
        If IsNumeric(tvector(12)) Then
            Local_ImpTotal = CDbl(tvector(12))
        End If
        Dim Local_ImpuestosTot As Double = 0.0
        If IsNumeric(tvector(8)) Then
            Local_ImpuestosTot = CDbl(tvector(8))
        End If
        Dim Local_ImpPorCent As Double = 0.0
        If IsNumeric(tvector(9)) Then
            Local_ImpPorCent = CDbl(tvector(9))
        End If
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Fecha de Documento", hFont, Brushes.Black, corex, corey)
        ev.Graphics.DrawString("Número de Documento", hFont, Brushes.Black, corex + 250, corey)
        ev.Graphics.DrawString("Número de Control", hFont, Brushes.Black, corex + 500, corey)
        ev.Graphics.DrawString("Total Documento " + Mone.ToString, hFont, Brushes.Black, corex + 750, corey)
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(5), hFont, Brushes.Blue, corex, corey)
        ev.Graphics.DrawString(tvector(6), hFont, Brushes.Blue, corex + 250, corey)
        ev.Graphics.DrawString(tvector(7), hFont, Brushes.Blue, corex + 500, corey)
        ev.Graphics.DrawString(My_Formati(Local_ImpuestosTot, DecTot, 1), hFont, Brushes.Blue, corex + 750, corey)
        corey += hFont.GetHeight + 10
        '----------------------------------------------------
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("DATOS DE LA RETENCIÓN SOBRE DOCUMENTO", hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Base Imponible de Retención " + Mone.ToString, hFont, Brushes.Black, corex, corey)
        ev.Graphics.DrawString("Porcentaje de Retención", hFont, Brushes.Black, corex + 250, corey)
        ev.Graphics.DrawString("Total a Retener " + Mone.ToString, hFont, Brushes.Black, corex + 500, corey)
        ev.Graphics.DrawString("Total a Pagar " + Mone.ToString, hFont, Brushes.Black, corex + 750, corey)
        corey += hFont.GetHeight
        hFont = New Font("Arial", 9, FontStyle.Regular)
        ' Under the retention headings: the first value is tvector(9), the percent column shows
        ' tvector(10) as text, and the retained column shows tvector(12). The pay column is
        ' tvector(8) minus tvector(12): 1000 and 30 print 970.
        ev.Graphics.DrawString(My_Formati(Local_ImpPorCent, DecTot, 1), hFont, Brushes.Blue, corex, corey)
        ev.Graphics.DrawString(tvector(10) + " %", hFont, Brushes.Blue, corex + 250, corey)
        ev.Graphics.DrawString(My_Formati(Local_ImpTotal, DecTot, 1), hFont, Brushes.Blue, corex + 500, corey)
        ev.Graphics.DrawString(My_Formati(Local_ImpuestosTot - Local_ImpTotal, DecTot, 1), hFont, Brushes.Blue, corex + 750, corey)
        corey += hFont.GetHeight + 5
        ev.Graphics.DrawString("Concepto de la Retención", hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight + 5
        ev.Graphics.DrawString(tvector(11), hFont, Brushes.Blue, corex, corey)
        corey += hFont.GetHeight + 30
        'si es la ultima pag-----------------------------------------------------------
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawLine(Pens.Gray, corex, corey, 950, corey)
            corey += 10
            hFont = New Font("Arial", 15, FontStyle.Bold)
            ev.Graphics.DrawString("Total a Retener " + Mone.ToString & " " & My_Formati(Local_ImpTotal, DecTot, 1), hFont, Brushes.Black, corex + 600, corey, myformat)
            corey += 80
            ev.Graphics.DrawLine(Pens.Gray, 200, corey, 400, corey)
            ev.Graphics.DrawLine(Pens.Gray, 600, corey, 800, corey)
            corey += 15
            hFont = New Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString("El Agente de Retención", hFont, Brushes.Black, 200, corey)
            ev.Graphics.DrawString("El Sujeto Retenido", hFont, Brushes.Black, 600, corey)

            corey += 20
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, corex, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, corex, ev.MarginBounds.Bottom + 30)

            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            corey += hFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", hFont, Brushes.Black, corex, corey)
            corey += hFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 20)
            ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + " " & TelEmpresa.ToString + ")", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, ev.MarginBounds.Bottom + 40)
            PAGE1 += 1
            ev.HasMorePages = True
        End If
    End Sub
    ''' <summary>
    ''' PrintPage handler for the municipal ticket. It uses the same "|"-separated fields as the
    ''' municipal voucher, squeezed into 120-unit columns at 6 points, and always finishes in a
    ''' single page.
    ''' </summary>
    Private Sub PrtCintilloMcpal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim hFont As New Font("Arial", 8, FontStyle.Bold)
        Dim corey As Single = ev.MarginBounds.Top - 70
        Dim corex As Single = ev.MarginBounds.Left - 70
        Dim iformat = New StringFormat()
        iformat.Alignment = System.Drawing.StringAlignment.Far
        Dim tvector(21) As String
        tvector = Split(ptitulo.ToString, "|")
        hFont = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString("COMPROBANTE DE RETENCIÓN DE IMPUESTOS MUNICIPALES " & tvector(0), hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight + 3
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Agente de Retención:", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(NombreEmpresa.ToString + ", Rif: " + RifEmpresa.ToString, hFont, Brushes.Blue, 160, corey)
        corey += hFont.GetHeight + 1
        hFont = New Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Emisión", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tvector(4), hFont, Brushes.Blue, 160, corey)
        hFont = New Font("Arial", 10, FontStyle.Regular)
        If Not (Ltrue) And Not (LdemoX = 2) Then
            ev.Graphics.DrawString("Versión demostrativa Sistemas DordaBex - Selvitix ", New Font("Arial", 16, FontStyle.Bold), Brushes.Red, 50, corey)
        End If
        hFont = New Font("Arial", 10, FontStyle.Regular)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawString("Sujeto Retenido:", hFont, Brushes.Black, 150, corey, iformat)
        hFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(tvector(2) + ", Rif: " + tvector(1), hFont, Brushes.Blue, 160, corey)
        ev.Graphics.DrawLine(Pens.Gray, 20, corey, ev.MarginBounds.Left - 70, corey)
        Dim Local_ImpTotal As Double = 0.0
        If IsNumeric(tvector(12)) Then
            Local_ImpTotal = CDbl(tvector(12))
        End If
        Dim Local_ImpuestosTot As Double = 0.0
        If IsNumeric(tvector(8)) Then
            Local_ImpuestosTot = CDbl(tvector(8))

        End If
        Dim Local_ImpPorCent As Double = 0.0
        If IsNumeric(tvector(9)) Then
            Local_ImpPorCent = CDbl(tvector(9))

        End If
        corey += hFont.GetHeight + 5
        hFont = New Font("Arial", 6, FontStyle.Bold)
        corex = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Fecha Documento", hFont, Brushes.Black, corex, corey)
        corex += 120
        ev.Graphics.DrawString("Numero Documento", hFont, Brushes.Black, corex, corey)
        corex += 120
        ev.Graphics.DrawString("Numero Control", hFont, Brushes.Black, corex, corey)
        corex += 120
        ev.Graphics.DrawString("Total Documento " + Mone.ToString, hFont, Brushes.Black, corex, corey)
        corex += 120
        corex = ev.MarginBounds.Left - 70
        hFont = New Font("Arial", 6, FontStyle.Regular)
        corey += hFont.GetHeight
        ev.Graphics.DrawString(tvector(5), hFont, Brushes.Blue, corex, corey)
        corex += 120
        ev.Graphics.DrawString(tvector(6), hFont, Brushes.Blue, corex, corey)
        corex += 120
        ev.Graphics.DrawString(tvector(7), hFont, Brushes.Blue, corex, corey)
        corex += 120
        ev.Graphics.DrawString(My_Formati(Local_ImpuestosTot, DecTot, 1), hFont, Brushes.Blue, corex, corey)
        '-------------------
        hFont = New Font("Arial", 6, FontStyle.Bold)
        corey += hFont.GetHeight + 5
        corex = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Monto Base Imponible " + Mone.ToString, hFont, Brushes.Black, corex, corey)
        corex += 120
        ev.Graphics.DrawString("Porcentaje a retener", hFont, Brushes.Black, corex, corey)
        corex += 120
        ev.Graphics.DrawString("Total Retenido " + Mone.ToString, hFont, Brushes.Black, corex, corey)
        corex += 120
        ev.Graphics.DrawString("Total Pagado " + Mone.ToString, hFont, Brushes.Black, corex, corey)
        corex += 120
        corex = ev.MarginBounds.Left - 70
        hFont = New Font("Arial", 6, FontStyle.Regular)

        corey += hFont.GetHeight
        ev.Graphics.DrawString(My_Formati(Local_ImpPorCent, DecTot, 1), hFont, Brushes.Blue, corex, corey)
        corex += 120
        ev.Graphics.DrawString(tvector(10) + " %", hFont, Brushes.Blue, corex, corey)
        corex += 120

        ev.Graphics.DrawString(My_Formati(Local_ImpTotal, DecTot, 1), hFont, Brushes.Blue, corex, corey)
        corex += 120
        ev.Graphics.DrawString(My_Formati(Local_ImpuestosTot - Local_ImpTotal, DecTot, 1), hFont, Brushes.Blue, corex, corey)

        corey += hFont.GetHeight + 5
        corex = ev.MarginBounds.Left - 70

        hFont = New Font("Arial", 10, FontStyle.Bold)

        ' The large total is right-aligned against X 700 from the left edge, on the same line as
        ' the concept label.
        ev.Graphics.DrawString("Total a Retener " + Mone.ToString & " " & My_Formati(Local_ImpTotal, DecTot, 1), hFont, Brushes.Black, corex + 700, corey, iformat)

        hFont = New Font("Arial", 6, FontStyle.Bold)
        ev.Graphics.DrawString("Concepto de la Retención", hFont, Brushes.Black, corex, corey)
        corey += hFont.GetHeight
        hFont = New Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString(tvector(11), hFont, Brushes.Blue, corex, corey)
        corey += hFont.GetHeight + 5
        ev.Graphics.DrawLine(Pens.Gray, corex, corey, 800, corey)
        hFont = New Font("Arial", 5, FontStyle.Regular)
        ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", hFont, Brushes.Black, 20, corey)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawString("Licencia Registrada a:(" + NombreEmpresa.ToString + "-" & RifEmpresa.ToString + ", " & DirEmpresa.ToString + ")", hFont, Brushes.Black, 20, corey)
        corey += hFont.GetHeight + 1
        ev.Graphics.DrawLine(Pens.Gray, corex, corey, 800, corey)
        ItemsImpresos = 0
        corey = 0
        ev.HasMorePages = False

    End Sub
#End Region


End Class
