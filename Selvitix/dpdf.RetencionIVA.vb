' Builds an IVA retention voucher as a landscape A4 PDF by drawing text and boxes at absolute
' coordinates through iTextSharp's direct content. A single vertical cursor, RowPosX, moves down
' the page as blocks are drawn. The header comes first, combining the issuing company's globals
' with tab-separated fields from the title string. Then one bordered line is drawn for each row of
' the passed grid object, with a page break when the cursor nears the bottom. A totals box,
' signature lines and a fixed footer follow. The function returns True on success; on any
' exception it deletes the partly written file and returns False.
Imports PrtFiscal_DevPrSeInst
Imports System.IO
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization

Partial Public Class dPdf

    ''' <summary>
    ''' NombreArchivo is the output path. T_titulo is a tab-separated string indexed by position.
    ''' T_Totales holds the summary amounts. Obji is any object exposing Rows.Count and Item(column,
    ''' row).Value, read late-bound.
    ''' </summary>
    Friend Function RetencionIVA_PDF(ByVal NombreArchivo As String,
                             ByVal T_titulo As String,
                           ByVal T_Totales() As Double,
                           ByVal Obji As Object) As Object
        '/////////////////////////////////////////////////////////
        '///////  COMPROBANTE DE RETENCION DE IMPUESTO AL VALOR AGREGADO (I.V.A.) 
        ''''' Modelo S/F SNAT 2016 000071 - Gaceta Oficial  
        '/////////////////////////////////////////////////////////
        Dim oDocumento As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4.Rotate(), 0, 0, 0, 0)
        Dim oEscritor As iTextSharp.text.pdf.PdfWriter
        Dim ocb As iTextSharp.text.pdf.PdfContentByte
        ' Pivote stays 0, so the "continues" notice on page breaks is drawn at x = 0.
        Dim Pivote As Integer
        Dim PageNum As Integer = 1
        Dim xBaseFont As iTextSharp.text.pdf.BaseFont
        Dim xBaseFontB As iTextSharp.text.pdf.BaseFont
        '
        Try

            ' FileMode.Create overwrites an existing file, and FileShare.None keeps the file
            ' locked while it is being written.
            oEscritor = iTextSharp.text.pdf.PdfWriter.GetInstance(oDocumento, New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None))

            '===== Se abre el documento
            oDocumento.Open()

            'OBTENER EL PUNTERO DE CONTENIDO
            ocb = oEscritor.DirectContent
            oDocumento.NewPage()
            ocb.BeginText()
            Dim RowPosX As Integer  'Cabezal

            Pivote = 0
            ' A4 rotated is 595 points tall, so the cursor starts at the top edge and is only ever
            ' decreased.
            RowPosX = iTextSharp.text.PageSize.A4.Rotate().Height
            Dim P_Reng As Integer = 0
            Dim MaxLineas As Integer
            ' MaxLineas is the index of the last grid row, not the row count.
            MaxLineas = Obji.Rows.Count - 1
            ' Font style 0 is normal and 1 is bold; the 12 is ignored because sizes are set later
            ' with SetFontAndSize.
            xBaseFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 0).BaseFont
            xBaseFontB = iTextSharp.text.FontFactory.GetFont("Helvetica", 12, 1).BaseFont
            ocb.SetFontAndSize(xBaseFontB, 16)
            ocb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            RowPosX = RowPosX - 20
            Dim ss() As String
            ' The indices used later are 0, 1, 2, 13, 18, 19, 20 and 21. A title with fewer than
            ' 22 fields makes ss(21) throw, which ends in the catch path.
            ss = Split(T_titulo, vbTab)
            '
            If My.Computer.FileSystem.FileExists(RutaMain.ToString() & EmpFolder & "Servicios\logo.png") Then
                Dim img As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString() & EmpFolder & "Servicios\logo.png")
                img.SetAbsolutePosition(730, RowPosX - 80)
                img.ScaleAbsoluteHeight(100)
                img.ScaleAbsoluteWidth(100)
                oDocumento.Add(img)
            End If
            ' When Ltrue is False and LdemoX isn't 2, a demonstration notice line is added, and
            ' everything below moves down 20 points.
            If Ltrue = False And LdemoX <> 2 Then
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Versión demostrativa Sistemas DordaBex - Selvitix ", 50, RowPosX, 0)
                RowPosX = RowPosX - 20
            End If
            '
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Tit_ret_IVA, 40, RowPosX, 0)
            RowPosX = RowPosX - 20

            ocb.SetFontAndSize(xBaseFont, 6)
            ' The legal text is drawn on two lines of 208 characters each, so only its first 416
            ' characters appear.
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Left(Law_ret_IVA, 208), 40, RowPosX, 0)
            RowPosX = RowPosX - 10
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Mid(Law_ret_IVA, 209, 208), 40, RowPosX, 0)
            ' --------------------------Info cliente----------------------------------
            ocb.SetFontAndSize(xBaseFontB, 9)
            Dim iDondeX As Integer
            Dim iXAdic As Integer
            Dim iControlD As Boolean
            '
            '1:Numero comprobante
            '2:Cliente rif
            '3:Cliente nombre o razon
            '4:Fecha factura
            '5:Numero factura 
            '6:Numero control
            '7:N° de Serie de Maquina Fiscal
            '8:Tipo de Documento 
            '9:Numero de Factura Afectada 
            '10:Numero Planilla de exportación
            '11:Numero de expediente de importación
            '12:Serie del Documento Afectado Factura, NE, ND…
            '13: Porcentaje Percibido
            '14: Fecha del comprobante
            '15: Periodo de fecha inicio
            '16: Periodo de Fecha termino
            '17: Periodo Fiscal
            '18: Fecha de cobro/pago
            '19: Inscripcion o cta contable
            '20: Dirección del cliente
            '21: Numero de comprobante desde maquina fiscal
            RowPosX = RowPosX - 35
            ' Column spacing depends on whether a digital control number exists. Without one, the
            ' header columns sit at x = 100, 330 and 560. With ss(21) longer than 3 characters, a
            ' fourth column is inserted and the spacing narrows to 150, giving 100, 250, 400 and
            ' 550.
            iDondeX = 230
            iXAdic = 100
            iControlD = False
            If ss(21) <> "" Then
                If ss(21).Length > 3 Then
                    iControlD = True
                    iDondeX = 150
                End If
            End If
            ocb.SetFontAndSize(xBaseFontB, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Numero de Comprobante", iXAdic, RowPosX, 0)
            If iControlD Then
                iXAdic = iXAdic + iDondeX
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Numero de Control Digital", iXAdic, RowPosX, 0)
            End If
            '
            iXAdic = iXAdic + iDondeX
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Fecha de Emisión", iXAdic, RowPosX, 0)
            iXAdic = iXAdic + iDondeX
            ocb.SetFontAndSize(xBaseFontB, 6)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Fecha de Entrega (Si es Diferente a la de emisión)", iXAdic, RowPosX, 0)
            '
            RowPosX = RowPosX - 10
            ' The x cursor restarts at 100 so the value line aligns under the labels just drawn,
            ' using the same iControlD branch.
            iXAdic = 100
            ocb.SetFontAndSize(xBaseFont, 9)
            ' Hyphens are stripped from the voucher number, so "0001-02" prints as "000102".
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Replace(ss(0), "-", ""), iXAdic, RowPosX, 0)
            If iControlD Then
                iXAdic = iXAdic + iDondeX
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, ss(21), iXAdic, RowPosX, 0)
            End If

            iXAdic = iXAdic + iDondeX
            ' ss(18) fills the issue-date column.
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, ss(18), iXAdic, RowPosX, 0)
            ocb.SetFontAndSize(xBaseFontB, 6)
            iXAdic = iXAdic + iDondeX
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "______/______/__________", iXAdic, RowPosX, 0)
            '
            RowPosX = RowPosX - 30
            ocb.SetFontAndSize(xBaseFontB, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Agente de Retención ", 20, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Rif del Agente de Retención ", 540, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Periodo Fiscal", 700, RowPosX, 0)
            RowPosX = RowPosX - 10
            ocb.SetFontAndSize(xBaseFont, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString(), 20, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, RifEmpresa.ToString(), 540, RowPosX, 0)
            ' ss(19) is read as "YYYY-MM": the first four characters give the year, and everything
            ' from the sixth character on gives the month.
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Año: " & Left(ss(19), 4) & "     Mes: " & Mid(ss(19), 6), 700, RowPosX, 0)

            '
            RowPosX = RowPosX - 15
            ocb.SetFontAndSize(xBaseFontB, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Agente de Retención", 20, RowPosX, 0)
            RowPosX = RowPosX - 10
            ocb.SetFontAndSize(xBaseFont, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString(), 20, RowPosX, 0)

            '
            RowPosX = RowPosX - 30
            ocb.SetFontAndSize(xBaseFontB, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Nombre o Razón Social del Sujeto Retenido ", 20, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Rif del Sujeto Retenido ", 540, RowPosX, 0)
            RowPosX = RowPosX - 10
            ocb.SetFontAndSize(xBaseFont, 9)
            ' ss(2) is the retained party's name and ss(1) its RIF, placed under the matching
            ' labels at x = 20 and 540.
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, ss(2), 20, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, ss(1), 540, RowPosX, 0)
            '
            RowPosX = RowPosX - 15
            ocb.SetFontAndSize(xBaseFontB, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Dirección fiscal del Sujeto Retenido ", 20, RowPosX, 0)
            RowPosX = RowPosX - 10
            ocb.SetFontAndSize(xBaseFont, 9)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, ss(20), 20, RowPosX, 0)

            '---------------------detalle de Items-----------------------------
            RowPosX = RowPosX - 20
            ' A negative height makes the box extend downward from the cursor, enclosing the three
            ' 6-point heading lines drawn below it.
            ocb.Rectangle(20, RowPosX, 815, -22)
            ocb.Stroke()
            ocb.SetFontAndSize(xBaseFontB, 6)
            RowPosX = RowPosX - 7
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Numero de", 150, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Numero de", 220, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Numero de", 275, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Numero de", 370, RowPosX, 0)
            RowPosX = RowPosX - 6

            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Oper.", 23, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Fecha de", 45, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Numero de", 90, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Control de", 150, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Nota de", 220, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Nota de", 275, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Tipo de", 330, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Factura", 370, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Total compra", 470, RowPosX, 0)

            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Total compra", 540, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Base", 610, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "IVA Retenido", 820, RowPosX, 0)

            RowPosX = RowPosX - 6
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Nª", 23, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Documento", 45, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Factura", 90, RowPosX, 0)

            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Documento", 150, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Debito", 220, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Crédito", 275, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Transacc.", 330, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Afectada", 370, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "con el IVA", 470, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "sin el IVA", 540, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Imponible", 610, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Alicuota %", 680, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Impuesto IVA", 750, RowPosX, 0)
            ' The retained-percentage heading shows ss(13) followed by " %".
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, ss(13) & " %", 820, RowPosX, 0)
            RowPosX = RowPosX - 10

            '
            ocb.SetFontAndSize(xBaseFont, 6)
            ' Do...Loop While runs the body before testing, so the grid must hold at least one
            ' row; with none, reading row 0 throws and the catch path runs.
            Do

                ' Each row gets its own 11-point box starting 3 points below the baseline. The
                ' baseline then drops 1 point, so each row uses 11 points in total (1 + 10).
                ocb.Rectangle(20, RowPosX - 3, 815, 11)
                ocb.Stroke()

                RowPosX = RowPosX - 1

                Dim xSerieP As String
                Dim xSerieC As String
                Dim xSerieM As String

                xSerieP = ""
                xSerieC = ""
                xSerieM = ""

                ' The first two characters of column 4 pick which number column receives column 6.
                ' For example, "2 Nota" gives Val 2, formatted as "02", so the value goes to the
                ' debit-note column. Codes other than 01, 02 and 03 leave all three columns blank.
                If Format(Val(Left(Obji.Item(4, P_Reng).Value, 2)), "00") = "01" Then
                    xSerieP = Obji.Item(6, P_Reng).Value
                Else
                    If Format(Val(Left(Obji.Item(4, P_Reng).Value, 2)), "00") = "02" Then
                        xSerieC = Obji.Item(6, P_Reng).Value
                    Else
                        If Format(Val(Left(Obji.Item(4, P_Reng).Value, 2)), "00") = "03" Then
                            xSerieM = Obji.Item(6, P_Reng).Value
                        End If
                    End If
                End If

                ' The printed operation number is 1-based.
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, P_Reng + 1, 25, RowPosX, 0)
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Obji.Item(2, P_Reng).Value, 45, RowPosX, 0)  ''fecha
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, xSerieP, 90, RowPosX, 0) 'ComproSerieP 
                ' The control number is cut to 12 characters and the transaction type (below) to
                ' 15, so they fit between the fixed x positions.
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Left(Obji.Item(7, P_Reng).Value, 12), 150, RowPosX, 0) 'Control ------
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, xSerieC, 220, RowPosX, 0) 'Debito
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, xSerieM, 275, RowPosX, 0) 'Crédito
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Left(Obji.Item(3, P_Reng).Value, 15), 330, RowPosX, 0)  'tipo trans
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Obji.Item(8, P_Reng).Value, 370, RowPosX, 0)  ''facturaAfec
                ' Amount columns are right-aligned at the same x values as their headings and
                ' formatted with DecTot decimals. Grid column 15 is the retained IVA.
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(9, P_Reng).Value, DecTot, 1), 470, RowPosX, 0) ''con iva
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(10, P_Reng).Value, DecTot, 1), 540, RowPosX, 0)  'sin iva
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(11, P_Reng).Value, DecTot, 1), 610, RowPosX, 0) 'Base imp
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(12, P_Reng).Value, DecTot, 1), 680, RowPosX, 0) ' Porc.Alic
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(13, P_Reng).Value, DecTot, 1), 750, RowPosX, 0) ' IVA
                ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, My_Formati(Obji.Item(15, P_Reng).Value, DecTot, 1), 820, RowPosX, 0) 'IVA retenido
                RowPosX = RowPosX - 10
                P_Reng = P_Reng + 1
                ' The page breaks once the cursor reaches 60. Without the demo line, the rows
                ' start at 321 and lose 11 each, so page one holds 24 rows (321 - 11 × 24 = 57).
                ' Later pages restart at 583 and hold 48 rows.
                If RowPosX <= 60 Then
                    RowPosX = RowPosX - 12
                    ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", Pivote, RowPosX, 0)
                    RowPosX = RowPosX - 12
                    ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, RowPosX, 0)
                    RowPosX = RowPosX - 10
                    ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString() & "-" & RifEmpresa.ToString() & ", " & DirEmpresa.ToString() & " " & TelEmpresa.ToString() & ")", 20, RowPosX, 0)
                    PageNum = PageNum + 1
                    ocb.EndText()
                    ' The text block must be closed before NewPage and reopened after it. Column
                    ' headings aren't repeated on later pages.
                    oDocumento.NewPage()
                    ocb.BeginText()
                    Pivote = 0
                    RowPosX = iTextSharp.text.PageSize.A4.Rotate().Height

                    ocb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    RowPosX = RowPosX - 12
                End If
            Loop While P_Reng < (MaxLineas + 1)
            ' ------------------Total de la Factura--------------------
            '-------------------------cajas de totales --------------------
            ocb.SetFontAndSize(xBaseFontB, 10)
            ' The totals go 25 points below the last row. If the last row triggered a page break,
            ' they land at the top of the new page.
            RowPosX = RowPosX - 25

            ocb.Rectangle(20, RowPosX - 5, 200, 18)
            ocb.Rectangle(290, RowPosX - 5, 545, 18)
            ocb.Stroke()
            RowPosX = RowPosX - 1
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Total Pagado " & Mone.ToString(), 25, RowPosX, 0)

            ' The amount paid is the total including IVA minus the retained IVA; for example, 1160
            ' - 120 prints 1040.00.
            Dim Total_base As Double = T_Totales(0) - T_Totales(5)

            ocb.SetFontAndSize(xBaseFontB, 10)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Format(Total_base, "0.00"), 150, RowPosX, 0)
            '
            ocb.SetFontAndSize(xBaseFontB, 8)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Totales", 300, RowPosX, 0)
            ocb.SetFontAndSize(xBaseFontB, 7)

            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, Format(T_Totales(0), "0.00"), 470, RowPosX, 0)
            ' Element 2 plus element 3 fill the "without IVA" column, and the rate column is left
            ' empty. The totals use fixed two-decimal formatting rather than DecTot.
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, Format(T_Totales(2) + T_Totales(3), "0.00"), 540, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, Format(T_Totales(1), "0.00"), 610, RowPosX, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, Format(T_Totales(4), "0.00"), 750, RowPosX, 0)  'Impuesto L.iva
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, Format(T_Totales(5), "0.00"), 820, RowPosX, 0)  'Total IVA retenido

            ' The zero-height rectangles are stroked as 200-point horizontal signature lines at y
            ' = 90, with captions 10 points below.
            ocb.Rectangle(150, 90, 200, 0)
            ocb.Rectangle(540, 90, 200, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "El Agente de Retención", 150, 80, 0)
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "El Sujeto Retenido", 540, 80, 0)
            ocb.Stroke()
            '
            Dim xSelloyFirma As String
            ' The stamp-and-signature image is optional and is drawn at its natural size from
            ' point (120, 120).
            xSelloyFirma = RutaMain.ToString() & EmpFolder & "Servicios\selloyfirma.png"
            If My.Computer.FileSystem.FileExists(xSelloyFirma) Then
                Dim img As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(xSelloyFirma)
                img.SetAbsolutePosition(120, 120)
                oDocumento.Add(img)
            End If
            ocb.SetFontAndSize(xBaseFontB, 7)
            ' The legal text and the two footer lines use fixed y positions (50, 40 and 30),
            ' independent of the cursor.
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, Law_ret_prov, 20, 40, 0)
            '
            '
            ocb.SetFontAndSize(xBaseFontB, 6)
            RowPosX = RowPosX - 10
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, 50, 0)
            RowPosX = RowPosX - 10
            ocb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Licencia Registrada a:(" & NombreEmpresa.ToString() & "-" & RifEmpresa.ToString() & ", " & DirEmpresa.ToString() & " " & TelEmpresa.ToString() & ")", 20, 30, 0)
            '
            ocb.EndText()
            ' Closing the document finishes writing the PDF to the file stream opened above.
            oEscritor.Flush()
            oDocumento.Close()
            RetencionIVA_PDF = True
        Catch ex As Exception
            ' On failure, the document is closed if it is still open, after passing ocb to
            ' CerrarTexto, so the partial file can then be deleted.
            If File.Exists(NombreArchivo) Then
                If oDocumento.IsOpen Then
                    CerrarTexto(ocb)
                    oDocumento.Close()
                End If
                ' Delete errors are swallowed, so the function still returns False even if the
                ' partial file stays on disk.
                Try
                    File.Delete(NombreArchivo)
                Catch

                End Try
            End If
            RetencionIVA_PDF = False
        Finally
            ' References are cleared on both the success and failure paths.
            ocb = Nothing
            oEscritor = Nothing
            oDocumento = Nothing
        End Try
        '
    End Function

End Class
