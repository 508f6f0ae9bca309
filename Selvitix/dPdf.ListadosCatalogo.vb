' Builds two kinds of A4 PDF reports from a DataGridView with iTextSharp, writing text straight
' onto the writer's direct content at absolute coordinates that fall from the top of the page.
' PDFListadosFiles prints chosen grid columns as a table, one line per row. PDFCatalogoFiles
' prints each row as a catalog entry with a picture, grouped under department headings. Both draw
' the same company header on every page, start a new page once the vertical position reaches 100
' points, and finish with a rule and footer. On an exception inside the Try, the partly written
' file is closed and deleted and False is returned.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class dPdf


    ''' <summary>
    ''' Writes the grid as a columnar listing. matrices holds the grid column indexes to print,
    ''' msizes the maximum characters kept per cell, maligment the alignment (0 left, anything else
    ''' right) and mcurrent the horizontal step added before each column. All four are indexed by
    ''' the same position, so the other three need at least as many entries as matrices. Returns
    ''' True only when the file was written and closed.
    ''' </summary>
    Friend Function PDFListadosFiles(ByVal landscape As Boolean, _
                                ByVal NombreArchivo As String, _
                                ByVal Obji As Object, _
                                ByVal ititulo As String, _
                                ByVal ititulo1 As String, _
                                ByVal tamañoletra1 As Integer, _
                                ByVal tamañoletra2 As Integer, _
                                ByVal matrices() As Integer, _
                                ByVal msizes() As Integer, _
                                ByVal maligment() As Integer, _
                                ByVal mcurrent() As Integer) As Boolean


        PDFListadosFiles = False

        Dim Mydoc As New Document()

        ' Rotating A4 swaps its sides, giving an 842 by 595 point landscape page instead of 595 by
        ' 842.
        If landscape Then
            Mydoc.SetPageSize(PageSize.A4.Rotate)
        Else
            Mydoc.SetPageSize(PageSize.A4)
        End If

        Dim instance As PdfWriter
        Dim Archivo As FileStream = Nothing
        Dim cb As PdfContentByte
        Dim bf1, bf2, bf3 As BaseFont


        Dim alt As Integer
        Dim ancho As Integer
        Dim posY As Integer
        Dim posX As Integer
        Dim pagina As Integer


        Dim dtlistados As DataGridView
        Dim rowall As Integer
        Dim columall As Integer

        pagina = 1


        ' Obji has to be a DataGridView; any other type fails this late-bound conversion before
        ' the Try, so the caller gets the exception instead of False.
        dtlistados = Obji

        Try
            ' FileMode.Create overwrites an existing file of the same name. FileShare.None keeps
            ' other processes out until the stream is closed.
            Archivo = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            instance = PdfWriter.GetInstance(Mydoc, Archivo)
            Mydoc.Open()
            ' All text goes through the direct content, so positions are absolute page coordinates
            ' with the origin at the bottom-left corner and y decreasing down the page.
            cb = instance.DirectContent

            Mydoc.NewPage()


            ' Text drawing must sit between BeginText and EndText; every page change below closes
            ' the block first and opens a new one after.
            cb.BeginText()

            posX = 15

            ' posY starts at the page height and only decreases; ancho is the page width, used to
            ' right-align the page number and date and to centre the title.
            If landscape Then
                posY = Math.Round(PageSize.A4.Rotate.Height)
                ancho = Math.Round(PageSize.A4.Rotate.Width)
            Else
                posY = Math.Round(PageSize.A4.Height)
                ancho = Math.Round(PageSize.A4.Width)
            End If

            ' Header trace for portrait: company name at 792, tax line at 782, address at 774,
            ' phone and page number at 767, date at 759, title at 739, column headers at 719,
            ' first data row at 709.
            posY = posY - 50

            ' Style 0 gives normal Helvetica for body text and style 1 bold for headings; only the
            ' BaseFont is kept because the direct content sets the size separately with
            ' SetFontAndSize.
            bf1 = FontFactory.GetFont("Helvetica", 12, 0).BaseFont
            bf2 = FontFactory.GetFont("Helvetica", 12, 1).BaseFont
            bf3 = FontFactory.GetFont("Helvetica", 12, 1).BaseFont
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(bf3, 14)
            cb.ShowTextAligned(0, NombreEmpresa.ToString(), posX, posY, 0)

            Dim RightoMargen As Integer
            RightoMargen = 40

            ' When the logo exists it is drawn 70 by 70 with its lower-left corner 95 points from
            ' the right edge and 60 below the company-name line. RightoMargen grows from 40 to 100
            ' so the right-aligned page number and date end left of it.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString + "logo.jpg") Then
                Dim objImage As Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString + "logo.jpg")
                objImage.SetAbsolutePosition(ancho - 95, posY - 60)
                objImage.ScaleAbsoluteHeight(70)
                objImage.ScaleAbsoluteWidth(70)
                Mydoc.Add(objImage)
                RightoMargen = 100
            End If


            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(bf1, 8)
            posY = posY - 10
            cb.ShowTextAligned(0, IDpais.ToString + " " + RifEmpresa.ToString(), posX, posY, 0)
            posY = posY - 8
            cb.SetFontAndSize(bf1, 6)
            cb.ShowTextAligned(0, DirEmpresa.ToString(), posX, posY, 0)
            posY = posY - 7
            cb.ShowTextAligned(0, TelEmpresa.ToString(), posX, posY, 0)

            cb.SetFontAndSize(bf1, 7)
            ' Alignment 2 right-aligns the text so it ends at ancho - RightoMargen; in portrait
            ' without a logo that is x = 555.
            cb.ShowTextAligned(2, "Pagina " & pagina, ancho - RightoMargen, posY, 0)
            posY = posY - 8
            ' Today.Date is turned into text with the current culture's date format.
            cb.ShowTextAligned(2, Today.Date(), ancho - RightoMargen, posY, 0)
            posY = posY - 20
            cb.SetFontAndSize(bf3, 10)
            cb.SetColorFill(BaseColor.BLUE)
            ' Alignment 1 centres the title on the page's horizontal midpoint.
            cb.ShowTextAligned(1, ititulo, ancho / 2, posY, 0)
            cb.SetColorFill(BaseColor.BLACK)
            posY = posY - 20

            ' DIBUJO DE LINEAS Y TITULOS
            Dim cantcolumnas As Integer
            Dim ci As Integer
            Dim cj As Integer
            ' UBound gives the last index, not the count; an empty matrices array gives -1 and
            ' every column loop is skipped.
            cantcolumnas = UBound(matrices)
            cb.SetFontAndSize(bf2, tamañoletra2)
            ' Column positions accumulate: each x is the previous x plus mcurrent(ci) + 2. For
            ' mcurrent = {40, 100, 60} the columns fall at 42, 144 and 206. A left-aligned column
            ' starts at its x, a right-aligned one ends there.
            posX = 0
            For ci = 0 To cantcolumnas

                posX = posX + (mcurrent(ci) + 2)
                If maligment(ci) = 0 Then
                    ' Left trims the header to msizes(ci) characters; a size longer than the text
                    ' leaves it whole.
                    cb.ShowTextAligned(0, Left(dtlistados.Columns(matrices(ci)).HeaderText, msizes(ci)), posX, posY, 0)
                Else
                    cb.ShowTextAligned(2, Left(dtlistados.Columns(matrices(ci)).HeaderText, msizes(ci)), posX, posY, 0)
                End If

            Next

            posY = posY - 10

            'DIBUJO DE LOS ARTICULOS

            cb.SetFontAndSize(bf1, tamañoletra1)
            ' Each grid row becomes one 10-point line, using the same x positions as the headers
            ' so the values line up beneath them.
            For cj = 0 To dtlistados.RowCount - 1

                posX = 0

                For ci = 0 To cantcolumnas
                    posX = posX + (mcurrent(ci) + 2)
                    If maligment(ci) = 0 Then
                        cb.ShowTextAligned(0, Left(CStr(dtlistados.Item(matrices(ci), cj).Value), msizes(ci)), posX, posY, 0)
                    Else
                        cb.ShowTextAligned(2, Left(CStr(dtlistados.Item(matrices(ci), cj).Value), msizes(ci)), posX, posY, 0)
                    End If
                Next

                posY = posY - 10

                ' The break test runs after each row. In portrait the first page takes rows from
                ' 709 down to 109, which is 61 rows, because the row drawn at 109 moves posY to
                ' 99.
                If posY <= 100 Then

                    ' posY is between 91 and 100 on entry, so the notice, company line and credit
                    ' line land between 56 and 80 points above the page bottom.
                    posY = posY - 20
                    posX = 15
                    cb.ShowTextAligned(0, "Continua en la siguiente pagina ... ", posX, posY, 0)

                    cb.ShowTextAligned(0, NombreEmpresa.ToString() + " " + RifEmpresa.ToString(), posX, posY - 8, 0)
                    cb.SetFontAndSize(bf1, 6)
                    cb.ShowTextAligned(0, "Sistemas DordaBex - Selvitix 1.1.35  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", posX, posY - 15, 0)

                    ' Closing the text block before NewPage and reopening it after keeps each
                    ' page's text operators balanced.
                    cb.EndText()
                    Mydoc.NewPage()

                    cb.BeginText()
                    pagina = pagina + 1


                    ' The new page repeats page one's header from the same height. posX is still
                    ' 15 from the notice above, which puts the company name where it was on page
                    ' one; ancho needs no reset because orientation does not change.
                    If landscape Then
                        posY = Math.Round(PageSize.A4.Rotate.Height)
                    Else
                        posY = Math.Round(PageSize.A4.Height)
                    End If

                    posY = posY - 50

                    cb.SetColorFill(BaseColor.BLUE)
                    cb.SetFontAndSize(bf3, 14)
                    cb.ShowTextAligned(0, NombreEmpresa.ToString(), posX, posY, 0)

                    If My.Computer.FileSystem.FileExists(RutaMain.ToString + "logo.jpg") Then
                        Dim objImage As Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString + "logo.jpg")
                        objImage.SetAbsolutePosition(ancho - 95, posY - 60)
                        objImage.ScaleAbsoluteHeight(70)
                        objImage.ScaleAbsoluteWidth(70)
                        Mydoc.Add(objImage)
                        RightoMargen = 100
                    End If

                    cb.SetColorFill(BaseColor.BLACK)

                    cb.SetFontAndSize(bf1, 8)
                    posY = posY - 10
                    cb.ShowTextAligned(0, IDpais.ToString + " " + RifEmpresa.ToString(), posX, posY, 0)
                    posY = posY - 8
                    cb.SetFontAndSize(bf1, 6)
                    cb.ShowTextAligned(0, DirEmpresa.ToString(), posX, posY, 0)
                    posY = posY - 7
                    cb.ShowTextAligned(0, TelEmpresa.ToString(), posX, posY, 0)


                    cb.SetFontAndSize(bf1, 7)
                    cb.ShowTextAligned(2, "Pagina " & pagina, ancho - RightoMargen, posY, 0)
                    posY = posY - 8
                    cb.ShowTextAligned(2, Today.Date(), ancho - RightoMargen, posY, 0)
                    posY = posY - 20
                    cb.SetFontAndSize(bf3, 10)
                    cb.SetColorFill(BaseColor.BLUE)
                    cb.ShowTextAligned(1, ititulo, ancho / 2, posY, 0)
                    cb.SetColorFill(BaseColor.BLACK)
                    posY = posY - 20

                    ' Headers are redrawn on every page in the bold font, and the body font is
                    ' restored afterwards so the next row prints in tamañoletra1.
                    cb.SetFontAndSize(bf2, tamañoletra2)
                    'DIBUJO DE LINEA Y TITULOS
                    posX = 0
                    For ci = 0 To cantcolumnas

                        posX = posX + (mcurrent(ci) + 3)
                        If maligment(ci) = 0 Then
                            cb.ShowTextAligned(0, Left(dtlistados.Columns(matrices(ci)).HeaderText, msizes(ci)), posX, posY, 0)
                        Else
                            cb.ShowTextAligned(2, Left(dtlistados.Columns(matrices(ci)).HeaderText, msizes(ci)), posX, posY, 0)
                        End If
                    Next

                    posY = posY - 10
                    cb.SetFontAndSize(bf1, tamañoletra1)

                End If

            Next


            ' After the last row, a 1-point-high rectangle stroked at width 1 draws a rule from x
            ' = 15, ancho - 35 wide, followed by the company line and the credit line.
            posX = 15
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetLineWidth(1)
            cb.Rectangle(posX, posY, ancho - 35, 1)
            cb.Stroke()
            posY = posY - 10
            cb.SetColorFill(BaseColor.BLACK)
            cb.ShowTextAligned(0, NombreEmpresa.ToString() + " " + RifEmpresa.ToString(), posX, posY, 0)
            cb.SetFontAndSize(bf1, 6)
            cb.ShowTextAligned(0, "Sistemas DordaBex - Selvitix 1.1.35  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", posX, posY - 8, 0)

            cb.EndText()
            ' The document must be closed before the stream so the end of the PDF is written into
            ' the file.
            instance.Flush()
            Mydoc.Close()
            Archivo.Close()

            Return True

        Catch Exception As Exception

            ' Cleanup runs only if the output file was created. An open document is passed with
            ' its content to CerrarTexto and then closed, and the stream is released before
            ' File.Delete removes the partial file, since it was opened with FileShare.None.
            If File.Exists(NombreArchivo) Then
                If Mydoc.IsOpen Then
                    CerrarTexto(cb)
                    Mydoc.Close()
                End If
                If Archivo IsNot Nothing Then Archivo.Close()
                File.Delete(NombreArchivo)
            End If

            Return False

        Finally
            ' Clearing the locals happens whether the method returns True or False.
            cb = Nothing
            instance = Nothing
            Mydoc = Nothing

        End Try

    End Function


    ''' <summary>
    ''' Writes the grid as a product catalog. matrices selects the grid columns that are searched
    ''' for the code, department, description, unit and price headers and that feed each item's
    ''' detail line. nMoney is printed before every price.
    ''' </summary>
    Friend Function PDFCatalogoFiles(ByVal landscape As Boolean, _
                                ByVal NombreArchivo As String, _
                                       ByVal nMoney As String, _
                                ByVal Obji As Object, _
                                ByVal ititulo As String, _
                                ByVal ititulo1 As String, _
                                ByVal matrices() As Integer, _
                                ByVal msizes() As Integer, _
                                ByVal maligment() As Integer, _
                                ByVal mcurrent() As Integer) As Boolean


        PDFCatalogoFiles = False

        Dim Mydoc As New Document()

        If landscape Then
            Mydoc.SetPageSize(PageSize.A4.Rotate)
        Else
            Mydoc.SetPageSize(PageSize.A4)
        End If

        Dim instance As PdfWriter
        Dim Archivo As FileStream = Nothing
        Dim cb As PdfContentByte
        Dim bf1, bf2, bf3 As BaseFont


        Dim alt As Integer
        Dim ancho As Integer
        Dim posY As Integer
        Dim posX As Integer
        Dim pagina As Integer


        Dim dtlistados As DataGridView
        Dim rowall As Integer
        Dim columall As Integer

        pagina = 1


        dtlistados = Obji

        Try
            Archivo = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            instance = PdfWriter.GetInstance(Mydoc, Archivo)
            Mydoc.Open()
            cb = instance.DirectContent

            Mydoc.NewPage()

            cb.BeginText()

            posX = 15

            If landscape Then
                posY = Math.Round(PageSize.A4.Rotate.Height)
                ancho = Math.Round(PageSize.A4.Rotate.Width)
            Else
                posY = Math.Round(PageSize.A4.Height)
                ancho = Math.Round(PageSize.A4.Width)
            End If

            ' The header is laid out exactly as in PDFListadosFiles; in portrait it ends with posY
            ' at 719 below the title.
            posY = posY - 50

            bf1 = FontFactory.GetFont("Helvetica", 12, 0).BaseFont
            bf2 = FontFactory.GetFont("Helvetica", 12, 1).BaseFont
            bf3 = FontFactory.GetFont("Helvetica", 12, 1).BaseFont
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(bf3, 14)
            cb.ShowTextAligned(0, NombreEmpresa.ToString(), posX, posY, 0)

            Dim RightoMargen As Integer
            RightoMargen = 40

            If My.Computer.FileSystem.FileExists(RutaMain.ToString + "logo.jpg") Then
                Dim objImage As Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString + "logo.jpg")
                objImage.SetAbsolutePosition(ancho - 95, posY - 60)
                objImage.ScaleAbsoluteHeight(70)
                objImage.ScaleAbsoluteWidth(70)
                Mydoc.Add(objImage)
                RightoMargen = 100
            End If


            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(bf1, 8)
            posY = posY - 10
            cb.ShowTextAligned(0, IDpais.ToString + " " + RifEmpresa.ToString(), posX, posY, 0)
            posY = posY - 8
            cb.SetFontAndSize(bf1, 6)
            cb.ShowTextAligned(0, DirEmpresa.ToString(), posX, posY, 0)
            posY = posY - 7
            cb.ShowTextAligned(0, TelEmpresa.ToString(), posX, posY, 0)

            cb.SetFontAndSize(bf1, 7)
            cb.ShowTextAligned(2, "Pagina " & pagina, ancho - RightoMargen, posY, 0)
            posY = posY - 8
            cb.ShowTextAligned(2, Today.Date(), ancho - RightoMargen, posY, 0)
            posY = posY - 20
            cb.SetFontAndSize(bf3, 10)
            cb.SetColorFill(BaseColor.BLUE)
            cb.ShowTextAligned(1, ititulo, ancho / 2, posY, 0)
            cb.SetColorFill(BaseColor.BLACK)
            posY = posY - 20


            ' DIBUJO DE LINEAS Y TITULOS
            Dim cantcolumnas As Integer
            Dim ci As Integer
            Dim cj As Integer
            Dim DeptoG As String


            ' These hold grid column indexes, not positions in matrices. A header that is never
            ' found leaves its index at the Integer default 0, so that role then reads the grid's
            ' first column.
            Dim ninformation As Integer
            Dim ndepartamento As Integer
            Dim nproducto As Integer
            Dim nunidad As Integer
            Dim nprecio As Integer

            Dim Imagen As String

            cantcolumnas = UBound(matrices)
            cb.SetFontAndSize(bf2, 7)
            posX = 0
            For ci = 0 To cantcolumnas

                ' Headers must match exactly, except the price, where any header beginning with
                ' Precio qualifies; if several columns match one role, the last one in matrices
                ' wins.
                If dtlistados.Columns(matrices(ci)).HeaderText = "Código" Then ninformation = matrices(ci)
                If dtlistados.Columns(matrices(ci)).HeaderText = "Departamento" Then ndepartamento = matrices(ci)
                If dtlistados.Columns(matrices(ci)).HeaderText = "Descripción" Then nproducto = matrices(ci)
                If dtlistados.Columns(matrices(ci)).HeaderText = "Unidad de Medida" Then nunidad = matrices(ci)
                If Left(dtlistados.Columns(matrices(ci)).HeaderText, 6) = "Precio" Then nprecio = matrices(ci)

            Next
            ' DeptoG holds the last department printed as a heading, so a heading appears only
            ' when the department differs from the one before. Rows not grouped by department get
            ' a new heading each time a department comes back.
            DeptoG = ""

            For cj = 0 To dtlistados.RowCount - 1

                posX = 15
                If DeptoG <> dtlistados.Item(ndepartamento, cj).Value Then
                    ' An empty department prints no heading and leaves DeptoG unchanged, so the
                    ' item falls under the previous heading.
                    If dtlistados.Item(ndepartamento, cj).Value <> "" Then
                        cb.SetColorFill(BaseColor.RED)
                        cb.SetFontAndSize(bf3, 12)
                        ' A heading takes 30 points: 15 above its text and 15 below it before the
                        ' item.
                        posY = posY - 15
                        cb.ShowTextAligned(0, dtlistados.Item(ndepartamento, cj).Value, posX, posY, 0)
                        posY = posY - 15
                        DeptoG = dtlistados.Item(ndepartamento, cj).Value
                    End If

                End If

                ' Each item's picture is looked up by its code in the company's Data folder. A
                ' missing picture falls back to a placeholder; if that is missing too, no image is
                ' drawn and the text starts at x = 15 instead of 80.
                Imagen = RutaMain.ToString + EmpFolder + "Data\" & dtlistados.Item(ninformation, cj).Value & ".jpg"

                If Not My.Computer.FileSystem.FileExists(Imagen) Then
                    Imagen = RutaLocal.ToString + EmpFolder + "Errores\ERRORIMAGEL.jpg"
                End If

                If My.Computer.FileSystem.FileExists(Imagen) Then
                    Dim objImage As Image = iTextSharp.text.Image.GetInstance(Imagen)
                    ' The 50 by 50 image is placed 38 points below the item's first text line, so
                    ' its top sits 12 points above that line.
                    objImage.SetAbsolutePosition(posX, posY - 38)
                    objImage.ScaleAbsoluteHeight(50)
                    objImage.ScaleAbsoluteWidth(50)
                    Mydoc.Add(objImage)
                    posX = 80
                End If

                cb.SetColorFill(BaseColor.BLACK)
                cb.SetFontAndSize(bf2, 10)
                ' Product line: description cut to 150 characters, a dash, then the unit cut to
                ' 20, in bold 10-point.
                cb.ShowTextAligned(0, Left(dtlistados.Item(nproducto, cj).Value, 150) + " - " + Left(dtlistados.Item(nunidad, cj).Value, 20), posX, posY, 0)
                posY = posY - 12
                cb.SetFontAndSize(bf1, 8)


                ' The detail line joins every selected column other than the description, price
                ' and code, skipping empty values and ending each with " - "; for department
                ' Bebidas and unit UND it reads "Bebidas - UND - ". It is cut to 180 characters.
                Dim descripcion As String
                descripcion = ""
                For ci = 0 To cantcolumnas
                    If matrices(ci) <> nproducto And matrices(ci) <> nprecio And matrices(ci) <> ninformation Then
                        If dtlistados.Item(matrices(ci), cj).Value <> "" Then
                            descripcion = descripcion & (dtlistados.Item(matrices(ci), cj).Value & " - ")
                        End If
                    End If
                Next
                cb.ShowTextAligned(0, Left(descripcion, 180), posX, posY, 0)

                ' Item trace from 689: product at 689, detail at 677, code and price at 667,
                ' separator at 652, next item at 637. Each item uses 52 points, plus 30 for a
                ' department heading.
                posY = posY - 10
                cb.SetFontAndSize(bf1, 8)
                cb.SetColorFill(BaseColor.GRAY)
                cb.ShowTextAligned(0, Left(dtlistados.Item(ninformation, cj).Value, 15), posX, posY, 0)
                cb.SetColorFill(BaseColor.BLUE)
                cb.SetFontAndSize(bf2, 10)
                ' Alignment 2 makes the price end at posX + 150, which is x = 230 with an image
                ' and 165 without.
                cb.ShowTextAligned(2, nMoney + " " + Left(dtlistados.Item(nprecio, cj).Value, 20), posX + 150, posY, 0)
                posY = posY - 15
                posX = 15
                cb.SetLineWidth(0.5)
                cb.SetColorStroke(BaseColor.GRAY)
                ' A zero-height rectangle stroked in gray at width 0.5 draws a thin separator from
                ' x = 15, ancho - 30 wide.
                cb.Rectangle(posX, posY, ancho - 30, 0)
                cb.Stroke()

                posY = posY - 15


                ' Same 100-point break as the listing, but tested only after a whole item, so an
                ' entry is never split across pages.
                If posY <= 100 Then

                    posY = posY - 20
                    posX = 15
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf1, 7)
                    cb.ShowTextAligned(0, "Continua en la siguiente pagina ... ", posX, posY, 0)

                    cb.ShowTextAligned(0, NombreEmpresa.ToString() + " " + RifEmpresa.ToString(), posX, posY - 8, 0)
                    cb.SetFontAndSize(bf1, 6)
                    cb.ShowTextAligned(0, "Sistemas DordaBex - Selvitix 1.1.35  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", posX, posY - 15, 0)

                    cb.EndText()
                    Mydoc.NewPage()

                    cb.BeginText()
                    pagina = pagina + 1

                    If landscape Then
                        posY = Math.Round(PageSize.A4.Rotate.Height)
                    Else
                        posY = Math.Round(PageSize.A4.Height)
                    End If

                    posY = posY - 50

                    ' posX is still 15 from the notice above, so the company name keeps its
                    ' page-one position.
                    cb.SetColorFill(BaseColor.BLUE)
                    cb.SetFontAndSize(bf3, 14)
                    cb.ShowTextAligned(0, NombreEmpresa.ToString(), posX, posY, 0)

                    If My.Computer.FileSystem.FileExists(RutaMain.ToString + "logo.jpg") Then
                        Dim objImage As Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString + "logo.jpg")
                        objImage.SetAbsolutePosition(ancho - 95, posY - 60)
                        objImage.ScaleAbsoluteHeight(70)
                        objImage.ScaleAbsoluteWidth(70)
                        Mydoc.Add(objImage)
                        RightoMargen = 100
                    End If

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf1, 8)
                    posY = posY - 10
                    cb.ShowTextAligned(0, IDpais.ToString + " " + RifEmpresa.ToString(), posX, posY, 0)
                    posY = posY - 8
                    cb.SetFontAndSize(bf1, 6)
                    cb.ShowTextAligned(0, DirEmpresa.ToString(), posX, posY, 0)
                    posY = posY - 7
                    cb.ShowTextAligned(0, TelEmpresa.ToString(), posX, posY, 0)


                    cb.SetFontAndSize(bf1, 7)
                    cb.ShowTextAligned(2, "Pagina " & pagina, ancho - RightoMargen, posY, 0)
                    posY = posY - 8
                    cb.ShowTextAligned(2, Today.Date(), ancho - RightoMargen, posY, 0)
                    posY = posY - 20
                    cb.SetFontAndSize(bf3, 10)
                    cb.SetColorFill(BaseColor.BLUE)
                    cb.ShowTextAligned(1, ititulo, ancho / 2, posY, 0)
                    cb.SetColorFill(BaseColor.BLACK)
                    ' Items on the new page start at 719 in portrait, like page one. No column
                    ' headers are printed here, and the next item resets posX to 15 and sets its
                    ' own fonts.
                    posY = posY - 20
                    cb.SetFontAndSize(bf2, 7)
                    posX = 0
                End If

            Next


            ' The closing rule and footer match the listing's. The company line is set to 7 points
            ' explicitly because the last item leaves bold 10-point active.
            posX = 15
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetLineWidth(1)
            cb.Rectangle(posX, posY, ancho - 35, 1)
            cb.Stroke()
            posY = posY - 10
            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(bf1, 7)
            cb.ShowTextAligned(0, NombreEmpresa.ToString() + " " + RifEmpresa.ToString(), posX, posY, 0)
            cb.SetFontAndSize(bf1, 6)
            cb.ShowTextAligned(0, "Sistemas DordaBex - Selvitix 1.1.35  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", posX, posY - 8, 0)

            cb.EndText()
            instance.Flush()
            Mydoc.Close()
            Archivo.Close()

            Return True

        Catch Exception As Exception

            ' Failure handling matches the listing: the partial file is closed and deleted, and
            ' False is returned instead of the exception.
            If File.Exists(NombreArchivo) Then
                If Mydoc.IsOpen Then
                    CerrarTexto(cb)
                    Mydoc.Close()
                End If
                If Archivo IsNot Nothing Then Archivo.Close()
                File.Delete(NombreArchivo)
            End If

            Return False

        Finally
            ' The locals are cleared on both the success and the failure path.
            cb = Nothing
            instance = Nothing
            Mydoc = Nothing

        End Try

    End Function


End Class
