' Draws two kinds of PDF with iTextSharp by placing text at absolute coordinates on the writer's
' direct content. The first is a paginated service order built from caller values, a template
' block of label and value pairs, and the rows of a grid. The second is a one-page payment receipt
' built from a tab-separated string. Both functions follow the same steps: open a FileStream, bind
' a PdfWriter, and draw a company header from shared members (NombreEmpresa, RifEmpresa,
' DirEmpresa, TelEmpresa, IDpais), with an optional logo. They then walk a running baseline down
' the page and close everything in order. On any exception they delete the partial file and return
' False. BeginText must come before every ShowTextAligned, and EndText must come before NewPage or
' Close.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class dPdf


    ''' <summary>
    ''' Writes a service order PDF to NombreArchivo and returns True on success, or False after any
    ''' exception inside the Try. Obji is cast to a DataGridView whose rows supply three columns:
    ''' column 0 is the description, column 1 is text appended after the amount, and column 2 is a
    ''' value converted to Double. nplantillatit and nplantilla are "|~|"-separated lists read in
    ''' parallel, and their entries 0 through 7 form label and value pairs.
    ''' </summary>
    Friend Function PDFOrdenServicio(ByVal NombreArchivo As String, ByVal Ndoc1 As String, ByVal nsujeto As String, ByVal cii As String, ByVal clinti As String, ByVal diri As String, ByVal tili As String, ByVal emailprov As String, ByVal ncontacto As String, ByVal nreferencia As String, ByVal ntiposervicio As String, ByVal nplantillatit As String, ByVal nplantilla As String, ByVal Obji As Object, ByVal MontoApagar As Double, moned As String, ByVal FechaEmite As String) As Boolean

        Dim DDoc As New Document(PageSize.A4, 0, 0, 0, 0)
        Dim WDoc As PdfWriter
        Dim Archivo As System.IO.FileStream = Nothing
        Dim CDoc As PdfContentByte
        Dim Font1 As BaseFont
        Dim Font2 As BaseFont
        Dim FontT As BaseFont
        Dim MenosP As Integer
        Dim LargoPag, Epos As Integer
        Dim NumPag As Integer = 1
        Dim gri As DataGridView
        ' The cast runs before the Try, so an Obji of another type raises InvalidCastException to
        ' the caller instead of returning False.
        gri = CType(Obji, DataGridView)
        Dim txt1() As String
        Dim txt2() As String
        ' Labels and values are split on the same separator, so index k of txt1 is the label for
        ' index k of txt2.
        txt1 = Split(nplantillatit & StrDup(10, "|~|"), "|~|")
        txt2 = Split(nplantilla & StrDup(10, "|~|"), "|~|")
        Try

            ' FileMode.Create overwrites an existing file, and FileShare.None keeps other handles
            ' out until Archivo is closed.
            Archivo = New System.IO.FileStream(NombreArchivo, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
            WDoc = PdfWriter.GetInstance(DDoc, Archivo)
            ' The writer is bound to the document before Open, and the text block opened below
            ' must stay open for every ShowTextAligned until its matching EndText.
            DDoc.Open()
            CDoc = WDoc.DirectContent
            DDoc.NewPage()
            CDoc.BeginText()
            MenosP = 15
            ' PDF coordinates start at the bottom-left, so Epos is a baseline that shrinks as the
            ' layout moves down. A4 is 842 points tall, giving a first baseline of 782.
            LargoPag = PageSize.A4.Height
            Epos = LargoPag - 60
            Dim anchoPagina As Integer = PageSize.A4.Height
            Dim AnPagH As Integer = PageSize.A4.Width
            ' All three fonts come from built-in Helvetica. Only the BaseFont is kept, and the
            ' size is set per line with SetFontAndSize.
            Font1 = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            Font2 = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            FontT = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            CDoc.SetColorFill(BaseColor.BLUE)
            CDoc.SetFontAndSize(FontT, 14)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), MenosP, Epos, 0)
            Dim movIzq As Integer = 20
            ' The logo is scaled into a 70 by 70 box with its lower-left corner at x 510 (595 -
            ' 85) and y 722 (782 - 60). movIzq grows from 20 to 90, so right-aligned header text
            ' ends at x 505 instead of 575 and stays clear of the image.
            If ImpPres.ToString <> "Tipo 1" Then
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                    Dim gif As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")

                    gif.SetAbsolutePosition(AnPagH - 85, Epos - 60)
                    gif.ScaleAbsoluteHeight(70)
                    gif.ScaleAbsoluteWidth(70)
                    DDoc.Add(gif)
                    movIzq = 90
                End If
            End If
            'Persona Emisora
            CDoc.SetColorFill(BaseColor.BLACK)
            CDoc.SetFontAndSize(Font1, 8)
            Epos = Epos - 10
            CDoc.ShowTextAligned(0, IDpais.ToString & " " & RifEmpresa.ToString, MenosP, Epos, 0)
            Epos = Epos - 8
            CDoc.SetFontAndSize(Font1, 6)


            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, MenosP, Epos, 0)
            Epos = Epos - 7
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(FontT, 12)
            ' Alignment 2 is ALIGN_RIGHT, so the text ends at the given x rather than starting
            ' there.
            CDoc.ShowTextAligned(2, "Orden de Servicio # " & Ndoc1, AnPagH - movIzq, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font1, 8)
            CDoc.ShowTextAligned(2, "Fecha: " & FechaEmite, AnPagH - movIzq, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font1, 6)
            CDoc.ShowTextAligned(2, "Pagina: " & NumPag, AnPagH - movIzq, Epos, 0)

            ' First-page baselines so far: company lines at 772, 764 and 757, order number at 747,
            ' date at 737 and page number at 727. The client block starts at 712.
            Epos = Epos - 15


            'Datos del Cliente
            CDoc.SetFontAndSize(Font1, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, nsujeto, MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 10)

            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & ": " & cii & " - " & clinti, MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", MenosP, Epos, 0)
            Epos = Epos - 8


            CDoc.SetFontAndSize(Font1, 8)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, MenosP, Epos, 0)


            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & emailprov, MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Persona de Contacto", MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, ncontacto, MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Referencia", MenosP, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, nreferencia, MenosP, Epos, 0)
            'DETALLES 
            Epos = Epos - 40
            MenosP = 15
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.SetFontAndSize(Font2, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Datos del " & ntiposervicio, MenosP, Epos, 0)
            Epos = Epos - 20
            CDoc.SetFontAndSize(Font2, 7)
            ' Labels are right-aligned to x 85 and values left-aligned from x 95, leaving a
            ' 10-point gutter between them.
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(0), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(0), MenosP + 80, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(1), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(1), MenosP + 80, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(2), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(2), MenosP + 80, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(3), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(3), MenosP + 80, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(4), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(4), MenosP + 80, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(5), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(5), MenosP + 80, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(6), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(6), MenosP + 80, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(7), MenosP + 70, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(7), MenosP + 80, Epos, 0)
            ' The detail heading falls at 454 and the first grid row at 439.
            Epos = Epos - 40
            MenosP = 15 'margen izqu
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.SetFontAndSize(Font2, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripciones y Observaciones", MenosP, Epos, 0)
            Epos = Epos - 15
            CDoc.SetFontAndSize(Font1, 7)


            'AQUI COMIENZA EL DETALLE
            Dim EstaLinea, I1 As Integer
            'Rev.20150207
            For I1 = 0 To gri.RowCount - 1
                ' Each row is drawn at the current Epos. The decrement at the end of the loop then
                ' moves down 10 for a one-line row or 20 for a two-line row.
                MenosP = 15
                Dim Conse As String
                ' An empty cell leaves Conse as Nothing, which Left, Len and Mid take as "".
                Conse = CType(gri.Item(0, I1).Value, String)
                CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Conse, 50), MenosP, Epos, 0)
                Dim EstaLineaQ As Integer = 0
                If Len(Conse) > 50 Then
                    ' Besides holding the second baseline, a nonzero EstaLineaQ tells the step at
                    ' the end of the loop that this row used two lines.
                    EstaLineaQ = Epos - 10
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(Conse, 51, 50), MenosP, EstaLineaQ, 0)
                End If
                ' The amount is right-aligned to the same x as the header's order number,
                ' formatted with DecTot decimals and followed by column 1 of the row.
                CDoc.ShowTextAligned(2, My_Formati(CType(gri.Item(2, I1).Value, Double), DecTot, 1) & " " & gri(1, I1).Value, AnPagH - movIzq, Epos, 0)
                ' The break test runs after the row is drawn, so a row at baseline 150 or lower
                ' still prints on the current page. With one-line rows, the first page holds rows
                ' at 439, 429 … 149, which is 30 rows, and the 30th triggers the break.
                If Epos <= 150 Then
                    Epos = Epos - 30
                    CDoc.SetFontAndSize(Font1, 8)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", MenosP, Epos, 0)
                    Epos = Epos - 10
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix 1.1.35, Impreso el " & Today.Date, MenosP, Epos, 0)

                    ' The text block is closed before NewPage and reopened right after, so each
                    ' page's content carries a matched BeginText/EndText pair.
                    CDoc.EndText()

                    DDoc.NewPage()
                    CDoc.BeginText()
                    NumPag = NumPag + 1
                    MenosP = 15
                    ' Later pages start the header at 802 (842 - 40), 20 points above the first
                    ' page, so every baseline is shifted up by 20 and the grid heading ends at
                    ' 459. The step at the end of the loop then puts the next row at 449, fitting
                    ' 31 one-line rows before the next break.
                    Epos = PageSize.A4.Height
                    CDoc.SetColorFill(BaseColor.BLACK)
                    Epos = Epos - 40
                    CDoc.SetColorFill(BaseColor.BLUE)
                    ' movIzq is reset because the logo test below is repeated for each new page
                    ' and may fail on its own.
                    movIzq = 20
                    CDoc.SetFontAndSize(FontT, 14)
                    CDoc.ShowTextAligned(0, NombreEmpresa.ToString(), MenosP, Epos, 0)
                    ' This repeats the first-page header, so a change to the header layout has to
                    ' be made in both places.
                    If ImpPres.ToString <> "Tipo 1" Then
                        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                            Dim gif2 As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                            gif2.SetAbsolutePosition(AnPagH - 85, Epos - 60)
                            gif2.ScaleAbsoluteHeight(70)
                            gif2.ScaleAbsoluteWidth(70)
                            DDoc.Add(gif2)
                            movIzq = 90
                        End If
                    End If
                    'Persona Emisora
                    CDoc.SetColorFill(BaseColor.BLACK)
                    CDoc.SetFontAndSize(Font1, 8)
                    Epos = Epos - 10
                    CDoc.ShowTextAligned(0, IDpais.ToString & " " & RifEmpresa.ToString, MenosP, Epos, 0)
                    Epos = Epos - 8
                    CDoc.SetFontAndSize(Font1, 6)

                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, MenosP, Epos, 0)
                    Epos = Epos - 7
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, MenosP, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(FontT, 12)
                    CDoc.ShowTextAligned(2, "Orden de Servicio # " & Ndoc1, AnPagH - movIzq, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font1, 8)
                    CDoc.ShowTextAligned(2, "Fecha: " & FechaEmite, AnPagH - movIzq, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font1, 6)
                    CDoc.ShowTextAligned(2, "Pagina: " & NumPag, AnPagH - movIzq, Epos, 0)
                    Epos = Epos - 15

                    'Datos del Cliente
                    CDoc.SetFontAndSize(Font1, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, nsujeto, MenosP, Epos, 0)
                    Epos = Epos - 10


                    CDoc.SetFontAndSize(Font2, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & ": " & cii & " - " & clinti, MenosP, Epos, 0)
                    Epos = Epos - 10

                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", MenosP, Epos, 0)
                    Epos = Epos - 8

                    CDoc.SetFontAndSize(Font1, 8)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, MenosP, Epos, 0)

                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", MenosP, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & emailprov, MenosP, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Persona de Contacto", MenosP, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, ncontacto, MenosP, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Referencia", MenosP, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, nreferencia, MenosP, Epos, 0)
                    'DETALLES 
                    Epos = Epos - 40
                    MenosP = 15
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.SetFontAndSize(Font2, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Datos del " & ntiposervicio, MenosP, Epos, 0)
                    Epos = Epos - 20
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(0), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(0), MenosP + 80, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(1), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(1), MenosP + 80, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(2), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(2), MenosP + 80, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(3), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(3), MenosP + 80, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(4), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(4), MenosP + 80, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(5), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(5), MenosP + 80, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(6), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(6), MenosP + 80, Epos, 0)
                    Epos = Epos - 10
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, txt1(7), MenosP + 70, Epos, 0)
                    CDoc.SetFontAndSize(Font1, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, txt2(7), MenosP + 80, Epos, 0)
                    Epos = Epos - 40
                    MenosP = 15 'margen izqu
                    CDoc.SetFontAndSize(Font2, 7)
                    CDoc.SetFontAndSize(Font2, 10)
                    CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripciones y Observaciones", MenosP, Epos, 0)
                    Epos = Epos - 15
                    CDoc.SetFontAndSize(Font1, 7)


                End If
                ' This also runs right after a page break, using the height of the row drawn on
                ' the previous page.
                Epos = Epos - (10 + If(EstaLineaQ <> 0, 10, 0))
            Next

            MenosP = 15 'margen izqu
            ' The totals sit at fixed baselines 140 and 126 on whatever page is current,
            ' regardless of where the grid ended.
            LargoPag = 150
            EstaLinea = LargoPag
            Epos = LargoPag - 10
            CDoc.SetFontAndSize(Font1, 6)
            ' After a completed For loop, I1 equals RowCount, so this prints the number of grid
            ' rows, or 0 for an empty grid.
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Descripciones " & I1, MenosP, Epos, 0)
            Epos = Epos - 14
            CDoc.SetFontAndSize(Font2, 12)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL Estimado " & moned, MenosP, Epos, 0)
            CDoc.SetFontAndSize(Font2, 12)
            ' The amount is right-aligned at x 565 (595 - 30) and uses the same DecTot formatting
            ' as the row amounts.
            CDoc.ShowTextAligned(2, My_Formati(MontoApagar, DecTot, 1), AnPagH - 30, Epos, 0)

            MenosP = 0
            ' Closing order: end the text block, flush the writer, close the Document (which
            ' writes the PDF trailer), then close the stream.
            CDoc.EndText()
            WDoc.Flush()
            DDoc.Close()
            Archivo.Close()
            Return True
        Catch ex As Exception
            ' On failure the partial file is removed. The text close, document close, stream close
            ' and delete share one inner Try whose errors are ignored, so False is still returned.
            If IO.File.Exists(NombreArchivo) Then
                Try
                    CerrarTexto(CDoc)
                    If DDoc.IsOpen Then DDoc.Close()
                    If Archivo IsNot Nothing Then Archivo.Close()
                    IO.File.Delete(NombreArchivo)
                Catch ex2 As Exception
                End Try
            End If
            Return False
        Finally
            ' This runs after both Return True and Return False and only drops the references.
            CDoc = Nothing
            WDoc = Nothing
            DDoc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes a one-page payment receipt to NombreArchivo. DetPago is split on tabs, and the code
    ''' reads these fields: 0 is the concept, 2 the client, 3 the value shown after IDpais, 4 the
    ''' document number, 5 the initial debt, 6 the date, 7 the current debt, 8 the amount paid and 9
    ''' the form of payment. With fewer than ten fields, the indexing throws and the Catch returns
    ''' False.
    ''' </summary>
    Friend Function PDFReciboPago(ByVal NombreArchivo As String, ByVal DetPago As String, ByVal NroRecibo As Integer) As Boolean

        Dim DDoc As New Document(PageSize.A4, 0, 0, 0, 0)
        Dim WDoc As PdfWriter
        Dim Archivo As System.IO.FileStream = Nothing
        Dim CDoc As PdfContentByte
        Dim Font1 As BaseFont
        Dim Font2 As BaseFont
        Dim FontT As BaseFont
        Dim MenosP As Integer
        Dim LargoPag, Epos As Integer
        Dim NumPag As Integer = 1
        Dim Fac As New Facturacion
        Try

            Archivo = New System.IO.FileStream(NombreArchivo, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
            WDoc = PdfWriter.GetInstance(DDoc, Archivo)
            DDoc.Open()
            CDoc = WDoc.DirectContent
            DDoc.NewPage()
            CDoc.BeginText()
            MenosP = 15
            LargoPag = PageSize.A4.Height
            ' The header matches the service order: company name at 782, tax line at 772, address
            ' at 764 and phone at 757, with the same ImpPres and file-exists rule for the logo.
            Epos = LargoPag - 60
            Dim anchoPagina As Integer = PageSize.A4.Height
            Dim AnPagH As Integer = PageSize.A4.Width
            Font1 = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            Font2 = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            FontT = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            CDoc.SetColorFill(BaseColor.BLUE)
            CDoc.SetFontAndSize(FontT, 14)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), MenosP, Epos, 0)
            Dim movIzq As Integer = 20
            If ImpPres.ToString <> "Tipo 1" Then
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                    Dim gif As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")

                    gif.SetAbsolutePosition(AnPagH - 85, Epos - 60)
                    gif.ScaleAbsoluteHeight(70)
                    gif.ScaleAbsoluteWidth(70)
                    DDoc.Add(gif)
                    movIzq = 90
                End If
            End If
            'Persona Emisora
            CDoc.SetColorFill(BaseColor.BLACK)
            CDoc.SetFontAndSize(Font1, 8)
            Epos = Epos - 10
            CDoc.ShowTextAligned(0, IDpais.ToString & " " & RifEmpresa.ToString, MenosP, Epos, 0)
            Epos = Epos - 8
            CDoc.SetFontAndSize(Font1, 6)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, MenosP, Epos, 0)
            Epos = Epos - 7
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, MenosP, Epos, 0)
            Epos = Epos - 10


            ' After this gap, the date sits at 707, right-aligned to x 565, and the receipt number
            ' at 697.
            Epos = Epos - 40
            Dim pl As String() = New String(12) {}
            ' Split replaces the preallocated array entirely, so pl holds exactly as many elements
            ' as DetPago has tab-separated fields.
            pl = Split(DetPago, vbTab)
            CDoc.SetFontAndSize(Font1, 8)
            ' The date shown comes from LblFecaja on Main, not from DetPago.
            CDoc.ShowTextAligned(2, "Fecha: " & Main.LblFecaja.Text, AnPagH - 30, Epos, 0)
            Epos = Epos - 10
            CDoc.SetFontAndSize(Font2, 12)

            ' Zero-pads to six digits, so 42 becomes "000042".
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Recibo  # " & Format(NroRecibo, "000000"), MenosP, Epos, 0)
            Epos = Epos - 40

            'Datos del Cliente
            CDoc.SetFontAndSize(Font2, 10)
            ' The client line and the IDpais line fall at 657 and 647, with labels at x 35 and
            ' values at x 115.
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, ClienteSTR.ToString & ": ", MenosP + 20, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, pl(2), MenosP + 100, Epos, 0)
            Epos = Epos - 10

            'Remplazado por el Pais
            CDoc.SetFontAndSize(Font2, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & ":", MenosP + 20, Epos, 0)
            CDoc.SetFontAndSize(Font1, 10)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, pl(3), MenosP + 100, Epos, 0)


            Epos = Epos - 10
            'DETALLES 
            CDoc.SetLineWidth(1)
            ' Rectangle takes x, y, width and height, with y as the bottom edge. This box starts
            ' at (15, 637), is 565 wide and 40 tall, so it spans 637 to 677 and frames both client
            ' lines.
            CDoc.Rectangle(MenosP, Epos, AnPagH - 30, 40)
            CDoc.Stroke()

            Epos = Epos - 30
            CDoc.SetFontAndSize(Font2, 7)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "POR CONCEPTO DE: ", MenosP, Epos, 0)
            Epos = Epos - 30
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, pl(0), MenosP, Epos, 0)
            Epos = Epos - 20
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "De fecha principal  " & pl(6) & "   Documento # " & pl(4), MenosP, Epos, 0)



            Epos = Epos - 20
            'May 2017
            Dim DeudaInicial As Double = 0
            ' IsNumeric guards the implicit string-to-Double conversion. A non-numeric or empty
            ' field leaves 0, which also hides the line.
            If IsNumeric(pl(5)) Then DeudaInicial = pl(5)
            If DeudaInicial > 0 Then
                CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL DEUDA INICIAL " & Mone.ToString & " " & My_Formati(DeudaInicial, DecTot, 1), MenosP, Epos, 0)
                Epos = Epos - 20
            End If

            Dim DeudaActual As Double = 0
            Dim AbonoActual As Double = 0
            If IsNumeric(pl(7)) Then DeudaActual = pl(7)
            If IsNumeric(pl(8)) Then AbonoActual = pl(8)
            If DeudaActual > 0 Then
                ' This shows the balance after this payment. For example, a current debt of 500
                ' and a payment of 200 print 300.
                CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL DEUDA ACTUAL " & Mone.ToString & " " & My_Formati((DeudaActual - AbonoActual), DecTot, 0), MenosP, Epos, 0)
                Epos = Epos - 20
            End If

            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Forma de Pago: " & pl(9).ToUpper(), MenosP, Epos, 0)
            Epos = Epos - 10
            Epos = Epos - 30
            CDoc.SetFontAndSize(Font2, 12)
            ' The receipt total is the amount paid from field 8, not the debt.
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, " Total Recibo Por " & Mone.ToString & " " & My_Formati(AbonoActual, DecTot, 1), MenosP + 20, Epos, 0)
            CDoc.SetFontAndSize(Font1, 7)
            Epos = Epos - 30
            CDoc.SetLineWidth(1)
            ' A stroked rectangle only 1 point tall draws a horizontal rule across the text width.
            CDoc.Rectangle(MenosP, Epos, AnPagH - 30, 1)
            CDoc.Stroke()

            Epos = Epos - 30
            CDoc.SetFontAndSize(Font1, 6)
            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString & " - " & RifEmpresa.ToString & "  " & DirEmpresa.ToString & " - " & TelEmpresa.ToString, MenosP, Epos, 0)
            Epos = Epos - 15
            CDoc.SetFontAndSize(Font1, 5)


            CDoc.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com 1.1.35", MenosP, Epos, 0)

            Epos = Epos - 15
            CDoc.SetFontAndSize(Font1, 7)
            CDoc.SetLineWidth(1)
            CDoc.Rectangle(MenosP, Epos, AnPagH - 30, 1)
            CDoc.Stroke()
            ' These Epos assignments come after the last drawn line, so they do not move anything
            ' on the page.
            Epos = 20
            CDoc.SetFontAndSize(Font1, 7)

            MenosP = 0
            Epos = 20
            ' The close order matches the service order: EndText, Flush, close the Document, then
            ' close the stream.
            CDoc.EndText()
            WDoc.Flush()
            DDoc.Close()
            Archivo.Close()
            Return True
        Catch ex As Exception
            If IO.File.Exists(NombreArchivo) Then
                ' Here only Delete sits in its own inner Try. The text close and the closes of the
                ' document and stream run directly inside the Catch.
                CerrarTexto(CDoc)
                If DDoc.IsOpen Then DDoc.Close()
                If Archivo IsNot Nothing Then Archivo.Close()
                Try
                    IO.File.Delete(NombreArchivo)
                Catch ex2 As Exception
                End Try
            End If
            ' False is returned whether or not the file existed and was removed.
            Return False
        Finally
            CDoc = Nothing
            WDoc = Nothing
            DDoc = Nothing
        End Try
    End Function

End Class
