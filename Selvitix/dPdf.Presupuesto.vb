' Draws a budget quote as an A4 PDF by placing text and boxes at absolute coordinates on the
' writer's direct content, with a y cursor that moves down from the top of the page. Which columns
' and header items appear, and where each column sits, come from FM.Plt_Opciones after the
' document configuration keyed by "PR" plus ImpPres is loaded. Item rows are read from the grid
' passed in. When the cursor falls to 140 points, the code writes a continuation footer, starts a
' page and redraws a shorter header and the column headings. On the last page the totals block is
' drawn from a fixed height. The method returns True on success; on an error it tries to delete
' the partial file and returns False.
Imports iTextSharp
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Drawing.Printing
Imports System.Web
Imports System.IO

Partial Public Class dPdf

    ''' <summary>
    ''' Obji must be a DataGridView. Its cells are read by column index: 0 quantity, 1 code, 2
    ''' description, 4 price, 5 line subtotal, 6 tax name, 7 text appended to the quantity, 11 the
    ''' GarantiaCampo column, 12 size, 13 color, 14 and 15 lot, 16 discount. Tax bases b1a to b3a
    ''' pair with the amounts i1a to i3a, bea is the exempt total, and b4a is printed as a base
    ''' alone.
    ''' </summary>
    Friend Function PDFPresupuesto(NombreArchivo As String, Ndoc1 As String, Obji As Object, SubTotal As Double, MontoApagar As Double, prdes As Double, Tot_Desc As Double _
                           , prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String _
                           , vendedor As String, Transporte As String, CajasBul As String, Mipago As Double, mensajeNuevo As String, PedNum As Integer, b1a As Double _
                           , b2a As Double, b3a As Double, b4a As Double, bea As Double, i1a As Double, i2a As Double, i3a As Double _
                           , moned As String, MoneTCambio As Double, ptasa As Double, retencionIva As Double, retencionislr As Double) As Boolean

        'Definimos el tamaño del documento
        Dim doc As New Document(PageSize.A4, 0.0F, 0.0F, 0.0F, 0.0F)
        Dim world As PdfWriter
        ' Archivo starts as Nothing so the Catch block can tell whether the stream was ever opened
        ' before closing it.
        Dim Archivo As FileStream = Nothing
        Dim cb As PdfContentByte
        'Declaramos las fuentes que vamos a usar
        Dim bf_helv_normal As BaseFont
        Dim bf_helv_bold As BaseFont
        Dim bf_helv_blue As BaseFont
        ' Coordinates are PDF points measured from the bottom-left corner. y is the baseline
        ' cursor and only ever decreases within a page.
        Dim x, y As Integer
        Dim pag As Integer = 1
        ' The cast runs before the Try, so a non-grid argument raises to the caller instead of
        ' returning False.
        Dim T As DataGridView = Obji

        Dim FM As New Facturacion
        ' The configuration must be loaded before any Plt_Opciones lookup. Like the cast, this
        ' runs outside the Try.
        FM.CargarConfDoc("PR" + ImpPres.ToString)

        Try

            ' FileMode.Create truncates an existing file. FileShare.None makes the open fail if
            ' another process holds the file, and that failure lands in the Catch.
            Archivo = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            world = PdfWriter.GetInstance(doc, Archivo)

            ' The document must be open before DirectContent is taken and before any drawing.
            doc.Open()

            cb = world.DirectContent

            'Inicio de pagina 
            doc.NewPage()
            'empezamos a escribir
            cb.BeginText()
            x = 15
            ' y starts 60 points below the top edge. On A4 that is 842 - 60 = 782, the baseline of
            ' the company name.
            y = PageSize.A4.Height
            y = y - 60
            Dim altopage As Integer = PageSize.A4.Height
            Dim anchopage As Integer = PageSize.A4.Width
            ' Only the BaseFont of each Font is kept. The size given here is ignored, because
            ' every draw sets its own size through SetFontAndSize.
            bf_helv_normal = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.NORMAL).BaseFont
            bf_helv_bold = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.BOLD).BaseFont
            ' This is the same bold Helvetica base; the blue comes only from SetColorFill, and
            ' later text switches back to black.
            bf_helv_blue = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.BOLD).BaseFont

            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(bf_helv_blue, 14)

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, x, y, 0)


            'Imprimir Logo========================Inicio
            Dim margenDer As Integer = 20
            ' Layout "Tipo 1" never prints a logo. For the others the logo is drawn only if the
            ' file exists. margenDer then grows from 20 to 90 so that right-aligned header text
            ' ends left of the image.
            If ImpPres.ToString = "Tipo 1" Then
            Else

                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                    Dim image As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")

                    ' With y at 782 and A4 width 595, the 70-point square sits from x 510 to 580
                    ' and from y 722 to 792. Right-aligned text now ends at 595 - 90 = 505.
                    image.SetAbsolutePosition(anchopage - 85, y - 60)
                    image.ScaleAbsoluteHeight(70.0F)
                    image.ScaleAbsoluteWidth(70.0F)
                    doc.Add(image)
                    margenDer = 90
                End If
            End If
            'Imprimir Logo========================Fin

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(bf_helv_normal, 8)
            y = y - 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString + " " + RifEmpresa.ToString, x, y, 0)

            y = y - 8
            cb.SetFontAndSize(bf_helv_normal, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, x, y, 0)

            y = y - 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, x, y, 0)
            ' The general message line is printed only when it is longer than one character, so a
            ' single character is skipped too.
            If MensajeINAlldocs.ToString.Length > 1 Then
                y = y - 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeINAlldocs.ToString, x, y, 0)
            End If


            y = y - 10

            ' Option 8 controls whether the quote number is printed in the header, here and on
            ' continuation pages.
            If FM.Plt_Opciones(8) = 1 Then
                cb.SetFontAndSize(bf_helv_blue, 12)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Presupuesto " + Ndoc1, anchopage - (margenDer), y, 0)
                y = y - 10

            End If

            cb.SetFontAndSize(bf_helv_normal, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " + FechaEmite, anchopage - (margenDer), y, 0)
            y = y - 10
            ' True prints credit terms and False prints cash.
            If Cond_pago = True Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CREDITO", anchopage - (margenDer), y, 0)

            Else
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CONTADO", anchopage - (margenDer), y, 0)
            End If
            y = y - 10
            cb.SetFontAndSize(bf_helv_normal, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & pag, anchopage - (margenDer), y, 0)

            y = y - 30
            cb.SetFontAndSize(bf_helv_normal, 7)
            ' Labels are right-aligned at option 22 + 75 and values left-aligned at option 22 +
            ' 80, so option 22 shifts the whole client block sideways with a 5-unit gap kept. All
            ' column positions pass through calcularmed.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(FM.Plt_Opciones(22) + 75), y, 0)
            cb.SetFontAndSize(bf_helv_bold, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(FM.Plt_Opciones(22) + 80), y, 0)

            y = y - 10
            cb.SetFontAndSize(bf_helv_normal, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IDpais.ToString + ":", calcularmed(FM.Plt_Opciones(22) + 75), y, 0)
            cb.SetFontAndSize(bf_helv_bold, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(FM.Plt_Opciones(22) + 80), y, 0)

            ' VB compares a String with Nothing as if it were empty, so both Nothing and "" skip
            ' the salesperson.
            If vendedor <> Nothing Then
                cb.SetFontAndSize(bf_helv_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(FM.Plt_Opciones(22) + 250), y, 0)
                cb.SetFontAndSize(bf_helv_normal, 9)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(FM.Plt_Opciones(22) + 255), y, 0)
            End If

            y = y - 10
            cb.SetFontAndSize(bf_helv_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(FM.Plt_Opciones(22) + 75), y, 0)
            cb.SetFontAndSize(bf_helv_normal, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(FM.Plt_Opciones(22) + 80), y, 0)

            y = y - 10
            cb.SetFontAndSize(bf_helv_bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(FM.Plt_Opciones(22) + 75), y, 0)
            cb.SetFontAndSize(bf_helv_normal, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(FM.Plt_Opciones(22) + 80), y, 0)
            'Cajita con nombre y rif del cliente
            y = y - 5
            cb.SetLineWidth(1)
            ' The box bottom sits 5 points below the phone baseline and it is 48 tall. It
            ' therefore frames the four client lines spaced 10 apart: top 13 above the name
            ' baseline, bottom 35 below it.
            cb.Rectangle(x, y, anchopage - 30, 48)
            cb.Stroke()

            'Encabezados de la Mercancia
            y = y - 20

            '--------

            cb.SetFontAndSize(bf_helv_bold, 7)
            ' Each optional column is drawn only when its flag option is 1, at the position held
            ' by its paired option: 27/34 code, 29/36 warranty field, 30/37 price, 12/14 and 13/15
            ' extra currencies, 31/38 subtotal, 50/51 discount, 32/39 tax. Quantity (33) and
            ' description (35) always print. The same pairs drive the rows and the continuation
            ' headings, so a column change must be made in all three places.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(FM.Plt_Opciones(33)), y, 0)
            If FM.Plt_Opciones(27) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(FM.Plt_Opciones(34)), y, 0)
            End If
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(FM.Plt_Opciones(35)), y, 0)
            If FM.Plt_Opciones(29) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, GarantiaCampo.ToString, calcularmed(FM.Plt_Opciones(36)), y, 0)
            End If
            If FM.Plt_Opciones(30) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & moned, calcularmed(FM.Plt_Opciones(37)), y, 0)
            End If
            ' The two extra currency columns appear only when the quote is in the base currency
            ' Mone. The rows apply the same test at the same step.
            If moned = Mone.ToString Then
                If FM.Plt_Opciones(12) = 1 Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & Monex1.ToString, calcularmed(FM.Plt_Opciones(14)), y, 0)
                End If
                If FM.Plt_Opciones(13) = 1 Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & Monex2.ToString, calcularmed(FM.Plt_Opciones(15)), y, 0)
                End If
            End If
            If FM.Plt_Opciones(31) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(FM.Plt_Opciones(38)), y, 0)
            End If

            If FM.Plt_Opciones(50) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(FM.Plt_Opciones(51)), y, 0)
            End If

            If FM.Plt_Opciones(32) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(FM.Plt_Opciones(39)), y, 0)
            End If
            y = y - 5
            cb.SetLineWidth(1)
            ' A 15-point box from 5 below the heading baseline frames the heading row.
            cb.Rectangle(x, y, anchopage - 30, 15)
            cb.Stroke()

            '---------
            y = y - 10
            'Cuerpo de la Mercancia
            cb.SetFontAndSize(bf_helv_normal, 12)
            cb.SetColorFill(BaseColor.LightGray)
            ' The diagonal light-gray notice is drawn at 45 degrees, centered at x 315 and 200
            ' points below the first row baseline. It appears on the first page only. Rows drawn
            ' after it in black print over it.
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, "PRESUPUESTO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", x + 300, y - 200, 45)
            '--------
            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(bf_helv_normal, 7)
            'Datos
            Dim i2 As Integer
            ' i2 is declared outside the loop, so after it ends i2 equals RowCount; with 12 rows
            ' it is 12, with none it is 0. That value is printed later as the item count.
            For i2 = 0 To T.RowCount - 1
                Dim mas As String = ""
                If FM.Plt_Opciones(49) = 1 Then
                    ' Option 49 appends column 7, after two spaces, to the right-aligned quantity.
                    mas = "  " & T.Item(7, i2).Value
                End If
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, T.Item(0, i2).Value & mas, calcularmed(FM.Plt_Opciones(33)), y, 0)
                If FM.Plt_Opciones(27) = 1 Then
                    ' The code is cut to 15 characters.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(T.Item(1, i2).Value, 15), calcularmed(FM.Plt_Opciones(34)), y, 0)
                End If
                Dim c As String = ""

                ' Lot text is built only when both lot cells are non-empty. Val reads a leading
                ' number, so a size or color value that doesn't start with a positive number is
                ' left out.
                If CStr(T.Item(14, i2).Value) <> "" And CStr(T.Item(15, i2).Value) <> "" Then
                    c = "Lote # " & T.Item(14, i2).Value & "-" & T.Item(15, i2).Value
                End If
                If Val(T.Item(12, i2).Value) > 0 Then
                    c = c & " Talla " & T.Item(12, i2).Value
                End If
                If Val(T.Item(13, i2).Value) > 0 Then
                    c = c & " Color " & T.Item(13, i2).Value
                End If
                ' The description prints in chunks of option 42 characters, and at most two chunks
                ' appear. With width 40 and 95 characters, the output is 1-40, then 41-80 ten
                ' points lower, and 81-95 is dropped. Every column drawn after the wrap uses the
                ' lowered baseline.
                Dim produ As String = T.Item(2, i2).Value
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(produ, FM.Plt_Opciones(42)), calcularmed(FM.Plt_Opciones(35)), y, 0)
                If produ.Length > FM.Plt_Opciones(42) Then
                    y = y - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(produ, 1 + FM.Plt_Opciones(42), FM.Plt_Opciones(42)), calcularmed(FM.Plt_Opciones(35)), y, 0)
                End If
                If FM.Plt_Opciones(29) = 1 Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, T.Item(11, i2).Value, calcularmed(FM.Plt_Opciones(36)), y, 0)
                End If

                ' The price is converted for each extra currency through LTmonedaCH, using the
                ' value DevMonedaValorcambioDeCobroDBL returns for that currency. Both conversions
                ' run even when their columns are hidden.
                Dim Xpr As Double = T.Item(4, i2).Value
                If FM.Plt_Opciones(30) = 1 Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Xpr, DecTot, 1), calcularmed(FM.Plt_Opciones(37)), y, 0)
                End If
                If moned = Mone.ToString Then
                    Dim Mon1 As Double = LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), Xpr, Monex1.ToString)
                    Dim Mon2 As Double = LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), Xpr, Monex2.ToString)

                    If FM.Plt_Opciones(12) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Mon1, DecTot, 1), calcularmed(FM.Plt_Opciones(14)), y, 0)
                    End If
                    If FM.Plt_Opciones(13) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(Mon2, DecTot, 1), calcularmed(FM.Plt_Opciones(15)), y, 0)
                    End If
                End If

                If FM.Plt_Opciones(31) = 1 Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(T.Item(5, i2).Value, DecTot, 1), calcularmed(FM.Plt_Opciones(38)), y, 0)
                End If

                ' The discount prints only when the cell is numeric and above zero. The format
                ' "00.00" turns 5 into "05.00".
                If IsNumeric(T.Item(16, i2).Value) Then
                    If FM.Plt_Opciones(50) = 1 And CDbl(T.Item(16, i2).Value) > 0 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Format(CDbl(T.Item(16, i2).Value), "00.00"), calcularmed(FM.Plt_Opciones(51)), y, 0)
                    End If
                End If

                If FM.Plt_Opciones(32) = 1 Then
                    ' The row's tax name is matched against the first three tax names to print
                    ' Iva1 to Iva3. Any other value prints tax name 0.
                    Select Case T.Item(6, i2).Value
                        Case DevTaxNameSTR(1)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva1, calcularmed(FM.Plt_Opciones(39)), y, 0)
                        Case DevTaxNameSTR(2)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva2, calcularmed(FM.Plt_Opciones(39)), y, 0)
                        Case DevTaxNameSTR(3)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva3, calcularmed(FM.Plt_Opciones(39)), y, 0)
                        Case Else
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, DevTaxNameSTR(0), calcularmed(FM.Plt_Opciones(39)), y, 0)
                    End Select

                End If

                ' The lot, size and color line goes one step below the row and is cut to 90
                ' characters.
                If c <> "" Then
                    y = y - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(c, 90), calcularmed(FM.Plt_Opciones(35)), y, 0)
                End If


                ' The test runs after the row is drawn, so a row may already sit at or below 140.
                ' The continuation footer is then written 30 and 40 points lower.
                If y <= 140 Then
                    y = y - 30
                    cb.SetFontAndSize(bf_helv_normal, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", x, y, 0)
                    y = y - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix 1.1.35, Impreso el " & Today.Date, x, y, 0)
                    ' The open text block is closed before the page changes and reopened on the
                    ' new page, keeping BeginText and EndText paired per page.
                    cb.EndText()
                    doc.NewPage()
                    cb.BeginText()
                    pag = pag + 1
                    x = 15
                    ' Continuation pages restart from the top with a compact company header and
                    ' the column headings only. They carry no logo, client block or notice.
                    y = PageSize.A4.Height
                    '-----------------------------
                    cb.SetColorFill(BaseColor.BLACK)

                    y = y - 40

                    cb.SetFontAndSize(bf_helv_bold, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, x + 20, y, 0)
                    cb.SetFontAndSize(bf_helv_normal, 7)
                    y = y - 8

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString + " " + RifEmpresa.ToString, x + 20, y, 0)
                    y = y - 8

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, x + 20, y, 0)
                    y = y - 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, x + 20, y, 0)
                    If FM.Plt_Opciones(8) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Presupuesto " + Ndoc1, anchopage - 30, y, 0)
                    End If

                    y = y - 8
                    cb.SetFontAndSize(bf_helv_normal, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha:" + FechaEmite, x + 20, y, 0)
                    cb.SetFontAndSize(bf_helv_normal, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & pag, anchopage - 30, y, 0)

                    y = y - 3
                    cb.SetLineWidth(1)
                    ' Here the 48-point box starts 3 below the date line and frames the five
                    ' company lines above it.
                    cb.Rectangle(x, y, anchopage - 30, 48)
                    cb.Stroke()

                    'Encabezados de la Mercancia
                    y = y - 10

                    '---------
                    cb.SetFontAndSize(bf_helv_bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(FM.Plt_Opciones(33)), y, 0)
                    If FM.Plt_Opciones(27) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(FM.Plt_Opciones(34)), y, 0)
                    End If
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(FM.Plt_Opciones(35)), y, 0)
                    If FM.Plt_Opciones(29) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, GarantiaCampo.ToString, calcularmed(FM.Plt_Opciones(36)), y, 0)

                    End If
                    If FM.Plt_Opciones(30) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & moned, calcularmed(FM.Plt_Opciones(37)), y, 0)
                    End If
                    If moned = Mone.ToString Then
                        If FM.Plt_Opciones(12) = 1 Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & Monex1.ToString, calcularmed(FM.Plt_Opciones(14)), y, 0)
                        End If
                        If FM.Plt_Opciones(13) = 1 Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & Monex2.ToString, calcularmed(FM.Plt_Opciones(15)), y, 0)
                        End If
                    End If
                    If FM.Plt_Opciones(31) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(FM.Plt_Opciones(38)), y, 0)
                    End If
                    If FM.Plt_Opciones(50) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(FM.Plt_Opciones(51)), y, 0)
                    End If

                    If FM.Plt_Opciones(32) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(FM.Plt_Opciones(39)), y, 0)
                    End If
                    y = y - 5
                    cb.SetLineWidth(1)
                    cb.Rectangle(x, y, anchopage - 30, 15)
                    cb.Stroke()

                    ' The headings switched to bold, so the row font is restored before the next
                    ' row. The decrement below then also places the first row of the new page.
                    cb.SetFontAndSize(bf_helv_normal, 7)
                End If
                y = y - 10
            Next
            '------------------------

            y = 140
            ' The totals always start at y 140 on the page where the rows ended. If the last row
            ' triggered a break, they land on a page holding only the repeated header.
            If FM.Plt_Opciones(4) = 1 Then
                cb.SetFontAndSize(bf_helv_normal, 6)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items " & i2, calcularmed(FM.Plt_Opciones(24)), y, 0)
                y = y - 15
            End If
            ' With width 595, 595 / 2 = 297.5 rounds to even, so calt is 298. This is the left
            ' edge of the totals column.
            Dim calt As Integer = anchopage / 2
            cb.SetFontAndSize(bf_helv_normal, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL " & moned, calt, y, 0)
            cb.SetFontAndSize(bf_helv_bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(SubTotal, DecTot, 1), anchopage - 30, y, 0)

            y = y - 3
            cb.SetLineWidth(1)
            ' x is moved to 10 only for this box, so it spans 10 to 575 like the total-in-words
            ' box. It is then restored to 15.
            x = x - 5
            cb.Rectangle(x, y, anchopage - 30, 14)
            cb.Stroke()
            x = x + 5

            y = y - 12
            ' Retencion IVA
            Dim RIvaY As Integer = y
            cb.SetFontAndSize(bf_helv_normal, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto " & IVApais.ToString & " a Retener " & moned & ": " & My_Formati(retencionIva, DecTot, 1), x, RIvaY, 0)
            RIvaY = RIvaY - 8
            'Retencion ISLR.
            cb.SetFontAndSize(bf_helv_normal, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto ISLR a Retener " & moned & ": " & My_Formati(retencionislr, DecTot, 1), x, RIvaY, 0)


            ' Each tax line prints only when its base is positive. Its box runs from calt - 6 =
            ' 292 with width 595 - 298 - 14 = 283, so every total box ends at 575.
            If bea > 0 Then
                cb.SetFontAndSize(bf_helv_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", calt, y, 0)
                cb.SetFontAndSize(bf_helv_normal, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(bea, DecTot, 1), anchopage - 30, y, 0)
                y = y - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(calt - 6, y, anchopage - calt - 14, 12)
                cb.Stroke()
                y = y - 10
            End If

            If b1a > 0 Then
                cb.SetFontAndSize(bf_helv_bold, 8)
                ' The label shows the rate Iva1 and the base b1a, and the right column shows the
                ' tax amount i1a.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1a, DecTot, 1), calt, y, 0)
                cb.SetFontAndSize(bf_helv_normal, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i1a, DecTot, 1), anchopage - 30, y, 0)
                y = y - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(calt - 6, y, anchopage - calt - 14, 12)
                cb.Stroke()
                y = y - 10
            End If

            If b2a > 0 Then
                cb.SetFontAndSize(bf_helv_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2a, DecTot, 1), calt, y, 0)
                cb.SetFontAndSize(bf_helv_normal, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i2a, DecTot, 1), anchopage - 30, y, 0)
                y = y - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(calt - 6, y, anchopage - calt - 14, 12)
                cb.Stroke()
                y = y - 10
            End If

            If b3a > 0 Then
                cb.SetFontAndSize(bf_helv_bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3a, DecTot, 1), calt, y, 0)
                cb.SetFontAndSize(bf_helv_normal, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i3a, DecTot, 1), anchopage - 30, y, 0)
                y = y - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(calt - 6, y, anchopage - calt - 14, 12)
                cb.Stroke()
                y = y - 10
            End If

            If b4a > 0 Then
                cb.SetFontAndSize(bf_helv_bold, 8)
                ' For b4a only the base amount is shown, labelled with tax name 5.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "B.I. " & DevTaxNameSTR(5), calt, y, 0)
                cb.SetFontAndSize(bf_helv_normal, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(b4a, DecTot, 1), anchopage - 30, y, 0)
                y = y - 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(calt - 6, y, anchopage - calt - 14, 12)
                cb.Stroke()
                y = y - 10
            End If

            'Total retenido=====================
            cb.SetFontAndSize(bf_helv_normal, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RETENIDO " & moned, calt, y, 0)
            cb.SetFontAndSize(bf_helv_bold, 9)
            ' The retained total is the sum of the two retention arguments. It is printed even
            ' when zero.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(retencionIva + retencionislr, DecTot, 1), anchopage - 30, y, 0)
            y = y - 2
            cb.SetLineWidth(0.5)
            cb.Rectangle(calt - 6, y, anchopage - calt - 14, 12)
            cb.Stroke()
            '=========================================

            'grafica la linea del total y los datos
            y = y - 14

            cb.SetFontAndSize(bf_helv_bold, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & moned, calt, y, 0)
            cb.SetFontAndSize(bf_helv_bold, 12)
            ' The grand total is the MontoApagar argument as passed; nothing here adds up the
            ' lines above.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(MontoApagar, DecTot, 1), anchopage - 30, y, 0)
            y = y - 3
            cb.SetLineWidth(1)
            cb.Rectangle(calt - 6, y, anchopage - calt - 14, 14)
            y = y - 12
            ' Stroke paints the rectangle path already built, so moving y before it does not move
            ' the box.
            cb.Stroke()

            y = y - 2

            If FM.Plt_Opciones(2) = 1 Then

                cb.SetFontAndSize(bf_helv_normal, 7)
                ' With option 2 the total is written out in words by Num2Text inside its own
                ' 12-point box.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Num2Text(MontoApagar), x + 5, y, 0)
                y = y - 3
                cb.SetLineWidth(0.5)
                x = x - 5
                cb.Rectangle(x, y, anchopage - 30, 12)
                cb.Stroke()
                y = y - 8
                x = x + 5
            End If

            ' The closing message prints in at most two lines of 115 characters, and anything
            ' beyond 230 is dropped. The empty check works as at the salesperson line.
            If MensajePre.ToString <> Nothing Then
                cb.SetFontAndSize(bf_helv_normal, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(MensajePre.ToString, 115), calcularmed(FM.Plt_Opciones(24)), y, 0)
                If MensajePre.Length > 115 Then
                    y = y - 8
                    cb.SetFontAndSize(bf_helv_normal, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(MensajePre.ToString, 116, 115), calcularmed(FM.Plt_Opciones(24)), y, 0)
                End If
            End If

            x = 0
            y = 20

            ' The text block must be closed before the document closes.
            cb.EndText()

            ' Close writes the PDF trailer; the FileStream, which the library leaves open, is
            ' closed after it. Until then the file is not a valid PDF.
            world.Flush()
            doc.Close()
            Archivo.Close()

            Return True
        Catch ex As Exception
            ' Cleanup runs only when the output file exists. It ends the text block, closes the
            ' document while ignoring any error from that close, releases the stream and deletes
            ' the file so no broken PDF is left.
            If IO.File.Exists(NombreArchivo) Then
                If doc.IsOpen Then
                    CerrarTexto(cb)
                    Try
                        doc.Close()
                    Catch ex4 As Exception

                    End Try
                End If
                If Archivo IsNot Nothing Then Archivo.Close()
                Try
                    IO.File.Delete(NombreArchivo)
                Catch ex2 As Exception

                End Try
            End If
            Return False
        Finally
            ' Only the references are dropped here; the stream is closed in the success and error
            ' paths above.
            cb = Nothing
            world = Nothing
            doc = Nothing
        End Try
    End Function

End Class
