' Writes a purchase order to the given path as an A4 PDF by drawing text and boxes at absolute
' coordinates on the writer's direct content. It returns True on success; on failure it deletes
' the partial file and returns False. Layout runs down the page on a single Y cursor, maxY, that
' each step decrements: company header with an optional logo, the supplier and payment block
' inside a box, a column header row, then one line per grid row. When the cursor reaches 150, a
' new page with the same header is started. The totals block is then drawn from a fixed Y of 150
' in two columns. Company data, tax rates and names, decimal places and the logo folder are read
' from members outside the function.
Imports System.Web
Imports System.Web.UI
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


Partial Public Class dPdf

    ''' <summary>
    ''' Returns True only after the file is written and closed. The grid arrives as Object and is
    ''' read by column index. b1a to b3a are printed as the base after "Sobre B.I." with i1a to i3a
    ''' as the amount beside each. bea is the exempt amount. Each of these lines appears only when
    ''' its figure is greater than zero. moned labels the column headers and totals, while the two
    ''' retention lines use Mone.
    ''' </summary>
    Friend Function PDFOrdenCompra(ByVal NombreArchivo As String, ByVal Ndoc1 As String, ByVal Obji As Object, _
                                ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, _
                                ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                ByVal email As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                ByVal vendedor As String, ByVal MedioPagoA As String, ByVal Nrefpago As String, _
                                ByVal DetalleExtrapago As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, _
                                ByVal PedNum As Integer, _
                                ByVal b1a As Double, _
                                ByVal b2a As Double, _
                                ByVal b3a As Double, _
                                ByVal b4a As Double, _
                                ByVal bea As Double, _
                                ByVal i1a As Double, _
                                ByVal i2a As Double, _
                                ByVal i3a As Double, _
                                        ByVal moned As String, ByVal retIva As Double, ByVal retislr As Double) As Boolean

        ' Zero margins mean every coordinate below is measured from the page edges. A4 is 595 by
        ' 842 points and PDF Y grows upward, so the layout moves down the page by subtracting from
        ' maxY.
        Dim document As New Document(PageSize.A4, 0.0F, 0.0F, 0.0F, 0.0F)
        Dim writer As PdfWriter
        Dim Archivo As FileStream = Nothing
        Dim cb As PdfContentByte
        Dim bf, bf7, bf9 As BaseFont
        ' Page counter printed in each page header; it goes up by one at every page break in the
        ' row loop.
        Dim iPagType As Integer = 1
        Dim catgrd As DataGridView
        ' The conversion of Obji to DataGridView happens before the Try, so an object of another
        ' type raises to the caller instead of producing False.
        catgrd = Obji

        Try

            ' FileMode.Create overwrites an existing file, and FileShare.None keeps it locked
            ' until the stream is closed after document.Close.
            Archivo = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            writer = PdfWriter.GetInstance(document, Archivo)
            document.Open()
            cb = writer.DirectContent
            'encabezado
            document.NewPage()
            ' Text is drawn inside BeginText/EndText. The page-break branch ends the block before
            ' NewPage and opens a new one after it, and the final EndText closes the last page's
            ' block.
            cb.BeginText()

            Dim maxY As Integer
            Dim minX As Integer
            minX = 15
            maxY = PageSize.A4.Height
            ' The first header baseline is 782 (842 − 60); each following step lowers it by about
            ' the font size plus spacing.
            maxY = maxY - 60

            Dim Altu As Integer = PageSize.A4.Height
            Dim Ancho As Integer = PageSize.A4.Width

            ' Only the base fonts are kept, so the size given here does not carry over; every draw
            ' sets its own size with SetFontAndSize. bf7 and bf9 are both bold Helvetica.
            bf = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
            bf7 = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            bf9 = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont

            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(bf9, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, minX, maxY, 0)
            ' anchologo is the distance from the right page edge to the right-aligned header
            ' lines. It is 20 without a logo, giving x = 575, and 90 with one, giving x = 505, so
            ' the text ends left of the image.
            Dim anchologo As Integer = 20
            Dim ico As Image
            Dim ii, ij, pp As Integer

            ' The logo is drawn only when ImpPres is not "Tipo 1" and the file exists under
            ' RutaMain & EmpFolder; otherwise the header is laid out without it.
            If ImpPres.ToString <> "Tipo 1" Then
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") = True Then
                    ico = Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    ' Placed at x = 510, y = 722 and scaled to 70 by 70, the image covers x
                    ' 510–580 and y 722–792, beside the order number and date lines.
                    ico.SetAbsolutePosition(Ancho - 85, maxY - 60)
                    ico.ScaleAbsoluteHeight(70)
                    ico.ScaleAbsoluteWidth(70)
                    document.Add(ico)
                    anchologo = 90
                End If
            End If

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(bf, 8)
            maxY = maxY - 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, minX, maxY, 0)
            maxY = maxY - 8
            cb.SetFontAndSize(bf, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, minX, maxY, 0)
            maxY = maxY - 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, minX, maxY, 0)
            maxY = maxY - 10
            cb.SetFontAndSize(bf9, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Orden de Compra " & "# " & Ndoc1, Ancho - anchologo, maxY, 0)
            maxY = maxY - 10
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, Ancho - anchologo, maxY, 0)
            maxY = maxY - 10
            cb.SetFontAndSize(bf, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & iPagType, Ancho - anchologo, maxY, 0)
            maxY = maxY - 15
            ' The supplier block is indented 5 points more than the company header, at x = 20.
            minX = minX + 5
            'documento
            cb.SetFontAndSize(bf, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Proveedor", minX, maxY, 0)
            maxY = maxY - 10
            cb.SetFontAndSize(bf7, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & ": " & cii & " - " & clinti, minX, maxY, 0)

            maxY = maxY - 10
            cb.SetFontAndSize(bf7, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", minX, maxY, 0)
            maxY = maxY - 8
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, minX, maxY, 0)

            maxY = maxY - 10
            cb.SetFontAndSize(bf7, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", minX, maxY, 0)
            maxY = maxY - 10
            cb.SetFontAndSize(bf, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & vendedor, minX, maxY, 0)

            maxY = maxY - 10
            cb.SetFontAndSize(bf7, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Acuerdos y/o Metodos de Pago", minX, maxY, 0)
            maxY = maxY - 10
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MedioPagoA & "  ///  " & Nrefpago & "  ///  " & DetalleExtrapago, minX, maxY, 0)

            ' Traced from 782, the payment line sits at 644 and the rectangle's lower edge at 639.
            ' Its height of 81 reaches y = 720, so it frames the block from "Proveedor" (712)
            ' down, spanning x 15 to 580.
            maxY = maxY - 5
            minX = 15
            cb.SetLineWidth(1)
            cb.Rectangle(minX, maxY, Ancho - 30, 81)
            cb.Stroke()

            maxY = maxY - 20
            cb.SetFontAndSize(bf7, 7)

            ' Column positions are built cumulatively from 80 and passed through calcularmed. The
            ' same offsets (15, 90, 330, 10, 100, 100, 10) are repeated for the data rows and the
            ' continuation header, so a change to one must be made in all three places.
            ' Right-aligned columns end at their x; left-aligned ones start there.
            minX = 80
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(minX), maxY, 0)
            minX = minX + 15
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(minX), maxY, 0)
            minX = minX + 90
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(minX), maxY, 0)
            minX = minX + 330
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(minX), maxY, 0) 'iva
            minX = minX + 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Prts", calcularmed(minX), maxY, 0)
            minX = minX + 100
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Costo" & moned, calcularmed(minX), maxY, 0)
            minX = minX + 100
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(minX), maxY, 0)
            minX = minX + 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Tipo", calcularmed(minX), maxY, 0)
            maxY = maxY - 10
            cb.SetFontAndSize(bf, 7)

            ' Cells are read by index in the order of the header labels: 0 Cantidad, 1 Código, 2
            ' Descripción, 10 tax, 4 Prts, 5 Costo, 6 Sub Total, 7 Tipo. Columns 5 and 6 are
            ' formatted with DecTot decimals. With zero rows the loop is skipped and the totals
            ' block still prints.
            For ii = 0 To catgrd.RowCount - 1
                minX = 80
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, catgrd.Item(0, ii).Value, calcularmed(minX), maxY, 0)
                minX = minX + 15
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(catgrd.Item(1, ii).Value, 18), calcularmed(minX), maxY, 0)
                minX = minX + 90
                ' The cell is read into a String; a cell holding Nothing makes TextDesc.Length
                ' throw, which ends in the Catch and deletes the file.
                Dim TextDesc As String = catgrd.Item(2, ii).Value
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(TextDesc, 50), calcularmed(minX), maxY, 0)
                Dim nmaxY As Integer = 0
                'texto de la descripcion
                If TextDesc.Length > 50 Then
                    nmaxY = maxY - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(TextDesc, 51, 50), calcularmed(minX), nmaxY, 0)
                End If
                minX = minX + 330
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(catgrd.Item(10, ii).Value, 18), calcularmed(minX), maxY, 0) 'iva
                minX = minX + 10
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(catgrd.Item(4, ii).Value, 18), calcularmed(minX), maxY, 0)
                minX = minX + 100
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(catgrd.Item(5, ii).Value, DecTot, 1), calcularmed(minX), maxY, 0)
                minX = minX + 100
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(catgrd.Item(6, ii).Value, DecTot, 1), calcularmed(minX), maxY, 0)
                minX = minX + 10
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, catgrd.Item(7, ii).Value, calcularmed(minX), maxY, 0)

                ' The check runs after the row is drawn, so a row baseline stays on a page only
                ' while it is above 150, where the totals block starts. On page 1 rows begin at
                ' 609 and step 10, so with no wrapped descriptions the 47th row, at 149, triggers
                ' the break. The branch closes the page with a continuation note and opens one
                ' with the same header and column titles.
                If maxY <= 150 Then
                    minX = 15
                    maxY = maxY - 30
                    cb.SetFontAndSize(bf, 8)
                    ' The two footer lines go 30 and 40 points below the last row, before EndText
                    ' closes the page's text block.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", minX, maxY, 0)
                    maxY = maxY - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix 1.1.35, Impreso el " & Today.Date, minX, maxY, 0)
                    cb.EndText()
                    document.NewPage()
                    cb.BeginText()
                    ' The continuation header repeats page 1's layout but starts at 802 (842 −
                    ' 40), so each item is 20 points higher. The box spans 659–740 and the first
                    ' row lands at 629. The logo check runs again and resets anchologo.
                    iPagType = iPagType + 1
                    minX = 15
                    maxY = PageSize.A4.Height
                    cb.SetColorFill(BaseColor.BLACK)
                    maxY = maxY - 40

                    cb.SetColorFill(BaseColor.BLUE)
                    cb.SetFontAndSize(bf9, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, minX, maxY, 0)
                    anchologo = 20
                    If ImpPres.ToString <> "Tipo 1" Then
                        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") = True Then
                            Dim ico2 As Image
                            ico2 = Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                            ico2.SetAbsolutePosition(Ancho - 85, maxY - 60)
                            ico2.ScaleAbsoluteHeight(70)
                            ico2.ScaleAbsoluteWidth(70)
                            document.Add(ico2)
                            anchologo = 90
                        End If
                    End If

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 8)
                    maxY = maxY - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, minX, maxY, 0)
                    maxY = maxY - 8
                    cb.SetFontAndSize(bf, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, minX, maxY, 0)
                    maxY = maxY - 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, minX, maxY, 0)
                    maxY = maxY - 10
                    cb.SetFontAndSize(bf9, 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Orden de Compra " & "# " & Ndoc1, Ancho - anchologo, maxY, 0)
                    maxY = maxY - 10
                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, Ancho - anchologo, maxY, 0)
                    maxY = maxY - 10
                    cb.SetFontAndSize(bf, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & iPagType, Ancho - anchologo, maxY, 0)
                    maxY = maxY - 15
                    minX = minX + 5
                    'documento
                    cb.SetFontAndSize(bf, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Proveedor", minX, maxY, 0)
                    maxY = maxY - 10
                    cb.SetFontAndSize(bf7, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & ": " & cii & " - " & clinti, minX, maxY, 0)

                    maxY = maxY - 10
                    cb.SetFontAndSize(bf7, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", minX, maxY, 0)
                    maxY = maxY - 8
                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, minX, maxY, 0)

                    maxY = maxY - 10
                    cb.SetFontAndSize(bf7, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", minX, maxY, 0)
                    maxY = maxY - 10
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & vendedor, minX, maxY, 0)

                    maxY = maxY - 10
                    cb.SetFontAndSize(bf7, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Acuerdos y/o Metodos de Pago", minX, maxY, 0)
                    maxY = maxY - 10
                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MedioPagoA & "  ///  " & Nrefpago & "  ///  " & DetalleExtrapago, minX, maxY, 0)

                    maxY = maxY - 5
                    minX = 15
                    cb.SetLineWidth(1)
                    cb.Rectangle(minX, maxY, Ancho - 30, 81)
                    cb.Stroke()

                    maxY = maxY - 20
                    cb.SetFontAndSize(bf7, 7)

                    minX = 80
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(minX), maxY, 0)
                    minX = minX + 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(minX), maxY, 0)
                    minX = minX + 90
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(minX), maxY, 0)
                    minX = minX + 330
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(minX), maxY, 0) 'iva
                    minX = minX + 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Prts", calcularmed(minX), maxY, 0)
                    minX = minX + 100
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Costo" & moned, calcularmed(minX), maxY, 0)
                    minX = minX + 100
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(minX), maxY, 0)
                    minX = minX + 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Tipo", calcularmed(minX), maxY, 0)
                    maxY = maxY - 10
                    ' Rows after a page break are drawn at size 8, while page 1 rows use the size
                    ' 7 set before the loop.
                    cb.SetFontAndSize(bf, 8)

                End If
                ' In the usual case a wrapped row moves the cursor to its second line, so the next
                ' row starts 10 points below that line instead of overlapping it.
                If nmaxY > 0 Then maxY = nmaxY
                maxY = maxY - 10
            Next

            ' The totals are anchored at y = 150 on the page where the loop ended, not below the
            ' last row. pp keeps that anchor so the right-hand column starts at the same height as
            ' the left one.
            minX = 15
            maxY = 150
            pp = maxY
            maxY = maxY - 10
            cb.SetFontAndSize(bf, 6)
            ' After a completed For loop ii is one past the last index, so this prints
            ' catgrd.RowCount, or 0 for an empty grid.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items / Renglones: " & ii, minX, maxY, 0)
            maxY = maxY - 8
            cb.SetFontAndSize(bf, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Productos / Articulos: " & mensajeNuevo, minX, maxY, 0)
            maxY = maxY - 8
            cb.SetFontAndSize(bf, 6)
            ' The two retention amounts are listed at y 124 and 116 and summed again on the
            ' RETENIDO line at the right.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto " & IVApais.ToString & " a Retener " & Mone.ToString & ": " & My_Formati(retIva, DecTot, 1), minX, maxY, 0)

            maxY = maxY - 8
            cb.SetFontAndSize(bf, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto ISLR a Retener " & Mone.ToString & ": " & My_Formati(retislr, DecTot, 1), minX, maxY, 0)

            maxY = maxY - 3

            ' ii is reused as the x of the right-hand column: 595 / 2 = 297.5, which the Integer
            ' conversion rounds to even, giving 298.
            ii = Ancho / 2
            maxY = pp
            cb.SetFontAndSize(bf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL " & moned.ToString, ii, maxY, 0)
            cb.SetFontAndSize(bf7, 9)
            ' Amounts in this column are right-aligned at x = 565 (Ancho − 30).
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(SubTotal, DecTot, 1), Ancho - 30, maxY, 0)
            maxY = maxY - 3
            cb.SetLineWidth(1)
            ' minX goes from 15 to 10, so this full-width box spans x 10 to 575. That matches the
            ' right edge of the smaller boxes at 292 + 283.
            minX = minX - 5
            cb.Rectangle(minX, maxY, Ancho - 30, 14)
            cb.Stroke()

            maxY = maxY - 12
            minX = minX + 5

            ' Each optional line takes 12 points: text at maxY, a 12-high box starting 2 points
            ' lower, then 10 more down. The first starts at 135 (150 − 3 − 12). With none present
            ' the RETENIDO line sits at 135; with all five it sits at 75.
            If bea > 0 Then
                cb.SetFontAndSize(bf7, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", ii, maxY, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(bea, DecTot, 1), Ancho - 30, maxY, 0)
                maxY = maxY - 2
                cb.SetLineWidth(0.5)
                ' The box spans x 292 (ii − 6) to 575, a width of 595 − 298 − 14 = 283.
                cb.Rectangle(ii - 6, maxY, Ancho - ii - 14, 12)
                cb.Stroke()
                maxY = maxY - 10
            End If

            If b1a > 0 Then
                cb.SetFontAndSize(bf7, 8)
                ' Iva1 is printed as the percentage, the base b1a inside the label, and the tax
                ' amount i1a right-aligned. The Iva2 and Iva3 lines follow the same pattern.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1a, DecTot, 1), ii, maxY, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i1a, DecTot, 1), Ancho - 30, maxY, 0)
                maxY = maxY - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(ii - 6, maxY, Ancho - ii - 14, 12)
                cb.Stroke()
                maxY = maxY - 10
            End If

            If b2a > 0 Then
                cb.SetFontAndSize(bf7, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2a, DecTot, 1), ii, maxY, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i2a, DecTot, 1), Ancho - 30, maxY, 0)
                maxY = maxY - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(ii - 6, maxY, Ancho - ii - 14, 12)
                cb.Stroke()
                maxY = maxY - 10
            End If

            If b3a > 0 Then
                cb.SetFontAndSize(bf7, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3a, DecTot, 1), ii, maxY, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i3a, DecTot, 1), Ancho - 30, maxY, 0)
                maxY = maxY - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(ii - 6, maxY, Ancho - ii - 14, 12)
                cb.Stroke()
                maxY = maxY - 10
            End If


            If b4a > 0 Then


                cb.SetFontAndSize(bf7, 8)
                ' DevTaxNameSTR(5) supplies the label. Only the base b4a is printed here, with no
                ' paired tax amount.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "B.I. " & DevTaxNameSTR(5), ii, maxY, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(b4a, DecTot, 1), Ancho - 30, maxY, 0)
                maxY = maxY - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(ii - 6, maxY, Ancho - ii - 14, 12)
                cb.Stroke()
                maxY = maxY - 10
            End If

            cb.SetFontAndSize(bf, 8)
            ' This line is printed even when both retentions are zero, and shows their sum.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RETENIDO " & moned.ToString, ii, maxY, 0)
            cb.SetFontAndSize(bf7, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(retIva + retislr, DecTot, 1), Ancho - 30, maxY, 0)
            maxY = maxY - 2
            cb.SetLineWidth(0.5)
            cb.Rectangle(ii - 6, maxY, Ancho - ii - 14, 12)
            cb.Stroke()


            ' With no optional lines TOTAL sits at 119; with all five it sits at 59. MontoApagar
            ' is printed as passed in, not recomputed from the lines above.
            maxY = maxY - 14
            cb.SetFontAndSize(bf7, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & moned, ii, maxY, 0)
            cb.SetFontAndSize(bf7, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(MontoApagar, DecTot, 1), Ancho - 30, maxY, 0)
            maxY = maxY - 3
            cb.SetLineWidth(1)
            cb.Rectangle(ii - 6, maxY, Ancho - ii - 14, 14)
            maxY = maxY - 12
            cb.Stroke()

            maxY = maxY - 2
            cb.SetFontAndSize(bf, 7)
            ' The amount in words is Num2Text(MontoApagar) after "Son" and the currency label. It
            ' lands at 102 with no optional lines or at 42 with all five, inside a full-width
            ' 12-high box from x = 10.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Num2Text(MontoApagar), minX + 5, maxY, 0)
            maxY = maxY - 3
            cb.SetLineWidth(0.5)
            minX = minX - 5
            cb.Rectangle(minX, maxY, Ancho - 30, 12)
            cb.Stroke()
            minX = minX + 5

            minX = 0
            maxY = 20

            cb.EndText()
            ' Close writes the PDF trailer; the stream, which the library leaves open, is closed
            ' after it, and only after that is the result set to True.
            writer.Flush()
            document.Close()
            Archivo.Close()


            PDFOrdenCompra = True

        Catch de As Exception
            ' Cleanup runs only if the file exists. It closes whatever is still open before
            ' deleting, and any error inside it is swallowed, so the function still returns False.
            If System.IO.File.Exists(NombreArchivo) Then
                Try
                    CerrarTexto(cb)
                    If document.IsOpen Then document.Close()
                    If Archivo IsNot Nothing Then Archivo.Close()
                    System.IO.File.Delete(NombreArchivo)
                Catch
                End Try
            End If
            PDFOrdenCompra = False
        Finally
            ' Only the local references are dropped here; the stream is closed in the Try or in
            ' the cleanup above.
            cb = Nothing
            writer = Nothing
            document = Nothing
        End Try

    End Function


End Class
