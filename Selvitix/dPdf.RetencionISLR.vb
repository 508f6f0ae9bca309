' Builds a landscape A4 PDF income-tax (ISLR) withholding voucher and writes it to the given path.
' Header fields come from a tab-separated title string and from shared company globals, detail
' rows come from a late-bound grid-like object, and totals come from an array of doubles.
' Everything is drawn at absolute coordinates through the writer's direct content inside a single
' open text block, which must be ended before each page break and reopened after it. On failure
' the partly written file is closed and deleted, and the function returns False instead of True.
Imports System.IO
Imports Selvitix.ModMain
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Net.Mail

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography

Partial Public Class dPdf
    Friend Function RetencionISLR_PDF(ByVal NombreArchivo As String,
                                           ByVal T_titulo As String,
                                           ByVal T_Totales As Double(),
                                           ByVal Obji As Object) As Object
        ' Margins are all zero because no flowing layout is used; every string, box and image is
        ' placed by explicit coordinates measured from the bottom-left corner of the rotated page.
        Dim doc As Document = New Document(PageSize.A4.Rotate(), 0.0F, 0.0F, 0.0F, 0.0F)
        Dim pPdf As PdfWriter
        Dim Archivo As FileStream = Nothing
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim abf As BaseFont
        Dim nL1 As Integer, ntop As Integer
        Dim i As Integer

        i = 1

        Try
            ' FileMode.Create replaces any existing file of that name, and FileShare.None keeps
            ' other processes from opening it while the PDF is being written.
            Archivo = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            pPdf = PdfWriter.GetInstance(doc, Archivo)
            doc.Open()
            cb = pPdf.DirectContent
            doc.NewPage()
            ' ShowTextAligned and SetFontAndSize are only valid between BeginText and EndText, so
            ' this block stays open across the header, rows and totals, and is closed and reopened
            ' around each NewPage.
            cb.BeginText()

            nL1 = 0
            ' ntop is the running vertical cursor, starting at the top of the rotated page, which
            ' is 595 points high, and decreasing as lines are drawn downward.
            ntop = PageSize.A4.Rotate.Height

            Dim x As Integer
            Dim par As Integer

            ' =============== Variables de Trabajo
            Dim Inicio As Integer = 0
            ' Fin is the index of the last detail row; the loop below walks Inicio from 0 through
            ' Fin.
            Dim Fin As Integer = Obji.Rows.Count - 1

            ' ================= Creamos las lineas de impresiones.
            bf = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont

            abf = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(abf, 16)
            cb.SetColorFill(BaseColor.BLACK)
            ntop = ntop - 20

            Dim CadenaArchivo() As String
            ' Fields used from the title: 0 voucher number, 1 and 2 the withheld party's RIF and
            ' name, 16 issue date, 17 fiscal period, 18 the withheld party's address, 19 digital
            ' control number.
            CadenaArchivo = Split(T_titulo, vbTab)

            ' The logo is optional; when the file is missing the header is drawn without it.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Dim wlogo As iTextSharp.text.Image
                wlogo = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ' Placed at x 730 near the top-right corner, with its top about 80 points below
                ' the cursor, and forced to a 100 by 100 box whatever its original proportions.
                wlogo.SetAbsolutePosition(730, ntop - 80)
                wlogo.ScaleAbsoluteHeight(100)
                wlogo.ScaleAbsoluteWidth(100)

                doc.Add(wlogo)
            End If
            ' When this notice is printed, the whole header below it moves down 30 points.
            If Ltrue = False And LdemoX <> 2 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Versión demostrativa Sistemas DordaBex - Selvitix ", 50, ntop, 0)
                ntop = ntop - 30
            End If

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "COMPROBANTE DE RETENCIÓN ISLR", 280, ntop, 0)
            ntop = ntop - 30

            x = 230
            par = 100

            Dim LOsadoControl As Boolean = False

            ' The control-number column appears only when field 19 is longer than three
            ' characters. It then also narrows the column step, so the header columns sit at x
            ' 100, 250, 400, 550 instead of 100, 330, 560 with the default step of 230.
            If CadenaArchivo(19) <> "" Then
                If CadenaArchivo(19).Length > 3 Then
                    LOsadoControl = True
                    x = 150
                End If
            End If

            ' The header captions and the value line below use the same par and x progression, so
            ' each value lands under its caption. The reset to 100 before the value line keeps
            ' that alignment.
            cb.SetFontAndSize(abf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de Comprobante", par, ntop, 0)
            If LOsadoControl Then
                par = par + x
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de Control Digital", par, ntop, 0)
            End If

            par = par + x
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Emisión", par, ntop, 0)
            cb.SetFontAndSize(abf, 6)
            par = par + x
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Entrega (Si es Diferente a la de emisión)", par, ntop, 0)

            ntop = ntop - 10
            par = 100
            cb.SetFontAndSize(bf, 9)
            ' Dashes are stripped from the voucher number, so "A-12-3" prints as "A123".
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Replace(CadenaArchivo(0), "-", ""), par, ntop, 0)
            If LOsadoControl Then
                par = par + x
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CadenaArchivo(19), par, ntop, 0)
            End If
            par = par + x
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CadenaArchivo(16), par, ntop, 0)
            cb.SetFontAndSize(abf, 6)
            par = par + x
            ' The delivery date is left as a blank line to be filled in by hand.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "______/______/__________", par, ntop, 0)

            ntop = ntop - 30
            cb.SetFontAndSize(abf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Agente de Retención ", 20, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Agente de Retención ", 540, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Periodo Fiscal", 700, ntop, 0)

            ntop = ntop - 10
            cb.SetFontAndSize(bf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, 20, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, RifEmpresa.ToString, 540, ntop, 0)
            ' The period is split by position: for a value shaped YYYY-MM, Left(…,4) gives YYYY
            ' and Mid(…,6) gives MM.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Año: " & Microsoft.VisualBasic.Left(CadenaArchivo(17), 4) & "     Mes: " & Mid(CadenaArchivo(17), 6), 700, ntop, 0)
            ntop = ntop - 15
            cb.SetFontAndSize(abf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Agente de Retención", 20, ntop, 0)
            ntop = ntop - 10
            cb.SetFontAndSize(bf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, 20, ntop, 0)

            ntop = ntop - 30
            cb.SetFontAndSize(abf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Sujeto Retenido ", 20, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif del Sujeto Retenido ", 540, ntop, 0)
            ntop = ntop - 10
            cb.SetFontAndSize(bf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CadenaArchivo(2), 20, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CadenaArchivo(1), 540, ntop, 0)
            ntop = ntop - 15
            cb.SetFontAndSize(abf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Sujeto Retenido", 20, ntop, 0)
            ntop = ntop - 10
            cb.SetFontAndSize(bf, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CadenaArchivo(18), 20, ntop, 0)

            ' ************************************************************
            ntop = ntop - 20
            'Rectangulo
            cb.Rectangle(20, ntop, 815, -22)
            cb.Stroke()

            cb.SetFontAndSize(abf, 6)

            ntop = ntop - 7
            ' "Numero de" sits one line higher than the other first-line captions because the
            ' control-number caption takes three lines.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 150, ntop, 0)

            ntop = ntop - 6
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Oper.", 23, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de", 45, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Numero de", 90, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Control de", 150, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Detalle del", 220, ntop, 0)
            ' Amount columns are right-aligned on x 680, 750 and 820 so their figures line up with
            ' the detail values drawn the same way below.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Monto Sujeto", 680, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total %", 750, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total Monto", 820, ntop, 0)

            ntop = ntop - 6
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Nª", 23, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Documento", 45, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Factura", 90, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Documento", 150, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Concepto de Retención ISLR", 220, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "a Retención", 680, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "a Retener", 750, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Retenido", 820, ntop, 0)
            ' *************************************************************
            ntop = ntop - 10
            cb.SetFontAndSize(bf, 6)
            ' Do…Loop While runs the body before testing, so the first row is always drawn. Each
            ' row then consumes 11 points of height: 1 before the text and 10 after.
            Do
                'Rectangulo
                cb.Rectangle(20, ntop - 3, 815, 11)
                cb.Stroke()
                ntop = ntop - 1
                'Cuerpo de la Pagina 
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CType(Inicio + 1, String), 25, ntop, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CType(Obji.Item(3, Inicio).Value, String), 45, ntop, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CType(Obji.Item(4, Inicio).Value, String), 90, ntop, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CType(Obji.Item(5, Inicio).Value, String), 150, ntop, 0)
                ' Columns 6 and 7 are joined with a dash to form the concept text, which is cut to
                ' 200 characters.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Microsoft.VisualBasic.Left(CType(Obji.Item(6, Inicio).Value & "-" & Obji.Item(7, Inicio).Value, String), 200), 220, ntop, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, CType(Obji.Item(8, Inicio).Value, String), 680, ntop, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, CType(Obji.Item(9, Inicio).Value, String), 750, ntop, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, CType(Obji.Item(10, Inicio).Value, String), 820, ntop, 0)


                ntop = ntop - 10
                Inicio = Inicio + 1

                ' validamos y armamos la compaginacion nueva
                If ntop <= 60 Then
                    ntop = ntop - 12
                    ' nL1 is 0 here, so the continuation notice starts at the page's left edge.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", nL1, ntop, 0)
                    ntop = ntop - 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", 20, ntop, 0)
                    ntop = ntop - 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, ntop, 0)

                    ' i counts pages started; nothing else in this function reads it.
                    i = i + 1
                    cb.EndText()
                    doc.NewPage()
                    cb.BeginText()
                    nL1 = 0
                    ntop = PageSize.A4.Rotate.Height
                    cb.SetColorFill(BaseColor.BLACK)
                    ntop = ntop - 12
                End If
            Loop While Inicio < Fin + 1

            ' ***************** Colocamos las Totales.
            cb.SetFontAndSize(abf, 10)
            ' The totals line starts 25 points below the last row, on whatever page the loop
            ' ended.
            ntop = ntop - 25

            cb.Rectangle(20, ntop - 5, 200, 18)
            ' Two boxes are drawn: a left one for the amount paid and a wider one from x 290 to
            ' 835 spanning the table's total columns.
            cb.Rectangle(290, ntop - 5, 545, 18)
            cb.Stroke()
            ntop = ntop - 1
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Pagado " & Mone.ToString, 25, ntop, 0)
            cb.SetFontAndSize(abf, 10)
            ' Amount paid is element 0 minus element 5, so 1000 and 30 print as "970.00".
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Format(T_Totales(0) - T_Totales(5), "0.00"), 150, ntop, 0)
            cb.SetFontAndSize(abf, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Totales", 300, ntop, 0)
            cb.SetFontAndSize(abf, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(1), "0.00"), 680, ntop, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(T_Totales(5), "0.00"), 820, ntop, 0)
            ' Firmas 
            cb.Rectangle(150, 80, 200, 0)
            cb.Rectangle(540, 80, 200, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Agente de Retención", 150, 70, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "El Sujeto Retenido", 540, 70, 0)
            cb.Stroke()

            'LEE FIRMA Y SELLO
            Dim filename As String
            ' The stamp-and-signature image is optional and is added only on the final page, at
            ' (120,120) at its own size.
            filename = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"
            If My.Computer.FileSystem.FileExists(filename) Then
                Dim wlogo As iTextSharp.text.Image
                wlogo = iTextSharp.text.Image.GetInstance(filename)
                wlogo.SetAbsolutePosition(120, 120)
                doc.Add(wlogo)
            End If

            cb.SetFontAndSize(abf, 7)
            ' The footer is placed at fixed heights 40 and 30 on the last page, independent of the
            ' cursor.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", 20, 40, 0)
            cb.SetFontAndSize(abf, 6)
            ntop = ntop - 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, 30, 0)
            ' The text block must be ended before the document is closed, or the content stream
            ' would be left unbalanced.
            cb.EndText()
            pPdf.Flush()
            doc.Close()
            Archivo.Close()
            Return True
        Catch ex As Exception
            ' Cleanup runs only if the output file was created. The open text block, the document
            ' and the stream are closed in that order so the file handle is released before
            ' deletion. A failed delete is ignored so the function still returns False.
            If File.Exists(NombreArchivo) Then
                CerrarTexto(cb)
                If doc.IsOpen() Then doc.Close()
                If Archivo IsNot Nothing Then Archivo.Close()
                Try
                    File.Delete(NombreArchivo)
                Catch
                End Try
            End If
            Return False
        Finally
            ' References are cleared on both the success and failure paths.
            cb = Nothing
            pPdf = Nothing
            doc = Nothing
        End Try
    End Function
End Class
