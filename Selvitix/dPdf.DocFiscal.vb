' Builds a fiscal document PDF on A4 pages and writes it to NombreArchivo: an invoice, credit
' note, debit note or delivery note. The line items come from a DataGridView, and the header,
' customer and totals values come from the arguments. The method returns True on success. On
' failure it removes the partial file and returns False. Everything is drawn on the writer's
' direct content at absolute coordinates. cx and cy hold the pen position, and cy drops as each
' line is written. Column positions and optional columns come from DgGen.Plt_Opciones after
' CargarConfDoc has run, each position passed through calcularmed. When the item rows reach y 140,
' the page gets a continuation footer and the next page redraws the heading; the totals block is
' drawn once, from y 140 of the last page.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class dPdf


    ''' <summary>
    ''' eltip picks the title: 1 is a credit note, 2 a debit note, 3 a delivery note, and any other
    ''' value an invoice. Obji must be a DataGridView whose rows are the items, read by fixed column
    ''' indexes 0 to 27. BasesImpo and TaxAmount are read at indexes 0 to 4, so they need five
    ''' elements. BasesImpoThrids and TaxAmountThirds are read the same way, but only when
    ''' MontoTotalThirds is above zero.
    ''' </summary>
    Friend Function PDFDocFiscal(ByVal NombreArchivo As String, ByVal Ndoc1 As String, ByVal Ncontrol As String, ByVal eltip As Integer, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesImpoThrids As Double(), ByVal TaxAmountThirds As Double(), ByVal moned As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal nota1 As String, ByVal nota2 As String, ByVal NmontoIGTF As Double) As Boolean

        ' A4 with all four margins at zero; the text and the logo are both placed at absolute
        ' coordinates from the bottom-left corner of a page 595 by 842 points.
        Dim documento As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 0, 0, 0, 0)
        Dim archivodoc As iTextSharp.text.pdf.PdfWriter
        Dim Archivo As FileStream = Nothing
        Dim cb As PdfContentByte
        Dim Courier As BaseFont
        Dim Courier_Bold As BaseFont
        Dim Courier_BoldOblique As BaseFont

        ' cy moves down as lines are written, is reset at each new page, and is set to 140 for the
        ' totals block.
        Dim cx As Integer
        Dim cy As Integer
        ' Page counter printed after "Pagina:"; it starts at 1 and is raised at each page break in
        ' the row loop.
        Dim canti As Integer = 1

        Dim DgGen As New Facturacion

        Dim oGrid As DataGridView
        ' The cast and the CargarConfDoc call are outside the Try. If Obji is not a DataGridView,
        ' or loading the configuration throws, the exception reaches the caller instead of
        ' producing False.
        oGrid = CType(Obji, DataGridView)
        ' Must run before the first DgGen.Plt_Opciones read; the key is "LE" followed by ImpFact,
        ' so every column position and on/off switch read below follows this call and that global
        ' setting.
        DgGen.CargarConfDoc("LE" & Selvitix.ModMain.ImpFact.ToString)


        Try

            ' FileMode.Create replaces any existing file of the same name, and FileShare.None
            ' keeps other processes out until Archivo is closed.
            Archivo = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            archivodoc = iTextSharp.text.pdf.PdfWriter.GetInstance(documento, Archivo)

            documento.Open()

            ' Text calls on the direct content are valid only between BeginText and EndText. That
            ' is why the page break ends the text block before NewPage and opens a new one after
            ' it.
            cb = archivodoc.DirectContent
            documento.NewPage()
            cb.BeginText()

            cx = 15
            cy = iTextSharp.text.PageSize.A4.Height()
            ' A4 is 842 points high, so the company name baseline is at y 782, 15 points in from
            ' the left edge.
            cy = cy - 60

            Dim th As Integer = iTextSharp.text.PageSize.A4.Height()
            ' tw is 595 for A4; right-aligned heading text is anchored at tw - ancho_modi and
            ' totals amounts at tw - 30 = 565.
            Dim tw As Integer = iTextSharp.text.PageSize.A4.Width()

            ' Courier, Courier_Bold and Courier_BoldOblique hold Helvetica base fonts: normal,
            ' bold and bold again. The 12 passed here does not carry over, since SetFontAndSize
            ' sets the size on each use.
            Courier = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            Courier_Bold = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            Courier_BoldOblique = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont

            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(Courier_BoldOblique, 14)

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.NombreEmpresa.ToString, cx, cy, 0)

            ' Right edge for the title block, 20 points in from the page edge. It becomes 90 when
            ' the logo is drawn, so right-aligned text ends at x 505, just left of the logo that
            ' starts at tw - 85 = 510.
            Dim ancho_modi As Integer = 20

            ' The logo is drawn only when ImpPres is not "Tipo 1" and logo.png exists under the
            ' company's Servicios folder; otherwise nothing is drawn and ancho_modi stays 20.
            If Selvitix.ModMain.ImpPres.ToString <> "Tipo 1" Then
                If My.Computer.FileSystem.FileExists(Selvitix.ModMain.RutaMain.ToString & Selvitix.ModMain.EmpFolder & "Servicios\logo.png") = True Then
                    Dim png = iTextSharp.text.Image.GetInstance(Selvitix.ModMain.RutaMain.ToString & Selvitix.ModMain.EmpFolder & "Servicios\logo.png")

                    ' With cy at 782 the image, scaled to 70 by 70, covers y 722 to 792 and x 510
                    ' to 580, beside the company name.
                    png.SetAbsolutePosition(tw - 85, cy - 60)
                    png.ScaleAbsoluteHeight(70)
                    png.ScaleAbsoluteWidth(70)

                    documento.Add(png)
                    ancho_modi = 90
                End If
            End If

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(Courier, 8)
            ' Each company line moves the pen down by its own step (10, then 8, then 7) to suit
            ' font sizes 8 and 6; with no optional messages, the phone line lands at y 757.
            cy = cy - 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IDpais.ToString & " " & Selvitix.ModMain.RifEmpresa.ToString, cx, cy, 0)
            cy = cy - 8
            cb.SetFontAndSize(Courier, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.DirEmpresa.ToString, cx, cy, 0)
            cy = cy - 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.TelEmpresa.ToString, cx, cy, 0)

            ' Each optional message prints only when longer than one character and uses 7 points
            ' only when printed, so everything below moves up when a message is empty.
            If Selvitix.ModMain.MensajeInAlldocsFiscales.ToString.Length > 1 Then
                cy = cy - 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.MensajeInAlldocsFiscales.ToString, cx, cy, 0)
            End If

            If Selvitix.ModMain.mensajeOtro.ToString.Length > 1 Then
                cy = cy - 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.mensajeOtro.ToString, cx, cy, 0)
            End If

            If Selvitix.ModMain.MensajeINAlldocs.ToString.Length > 1 Then
                cy = cy - 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.MensajeINAlldocs.ToString, cx, cy, 0)
            End If

            Dim typn As String
            cy = cy - 10
            typn = "Factura "
            ' The same typn is reused on continuation pages and in the linked-invoice line for
            ' credit and debit notes.
            If eltip = 1 Then
                typn = "Nota de Crédito "
            ElseIf eltip = 2 Then
                typn = "Nota de Débito "
            ElseIf eltip = 3 Then
                typn = "Nota de Entrega "
            Else
                typn = "Factura "
            End If

            cb.SetFontAndSize(Courier_BoldOblique, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, typn & " " & Ndoc1, tw - ancho_modi, cy, 0)

            cy = cy - 10
            ' The control number line appears only when NControlft is non-empty, though the value
            ' printed is the Ncontrol argument; when shown it pushes the rest of the heading 8
            ' points lower.
            If Selvitix.ModMain.NControlft <> "" Then
                cb.SetFontAndSize(Courier_BoldOblique, 10)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Control Nro. " & Ncontrol, tw - ancho_modi, cy, 0)
                cy = cy - 8
            End If

            cb.SetFontAndSize(Courier, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, tw - ancho_modi, cy, 0)

            cy = cy - 10

            ' Credit and debit notes show the invoice they are linked to, from nota1 and nota2, in
            ' place of the payment terms. Other types show CREDITO when Cond_pago is True and
            ' CONTADO otherwise, followed by FechaVence.
            If eltip = 1 Or eltip = 2 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, typn & " Vinculada a la Factura " & nota1 & ", de Fecha: " & nota2, tw - ancho_modi, cy, 0)
            Else
                If Cond_pago = True Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CREDITO,   Vence: " & FechaVence, tw - ancho_modi, cy, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CONTADO,   Vence: " & FechaVence, tw - ancho_modi, cy, 0)
                End If
            End If

            cy = cy - 10
            cb.SetFontAndSize(Courier, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & canti, tw - ancho_modi, cy, 0)

            cy = cy - 20

            cb.SetFontAndSize(Courier, 7)
            ' Customer labels are right-aligned at calcularmed of option 22 plus 75, and their
            ' values are left-aligned at option 22 plus 80. Label and value therefore sit 5 units
            ' apart before calcularmed is applied. The salesperson pair uses the same scheme at
            ' 250 and 255.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)

            cb.SetFontAndSize(Courier_Bold, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)

            cy = cy - 10

            cb.SetFontAndSize(Courier, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.IDpais.ToString & ":", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)

            cb.SetFontAndSize(Courier_Bold, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)

            ' Visual Basic compares a String with Nothing as if it were an empty string, so both a
            ' null and an empty vendedor skip the salesperson line.
            If vendedor <> Nothing Then
                cb.SetFontAndSize(Courier_Bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(DgGen.Plt_Opciones(22) + 250), cy, 0)

                cb.SetFontAndSize(Courier, 9)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(DgGen.Plt_Opciones(22) + 255), cy, 0)

            End If

            cy = cy - 10

            cb.SetFontAndSize(Courier_Bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)
            cb.SetFontAndSize(Courier, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)

            cy = cy - 10

            cb.SetFontAndSize(Courier_Bold, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)
            cb.SetFontAndSize(Courier, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)

            ' The two steps, 25 points together, separate the customer block from the column
            ' titles.
            cy = cy - 5

            cy = cy - 20
            cb.SetFontAndSize(Courier_Bold, 7)

            ' Each column title and its row cells share one position: option 33 quantity, 34 code,
            ' 35 description, 36 GarantiaCampo, 37 price, 51 discount, 38 subtotal and 39 tax.
            ' Switches 27, 29, 30, 50, 31 and 32 set to 1 turn the optional columns on. A title
            ' and its cells must test the same switch or they will not line up.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(DgGen.Plt_Opciones(33)), cy, 0)
            If DgGen.Plt_Opciones(27) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(DgGen.Plt_Opciones(34)), cy, 0)
            End If
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(DgGen.Plt_Opciones(35)), cy, 0)
            If DgGen.Plt_Opciones(29) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.GarantiaCampo.ToString, calcularmed(DgGen.Plt_Opciones(36)), cy, 0)
            End If

            If DgGen.Plt_Opciones(30) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & moned, calcularmed(DgGen.Plt_Opciones(37)), cy, 0)
            End If
            If DgGen.Plt_Opciones(50) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(DgGen.Plt_Opciones(51)), cy, 0)
            End If
            If DgGen.Plt_Opciones(31) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(DgGen.Plt_Opciones(38)), cy, 0)
            End If
            If DgGen.Plt_Opciones(32) = 1 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.IVApais.ToString, calcularmed(DgGen.Plt_Opciones(39)), cy, 0)
            End If

            ' The box starts 5 points below the title baseline and is 15 high, so it encloses the
            ' titles; from x 15 it runs tw - 30 = 565 points to x 580.
            cy = cy - 5
            cb.SetLineWidth(1.0F)
            cb.Rectangle(cx, cy, tw - 30, 15)
            cb.Stroke()

            ' The first item row sits 10 points below the bottom of the title box.
            cy = cy - 10

            cb.SetFontAndSize(Courier, 7)

            Dim cuenta As Integer
            Dim prod_table As String

            ' One pass per grid row. After the loop, cuenta equals RowCount and is printed as the
            ' item count, so an empty grid draws no rows and prints 0.
            For cuenta = 0 To oGrid.RowCount - 1

                Dim s3 As String = ""
                ' The (**) marker goes before the quantity only when there is a third-party total
                ' and column 27 evaluates to 1 through Val. The matching footnote after the loop
                ' uses the same MontoTotalThirds test.
                If MontoTotalThirds > 0 Then
                    If Val(oGrid(27, cuenta).Value) = 1 Then
                        s3 = "(**) "
                    End If
                End If


                Dim prdcode As String = ""
                ' With option 49 set, column 6 is appended to the quantity after two spaces, and
                ' the whole text is right-aligned at the quantity position.
                If DgGen.Plt_Opciones(49) = 1 Then
                    prdcode = "  " & oGrid(6, cuenta).Value
                End If

                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, s3 & oGrid(0, cuenta).Value & prdcode, calcularmed(DgGen.Plt_Opciones(33)), cy, 0)
                If DgGen.Plt_Opciones(27) = 1 Then
                    ' The code column shows at most the first 15 characters of column 1.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Left(oGrid(1, cuenta).Value, 15), calcularmed(DgGen.Plt_Opciones(34)), cy, 0)
                End If

                Dim s2 As String = ""
                ' s2 collects an extra detail line printed under the row further down. It gets a
                ' lot number when columns 18 and 19 both have text, and size and colour when
                ' columns 20 and 21 both evaluate to non-zero numbers. Either part may be absent.
                If CStr(oGrid(18, cuenta).Value) <> "" And CStr(oGrid(19, cuenta).Value) <> "" Then
                    s2 = "Lote Nro. " & oGrid(18, cuenta).Value & "-" & oGrid(19, cuenta).Value

                End If
                If Val(oGrid(20, cuenta).Value) <> 0 And Val(oGrid(21, cuenta).Value) <> 0 Then
                    s2 = s2 & " Talla " & oGrid(20, cuenta).Value & ", Color " & oGrid(21, cuenta).Value
                End If

                prod_table = oGrid(2, cuenta).Value
                ' The description is cut into chunks of option 42 characters. The first chunk goes
                ' on the row line and, if the text is longer, the next chunk 10 points lower. With
                ' 40 and a 95-character text, characters 1 to 40 and 41 to 80 print and 81 to 95
                ' do not. The row's later cells are then drawn on the lowered line.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Left(prod_table, DgGen.Plt_Opciones(42)), calcularmed(DgGen.Plt_Opciones(35)), cy, 0)

                If prod_table.Length() > DgGen.Plt_Opciones(42) Then
                    cy = cy - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Mid(prod_table, DgGen.Plt_Opciones(42) + 1, DgGen.Plt_Opciones(42)), calcularmed(DgGen.Plt_Opciones(35)), cy, 0)
                End If




                If DgGen.Plt_Opciones(29) = 1 Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, oGrid(7, cuenta).Value, calcularmed(DgGen.Plt_Opciones(36)), cy, 0)
                End If

                ' Price, discount and subtotal are drawn only when the quantity in column 0 is
                ' above zero; rows with zero or negative quantity still get their tax label. CDbl
                ' throws on non-numeric text, which lands in the Catch and returns False.
                If CDbl(oGrid(0, cuenta).Value) > 0 Then
                    If DgGen.Plt_Opciones(30) = 1 Then
                        ' Row cells are formatted with Format and two fixed decimals, while the
                        ' totals below use My_Formati with DecTot.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format((Selvitix.ModMain.LTmonedaCH(MoneTCambio, oGrid(3, cuenta).Value, moned)), "#,##0.00"), calcularmed(DgGen.Plt_Opciones(37)), cy, 0)
                    End If

                    ' iu is the unit price from column 3. dcto starts as column 4, which is what
                    ' the subtotal cell shows when no discount applies.
                    Dim iu As Double = oGrid(3, cuenta).Value
                    Dim iu_fin As Double = iu

                    Dim dcto As Double = oGrid(4, cuenta).Value
                    ' The discount path runs only when column 16 is numeric, above zero and option
                    ' 50 is set. Example: iu 100, column 16 at 10 and quantity 3 give y1 = 10 and
                    ' iu_fin = 90 before LTmonedaCH. They also give dcto = (100 - 10) * 3 = 270,
                    ' which replaces the column 4 value. Each step passes through My_Formati with
                    ' DecTot.
                    If IsNumeric(oGrid(16, cuenta).Value) = True Then
                        If DgGen.Plt_Opciones(50) = 1 And CDbl(oGrid(16, cuenta).Value) > 0 Then


                            Dim iva As Double = oGrid(16, cuenta).Value
                            Dim y1 As Double = Selvitix.ModMain.My_Formati(iu * iva / 100, Selvitix.ModMain.DecTot, 0)
                            iu_fin = Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, iu - y1, moned), Selvitix.ModMain.DecTot, 0)

                            ' The discount cell shows the percentage and the discounted unit price
                            ' in size 5 to fit. The font returns to size 7 right after, so the
                            ' rest of the row is unaffected.
                            Dim x1 As String = Selvitix.ModMain.My_Formati(oGrid(16, cuenta).Value, Selvitix.ModMain.DecTot, 1) & "% " & Selvitix.ModMain.My_Formati(iu_fin, Selvitix.ModMain.DecTot, 1)

                            cb.SetFontAndSize(Courier, 5)
                            dcto = Selvitix.ModMain.My_Formati((iu - y1) * oGrid(0, cuenta).Value, Selvitix.ModMain.DecTot, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, x1, calcularmed(DgGen.Plt_Opciones(51)), cy, 0)
                            cb.SetFontAndSize(Courier, 7)
                        End If
                    End If

                    ' dcto is passed through LTmonedaCH here only; in the discount case it was
                    ' computed from the unconverted iu, so it is converted once.
                    If DgGen.Plt_Opciones(31) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format((Selvitix.ModMain.LTmonedaCH(MoneTCambio, dcto, moned)), "#,##0.00"), calcularmed(DgGen.Plt_Opciones(38)), cy, 0)
                    End If
                End If

                ' The row's tax name in column 5 is matched against DevTaxNameSTR(1) to (3), and
                ' the matching Iva1 to Iva3 is printed; any other name prints DevTaxNameSTR(0).
                If DgGen.Plt_Opciones(32) = 1 Then
                    If oGrid(5, cuenta).Value = Selvitix.ModMain.DevTaxNameSTR(1) Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.Iva1, calcularmed(DgGen.Plt_Opciones(39)), cy, 0)
                    ElseIf oGrid(5, cuenta).Value = Selvitix.ModMain.DevTaxNameSTR(2) Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.Iva2, calcularmed(DgGen.Plt_Opciones(39)), cy, 0)
                    ElseIf oGrid(5, cuenta).Value = Selvitix.ModMain.DevTaxNameSTR(3) Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.Iva3, calcularmed(DgGen.Plt_Opciones(39)), cy, 0)
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.DevTaxNameSTR(0), calcularmed(DgGen.Plt_Opciones(39)), cy, 0)
                    End If
                End If

                ' Lot, size and colour get their own line under the row, capped at 90 characters.
                If s2 <> "" Then
                    cy = cy - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Left(s2, 90), calcularmed(DgGen.Plt_Opciones(35)), cy, 0)
                End If
                ' Serials are listed only when Serfact and PREPARAsERIAL are both False and column
                ' 10 has text after Trim. Each "#" becomes two spaces. The text splits at 90
                ' characters into at most two lines, so anything past 180 characters is not
                ' printed.
                If Selvitix.ModMain.Serfact = False And Selvitix.ModMain.PREPARAsERIAL = False Then
                    If Trim(oGrid(10, cuenta).Value) <> Nothing Then
                        cy = cy - 10
                        Dim StrSerialx As String = "S/N: " & Replace(oGrid(10, cuenta).Value, "#", "  ")
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Left(StrSerialx, 90), calcularmed(DgGen.Plt_Opciones(35)), cy, 0)
                        If StrSerialx.Length > 90 Then
                            cy = cy - 10
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Mid(StrSerialx, 91, 90), calcularmed(DgGen.Plt_Opciones(35)), cy, 0)
                        End If
                    End If
                End If

                ' A page break happens after any row that leaves cy at or below 140. A
                ' continuation note and a printed-on line go 30 and 40 points lower, and the text
                ' block is closed. A new page is then started and its heading redrawn with canti
                ' raised by one.
                If cy <= 140 Then
                    cy = cy - 30
                    cb.SetFontAndSize(Courier, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", cx, cy, 0)
                    cy = cy - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Ejemplo Software - Selvitix 1.1.35, Impreso el " & Today.Date, cx, cy, 0)

                    cb.EndText()
                    documento.NewPage()
                    cb.BeginText()
                    REM posicion inicial de y nuevamente como si fuera nuevo Documento
                    canti = canti + 1
                    ' From here to the column-title box the code redraws the same heading items as
                    ' the first page. A change to one heading usually belongs in both places so
                    ' the pages stay alike.
                    cx = 15
                    cy = iTextSharp.text.PageSize.A4.Height()
                    cb.SetColorFill(BaseColor.BLACK)

                    cy = cy - 60
                    cb.SetColorFill(BaseColor.BLUE)

                    cb.SetFontAndSize(Courier_BoldOblique, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.NombreEmpresa.ToString, cx, cy, 0)
                    If Selvitix.ModMain.ImpPres.ToString <> "Tipo 1" Then
                        If My.Computer.FileSystem.FileExists(Selvitix.ModMain.RutaMain.ToString & Selvitix.ModMain.EmpFolder & "Servicios\logo.png") = True Then

                            Dim pngx = iTextSharp.text.Image.GetInstance(Selvitix.ModMain.RutaMain.ToString & Selvitix.ModMain.EmpFolder & "Servicios\logo.png")

                            ' Same placement as on the first page; ancho_modi keeps its first-page
                            ' value, and the same two conditions decide whether the logo is drawn.
                            pngx.SetAbsolutePosition(tw - 85, cy - 60)
                            pngx.ScaleAbsoluteHeight(70)
                            pngx.ScaleAbsoluteWidth(70)
                            documento.Add(pngx)

                        End If
                    End If
                    cb.SetColorFill(BaseColor.BLACK)

                    cb.SetFontAndSize(Courier, 8)

                    cy = cy - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IDpais.ToString & " " & Selvitix.ModMain.RifEmpresa.ToString, cx, cy, 0)
                    cy = cy - 8
                    cb.SetFontAndSize(Courier, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.DirEmpresa.ToString, cx, cy, 0)
                    cy = cy - 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.TelEmpresa.ToString, cx, cy, 0)
                    If Selvitix.ModMain.MensajeInAlldocsFiscales.ToString.Length > 1 Then
                        cy = cy - 7
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.MensajeInAlldocsFiscales.ToString, cx, cy, 0)
                    End If
                    If Selvitix.ModMain.mensajeOtro.ToString.Length > 1 Then
                        cy = cy - 7
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.mensajeOtro.ToString, cx, cy, 0)
                    End If
                    If Selvitix.ModMain.MensajeINAlldocs.ToString.Length > 1 Then
                        cy = cy - 7
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.MensajeINAlldocs.ToString, cx, cy, 0)
                    End If


                    cy = cy - 10


                    cb.SetFontAndSize(Courier_BoldOblique, 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, typn & " " & Ndoc1, tw - ancho_modi, cy, 0)


                    cy = cy - 10
                    If Selvitix.ModMain.NControlft <> "" Then
                        cb.SetFontAndSize(Courier_BoldOblique, 10)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Control N. " & Ncontrol, tw - ancho_modi, cy, 0)
                        cy = cy - 8
                    End If

                    cb.SetFontAndSize(Courier, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, tw - ancho_modi, cy, 0)

                    cy = cy - 10

                    ' Same choice as on the first page with the test written the other way round:
                    ' types other than 1 and 2 show the payment terms.
                    If eltip <> 1 And eltip <> 2 Then
                        If Cond_pago = True Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CREDITO,   Vence: " & FechaVence, tw - ancho_modi, cy, 0)
                        Else
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CONTADO,   Vence: " & FechaVence, tw - ancho_modi, cy, 0)
                        End If
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, typn & " Vinculada a la Factura " & nota1 & ", de Fecha: " & nota2, tw - ancho_modi, cy, 0)
                    End If
                    cy = cy - 10
                    cb.SetFontAndSize(Courier, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & canti, tw - ancho_modi, cy, 0)

                    cy = cy - 20

                    cb.SetFontAndSize(Courier, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)

                    cb.SetFontAndSize(Courier_Bold, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)

                    cy = cy - 10

                    cb.SetFontAndSize(Courier, 7)

                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.IDpais.ToString & ":", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)

                    cb.SetFontAndSize(Courier_Bold, 9)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)


                    If vendedor <> Nothing Then
                        cb.SetFontAndSize(Courier_Bold, 8)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(DgGen.Plt_Opciones(22) + 250), cy, 0)
                        cb.SetFontAndSize(Courier, 9)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(DgGen.Plt_Opciones(22) + 255), cy, 0)
                    End If

                    cy = cy - 10

                    cb.SetFontAndSize(Courier_Bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)
                    cb.SetFontAndSize(Courier, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)

                    cy = cy - 10

                    cb.SetFontAndSize(Courier_Bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(DgGen.Plt_Opciones(22) + 75), cy, 0)
                    cb.SetFontAndSize(Courier, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(DgGen.Plt_Opciones(22) + 80), cy, 0)

                    cy = cy - 5

                    cy = cy - 20

                    cb.SetFontAndSize(Courier_Bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(DgGen.Plt_Opciones(33)), cy, 0)
                    If DgGen.Plt_Opciones(27) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(DgGen.Plt_Opciones(34)), cy, 0)
                    End If

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(DgGen.Plt_Opciones(35)), cy, 0)

                    If DgGen.Plt_Opciones(29) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.GarantiaCampo.ToString, calcularmed(DgGen.Plt_Opciones(36)), cy, 0)
                    End If
                    If DgGen.Plt_Opciones(30) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " & moned, calcularmed(DgGen.Plt_Opciones(37)), cy, 0)
                    End If

                    If DgGen.Plt_Opciones(31) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(DgGen.Plt_Opciones(38)), cy, 0)
                    End If
                    If DgGen.Plt_Opciones(50) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(DgGen.Plt_Opciones(51)), cy, 0)
                    End If
                    If DgGen.Plt_Opciones(32) = 1 Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.IVApais.ToString, calcularmed(DgGen.Plt_Opciones(39)), cy, 0)
                    End If

                    cy = cy - 5
                    cb.SetLineWidth(1.0F)
                    cb.Rectangle(cx, cy, tw - 30, 15)
                    cb.Stroke()
                    ' Returns to the row font size after the bold titles; the loop's last step
                    ' then moves the pen to the first row of the new page.
                    cb.SetFontAndSize(Courier, 7)
                End If

                ' Every row ends here by moving 10 points down for the next one, whether or not a
                ' page break happened.
                cy = cy - 10
            Next

            ' The footnote for the (**) marker goes just under the last row, only when rows could
            ' have carried that marker.
            Dim s1 As String = "(**)  Operación realizada por cuenta de terceros"
            If MontoTotalThirds > 0 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, s1, calcularmed(DgGen.Plt_Opciones(33)), cy, 0)
                cy = cy - 10
            End If

            ' The totals block starts at y 140 on the last page, whatever height the rows stopped
            ' at. This band is what the row loop's break threshold of 140 sets aside.
            cy = 140
            ' Option 4 turns on the item count, placed at option 24 and printed from cuenta, the
            ' number of rows processed.
            If DgGen.Plt_Opciones(4) = 1 Then
                cb.SetFontAndSize(Courier, 6)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items " & CStr(cuenta), calcularmed(DgGen.Plt_Opciones(24)), cy, 0)
                cy = cy - 10
            End If


            ' tw / 2 is 297.5, and assigning it to an Integer rounds to the even 298. Labels
            ' therefore start at x 298, and each boxed total row starts at 292 with width 595 -
            ' 298 - 14 = 283, ending at 575.
            Dim mitadhoz As Integer = tw / 2

            cb.SetFontAndSize(Courier, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL " & moned.ToString, mitadhoz, cy, 0)
            cb.SetFontAndSize(Courier_Bold, 9)

            ' Each totals amount is right-aligned at tw - 30 = 565, after going through LTmonedaCH
            ' with the exchange rate and then My_Formati with DecTot.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, SubTotal, moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
            cy = cy - 3
            cb.SetLineWidth(1.0F)
            ' cx is moved 5 left only so the full-width subtotal box starts at x 10; it is
            ' restored before the next line is drawn.
            cx = cx - 5
            cb.Rectangle(cx, cy, tw - 30, 14)
            cb.Stroke()

            cy = cy - 12

            cx = cx + 5
            cb.SetFontAndSize(Courier_Bold, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DESCUENTOS " & prdes & " %", mitadhoz, cy, 0)
            cb.SetFontAndSize(Courier, 8)

            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, Tot_Desc, moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
            ' Boxed rows follow a fixed rhythm: 2 points down to the box bottom, a 12-high box
            ' around the text, then 10 more to the next baseline, 12 points per row.
            cy = cy - 2

            cb.SetLineWidth(0.5F)
            cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
            cb.Stroke()

            cy = cy - 10
            cb.SetFontAndSize(Courier_Bold, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RECARGOS " & prRec & " %", mitadhoz, cy, 0)
            cb.SetFontAndSize(Courier, 8)

            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, Tot_Recargo, moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
            cy = cy - 2
            cb.SetLineWidth(0.5F)
            cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
            cb.Stroke()

            cy = cy - 10

            Dim l As Byte
            ' BasesImpo index 4 prints as TOTAL EXENTO. Indexes 0, 1 and 2 pair with Iva1, Iva2,
            ' Iva3 and the TaxAmount at the same index. Index 3 is labelled with DevTaxNameSTR(4)
            ' and shows only its base. Each row appears only when its base is above zero.
            l = 4 'todos los exentos
            If BasesImpo(l) > 0 Then

                cb.SetFontAndSize(Courier_Bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", mitadhoz, cy, 0)

                cb.SetFontAndSize(Courier, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpo(l), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
                cy = cy - 2
                cb.SetLineWidth(0.5F)
                cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                cb.Stroke()

                cy = cy - 10
            End If

            Dim t As Byte
            t = 0
            If BasesImpo(t) > 0 Then
                cb.SetFontAndSize(Courier_Bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IVApais.ToString & " " & Selvitix.ModMain.Iva1 & " % Sobre B.I. " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpo(t), moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)
                cb.SetFontAndSize(Courier, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, TaxAmount(t), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
                cy = cy - 2
                cb.SetLineWidth(0.5F)
                cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                cb.Stroke()

                cy = cy - 10
            End If

            Dim q As Byte
            q = 1
            If BasesImpo(q) > 0 Then

                cb.SetFontAndSize(Courier_Bold, 8)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IVApais.ToString & " " & Selvitix.ModMain.Iva2 & " % Sobre B.I. " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpo(q), moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)

                cb.SetFontAndSize(Courier, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, TaxAmount(q), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
                cy = cy - 2
                cb.SetLineWidth(0.5F)
                cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                cb.Stroke()

                cy = cy - 10
            End If

            Dim p As Byte
            p = 2
            If BasesImpo(p) > 0 Then
                cb.SetFontAndSize(Courier_Bold, 8)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IVApais.ToString & " " & Selvitix.ModMain.Iva3 & " % Sobre B.I. " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpo(p), moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)

                cb.SetFontAndSize(Courier, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, TaxAmount(p), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
                cy = cy - 2
                cb.SetLineWidth(0.5F)
                cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                cb.Stroke()

                cy = cy - 10
            End If

            Dim TE As Byte
            TE = 3
            If BasesImpo(TE) > 0 Then
                cb.SetFontAndSize(Courier_Bold, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & Selvitix.ModMain.DevTaxNameSTR(4), mitadhoz, cy, 0)

                cb.SetFontAndSize(Courier, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpo(TE), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
                cy = cy - 2
                cb.SetLineWidth(0.5F)
                cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                cb.Stroke()

                cy = cy - 10
            End If

            '-----------------------TOTALES POR CUENTA Y ORDEN DE TERCEROS-------------------------------
            If MontoTotalThirds > 0 Then
                ' The third-party block opens with the own total MontoTotalPropio. Then come the
                ' BasesImpoThrids rows in the same index order as the own ones, in size 7 with
                ' 8-point steps instead of 10.
                cb.SetFontAndSize(Courier_Bold, 6)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, MontoTotalPropio, moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)

                cy = cy - 9
                Dim TEf As Byte
                TEf = 4 'todos los exentos
                If BasesImpoThrids(TEf) > 0 Then

                    cb.SetFontAndSize(Courier_Bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", mitadhoz, cy, 0)

                    cb.SetFontAndSize(Courier, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpoThrids(TEf), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)

                    cy = cy - 2
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                    cb.Stroke()

                    cy = cy - 8

                End If
                TEf = 0
                If BasesImpoThrids(TEf) > 0 Then
                    cb.SetFontAndSize(Courier_Bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IVApais.ToString & " " & Selvitix.ModMain.Iva1 & " % Sobre B.I. " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpoThrids(TEf), moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)
                    cb.SetFontAndSize(Courier, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, TaxAmountThirds(TEf), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)

                    cy = cy - 2
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                    cb.Stroke()

                    cy = cy - 8
                End If
                TEf = 1
                If BasesImpoThrids(TEf) > 0 Then

                    cb.SetFontAndSize(Courier_Bold, 7)

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IVApais.ToString & " " & Selvitix.ModMain.Iva2 & " % Sobre B.I. " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpoThrids(TEf), moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)

                    cb.SetFontAndSize(Courier, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, TaxAmountThirds(TEf), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)

                    cy = cy - 2
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                    cb.Stroke()

                    cy = cy - 8
                End If
                TEf = 2
                If BasesImpoThrids(TEf) > 0 Then
                    cb.SetFontAndSize(Courier_Bold, 7)

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Selvitix.ModMain.IVApais.ToString & " " & Selvitix.ModMain.Iva3 & " % Sobre B.I. " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpoThrids(TEf), moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)
                    cb.SetFontAndSize(Courier, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, TaxAmountThirds(TEf), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)

                    cy = cy - 2
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                    cb.Stroke()

                    cy = cy - 8
                End If
                TEf = 3
                If BasesImpoThrids(TEf) > 0 Then
                    cb.SetFontAndSize(Courier_Bold, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & Selvitix.ModMain.DevTaxNameSTR(4), mitadhoz, cy, 0)

                    cb.SetFontAndSize(Courier, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, BasesImpoThrids(TEf), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)

                    cy = cy - 2
                    cb.SetLineWidth(0.5F)
                    cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                    cb.Stroke()

                    cy = cy - 8
                End If
                ' Closes the block with the third-party total; together with MontoTotalPropio it
                ' makes the general total drawn below.
                cb.SetFontAndSize(Courier_Bold, 6)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total por cuenta de Terceros " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, MontoTotalThirds, moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)
                cy = cy - 9


            End If

            ' The IGTF row appears only when NmontoIGTF is positive. Its label shows NmontoIGTF as
            ' the base, and the amount comes from DevCalculoTotalIGTF; both are converted with the
            ' exchange rate. The 3% in the label is fixed text, not read from the calculation.
            If NmontoIGTF > 0 Then
                cb.SetFontAndSize(Courier_Bold, 8)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "IGTF 3% % Sobre B.I. " & Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, NmontoIGTF, moned), Selvitix.ModMain.DecTot, 1), mitadhoz, cy, 0)

                cb.SetFontAndSize(Courier, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, Selvitix.ModMain.DevCalculoTotalIGTF(NmontoIGTF), moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
                cy = cy - 2
                cb.SetLineWidth(0.5F)
                cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 12)
                cb.Stroke()

                cy = cy - 10
            End If

            cy = cy - 3
            cb.SetFontAndSize(Courier_Bold, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL GENERAL " & moned, mitadhoz, cy, 0)

            cb.SetFontAndSize(Courier_Bold, 12)

            ' The general total adds the own and third-party totals first, then converts the sum
            ' once.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Selvitix.ModMain.My_Formati(Selvitix.ModMain.LTmonedaCH(MoneTCambio, MontoTotalPropio + MontoTotalThirds, moned), Selvitix.ModMain.DecTot, 1), tw - 30, cy, 0)
            cy = cy - 3

            ' A heavier 1-point box, 14 high, surrounds the general total; lowering cy before
            ' Stroke does not move the rectangle already added to the path.
            cb.SetLineWidth(1.0F)
            cb.Rectangle(mitadhoz - 6, cy, tw - mitadhoz - 14, 14)
            cy = cy - 12
            cb.Stroke()

            cy = cy - 2
            ' When the document currency differs from the national currency Mone, a note gives the
            ' unconverted sum in Mone. It uses the internal rate of Monex1 when moned equals
            ' Monex1, and of Monex2 for any other currency.
            If moned <> Selvitix.ModMain.Mone.ToString Then
                cy = cy - 6


                cb.SetFontAndSize(Courier_Bold, 6)
                If moned = Selvitix.ModMain.Monex1.ToString Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Selvitix.ModMain.Mone.ToString & " " & Format((MontoTotalPropio + MontoTotalThirds), "#,##0.00") & " Calculado en Base a " & Selvitix.ModMain.Mone.ToString & " " & Selvitix.ModMain.DevMonedaValorcambioInternaDBL(Selvitix.ModMain.Monex1.ToString) & " Por " & moned, calcularmed(DgGen.Plt_Opciones(24)), cy, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Selvitix.ModMain.Mone.ToString & " " & Format((MontoTotalPropio + MontoTotalThirds), "#,##0.00") & " Calculado en Base a " & Selvitix.ModMain.Mone.ToString & " " & Selvitix.ModMain.DevMonedaValorcambioInternaDBL(Selvitix.ModMain.Monex2.ToString) & " Por " & moned, calcularmed(DgGen.Plt_Opciones(24)), cy, 0)
                End If

            End If

            ' Option 2 adds the total in words, from Num2Text on the converted total, inside a
            ' full-width box drawn with the same temporary cx shift as the subtotal box.
            If DgGen.Plt_Opciones(2) = 1 Then
                cb.SetFontAndSize(Courier, 7)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Selvitix.ModMain.Num2Text(Selvitix.ModMain.LTmonedaCH(MoneTCambio, MontoTotalPropio + MontoTotalThirds, moned)), cx + 5, cy, 0)
                cy = cy - 3
                cb.SetLineWidth(0.5F)
                cx = cx - 5
                cb.Rectangle(cx, cy, tw - 30, 12)
                cb.Stroke()
                cy = cy - 8
                cx = cx + 5
            End If

            ' The closing message prints only when non-empty, since Nothing compares equal to an
            ' empty string, and splits at 115 characters into at most two lines.
            If Selvitix.ModMain.MensajeEnFacturayNotas.ToString <> Nothing Then
                cb.SetFontAndSize(Courier, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Left(Selvitix.ModMain.MensajeEnFacturayNotas.ToString, 115), calcularmed(DgGen.Plt_Opciones(24)), cy, 0)

                If Selvitix.ModMain.MensajeEnFacturayNotas.Length > 115 Then
                    cy = cy - 8
                    cb.SetFontAndSize(Courier, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Mid(Selvitix.ModMain.MensajeEnFacturayNotas.ToString, 116, 115), calcularmed(DgGen.Plt_Opciones(24)), cy, 0)
                End If
            End If

            cx = 0
            cy = 20

            ' The text block must be closed before Close, which finishes writing the file; the
            ' FileStream, which the library leaves open, is closed after it.
            cb.EndText()
            archivodoc.Flush()
            documento.Close()
            Archivo.Close()


            Return True
        Catch ex As Exception
            ' Cleanup runs only if the file was created. If the document is still open,
            ' CerrarTexto is called on cb and the document closed, then the stream is closed and
            ' the partial file deleted. A failed delete is ignored, so the method still returns
            ' False.
            If File.Exists(NombreArchivo) Then
                If documento.IsOpen() Then
                    CerrarTexto(cb)
                    documento.Close()
                End If
                If Archivo IsNot Nothing Then Archivo.Close()

                Try
                    File.Delete(NombreArchivo)
                Catch exx As Exception
                End Try
            End If
            Return False
        Finally
            ' Finally runs on both paths, after the return value has been chosen, and only drops
            ' the references.
            cb = Nothing
            archivodoc = Nothing
            documento = Nothing

        End Try

    End Function



End Class
