' Builds a one-page landscape A4 PDF voucher for a municipal tax withholding and writes it
' straight to disk with iTextSharp. RetencionMCPal_PDF splits a pipe-delimited record into fields
' and draws each labelled block from top to bottom at absolute coordinates on the direct content
' layer. It adds the logo and stamp images only when their files exist under the company folder.
' Company data, the currency label and the decimal count come from shared members of the class,
' and each block lowers the shared vertical cursor medidaY. It returns True on success; on any
' exception it closes what was opened, deletes the partial file and returns False.
Imports System.IO
Imports System.Web
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class dPdf

    ''' <summary>
    ''' Legal reference printed in small type under the title; ShowTextAligned draws it as one
    ''' unwrapped line, so its length decides how far it runs across the page.
    ''' </summary>
    Private Const Law_ret_mcpal As String = "Ley Orgánica de Coordinación y Armonización de las Potestades Tributarias de los estados y municipios, publicada en Gaceta Oficial No. 6.755 Extraordinario del 10 de agosto de 2023"


#Region "Comprobantes de Retención"

    ''' <summary>
    ''' NombreArchivo is the output path. T_titulo must hold at least 14 pipe-separated fields,
    ''' because indices 0 through 13 are read directly; a shorter record raises an exception, which
    ''' the Catch turns into False.
    ''' </summary>
    Friend Function RetencionMCPal_PDF(ByVal NombreArchivo As String, ByVal T_titulo As String)

        ' Landscape A4 with zero margins, so every x and y below is an absolute offset in points
        ' from the bottom-left corner of an 842 by 595 page.
        Dim mipdf As New Document(PageSize.A4.Rotate(), 0, 0, 0, 0)

        ' Y el flujo que se usará para escribir en el. 
        Dim pdfw As iTextSharp.text.pdf.PdfWriter
        ' Declared outside Try so the Catch can close it; Nothing there means the stream was never
        ' opened.
        Dim Archivo As FileStream = Nothing
        'Y la capa sobre la que se escribirá el texto 
        Dim cb As PdfContentByte
        Dim fuente As BaseFont
        Dim fuente_b As BaseFont

        Dim tam As Integer
        Dim mediday As Integer
        Dim lineas As Integer = 1
        Dim ppage As Integer
        Dim vini1 As Integer
        Dim C_Linea As Integer
        Dim Wi, Wt As Single
        Dim Alicuota As Double
        Dim BaseImponible As Double
        Dim RetencionIVA As Double
        Dim Descuento As Double

        Try

            ' FileMode.Create overwrites an existing file. FileShare.None keeps the file locked
            ' until the stream is closed.
            Archivo = New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            ' The writer is attached before Open so the document's output goes into the file
            ' stream.
            pdfw = PdfWriter.GetInstance(mipdf, Archivo)
            ' abrimos el archivo
            mipdf.Open()
            'A partir de aqui obtenemos la capa que nos permite escribir y 
            'empezamos a utilizarla 
            cb = pdfw.DirectContent
            mipdf.NewPage() 'Aqui generan una nueva página 
            ' Text drawn with ShowTextAligned must sit between BeginText and EndText on this
            ' layer.
            cb.BeginText()
            ppage = 0 'First Page

            tam = 0
            mediday = PageSize.A4.Rotate().Height

            C_Linea = 0
            vini1 = 1

            '28/05/2021
            fuente = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
            ' Regular and bold Helvetica base fonts; each block sets its own size with
            ' SetFontAndSize, and the 12 here only serves to build the font.
            fuente_b = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            cb.SetFontAndSize(fuente_b, 16) 'Tamaño de la Fuente
            cb.SetColorFill(BaseColor.BLACK)  'Color de Fuente


            'Cabecera
            medidaY -= 20

            ' Fields read below, going by their printed labels: 0 voucher number, 1 and 2 the
            ' subject's RIF and name, 3 the subject's address, 4 issue date, 5 to 7 document date,
            ' number and control number, 8 document total, 9 withholding base, 10 percentage text,
            ' 12 amount withheld, 13 delivery date.
            Dim DatosR As String() = Split(T_titulo, "|")


            ' The optional logo has its bottom-left corner at x 730, 80 points below the cursor,
            ' and is forced to 100 by 100 points whatever its aspect ratio.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Dim imagen_LOGOE As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                imagen_LOGOE.setAbsolutePosition(730, medidaY - 80)
                imagen_LOGOE.ScaleAbsoluteHeight(100)
                imagen_LOGOE.ScaleAbsoluteWidth(100)
                mipdf.Add(imagen_LOGOE)
            End If

            ' The demo banner appears only when Ltrue is False and LdemoX is not 2; it pushes
            ' every later block 30 points further down.
            If Ltrue = False And LdemoX <> 2 Then
                cb.ShowTextAligned(0, "Versión demostrativa Sistemas DordaBex - Selvitix ", 50, medidaY, 0)
                medidaY -= 30
            End If

            cb.ShowTextAligned(0, "COMPROBANTE DE RETENCIÓN DE IMPUESTOS MUNICIPALES", 150, medidaY, 0)

            medidaY -= 20
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(0, Law_ret_mcpal, 40, medidaY, 0)

            medidaY -= 30
            Wi = 100
            cb.SetFontAndSize(fuente_b, 9)
            cb.ShowTextAligned(0, "Fecha de Emisión", Wi, medidaY, 0)
            cb.ShowTextAligned(0, "Número Comprobante " & DatosR(0), Wi + 200, medidaY, 0)
            cb.ShowTextAligned(0, "Fecha de Entrega", Wi + 400, medidaY, 0)

            medidaY -= 10
            cb.SetFontAndSize(fuente, 9)
            cb.ShowTextAligned(0, DatosR(4), Wi, medidaY, 0)
            cb.ShowTextAligned(0, DatosR(13), Wi + 400, medidaY, 0)


            ' Datos del Agente de Retención

            medidaY -= 20
            cb.SetFontAndSize(fuente_b, 6)
            ' Alignment 1 centres the heading on x = Wi, so section titles straddle the left edge
            ' of the label column instead of starting at it.
            cb.ShowTextAligned(1, "DATOS DEL AGENTE DE RETENCIÓN", Wi, medidaY, 0)


            medidaY -= 20
            cb.SetFontAndSize(fuente_b, 9)
            cb.ShowTextAligned(0, "Nombre o Razón Social del Agente de Retención ", Wi, medidaY, 0)
            cb.ShowTextAligned(0, "Rif del Agente de Retención ", Wi + 500, medidaY, 0)

            medidaY -= 10
            cb.SetFontAndSize(fuente, 9)
            cb.ShowTextAligned(0, NombreEmpresa.ToString, Wi, medidaY, 0)
            cb.ShowTextAligned(0, RifEmpresa.ToString, Wi + 500, medidaY, 0)

            medidaY -= 10
            cb.ShowTextAligned(0, "Dirección fiscal del Agente de Retención", Wi, medidaY, 0)

            medidaY -= 10
            cb.ShowTextAligned(0, DirEmpresa.ToString, Wi, medidaY, 0)


            '   Datos del Sujeto retenido

            medidaY -= 20
            cb.SetFontAndSize(fuente_b, 6)
            cb.ShowTextAligned(1, "DATOS DEL SUJETO RETENIDO", Wi, medidaY, 0)


            medidaY -= 20
            cb.SetFontAndSize(fuente_b, 9)
            cb.ShowTextAligned(0, "Nombre o Razón Social del Sujeto Retenido", Wi, medidaY, 0)
            cb.ShowTextAligned(0, "Rif del Sujeto Retenido ", Wi + 500, medidaY, 0)

            medidaY -= 10
            cb.ShowTextAligned(0, DatosR(2), Wi, medidaY, 0)
            cb.ShowTextAligned(0, DatosR(1), Wi + 500, medidaY, 0)

            medidaY -= 10
            cb.ShowTextAligned(0, "Dirección fiscal del Sujeto Retenido", Wi, medidaY, 0)

            medidaY -= 10
            cb.ShowTextAligned(0, DatosR(3), Wi, medidaY, 0)


            medidaY -= 20
            Alicuota = 0
            ' Non-numeric fields fall back to 0 instead of failing, so a blank amount still prints
            ' as zero.
            If IsNumeric(DatosR(12)) Then
                Alicuota = CDbl(DatosR(12))
            End If

            BaseImponible = 0
            If IsNumeric(DatosR(8)) Then
                BaseImponible = CDbl(DatosR(8))
            End If

            RetencionIVA = 0
            If IsNumeric(DatosR(9)) Then
                RetencionIVA = CDbl(DatosR(9))
            End If


            cb.SetFontAndSize(fuente_b, 6)
            cb.ShowTextAligned(1, "DATOS DEL DOCUMENTO", Wi, medidaY, 0)

            medidaY -= 20
            cb.SetFontAndSize(fuente_b, 9)
            cb.ShowTextAligned(0, "Fecha de Documento", Wi, medidaY, 0)
            cb.ShowTextAligned(0, "Número de Documento", Wi + 200, medidaY, 0)
            cb.ShowTextAligned(0, "Número de Control", Wi + 400, medidaY, 0)
            cb.ShowTextAligned(0, "Total Documento ", Wi + 600, medidaY, 0)

            medidaY -= 10
            cb.ShowTextAligned(0, DatosR(5), Wi, medidaY, 0)
            cb.ShowTextAligned(0, DatosR(6), Wi + 200, medidaY, 0)
            cb.ShowTextAligned(0, DatosR(7), Wi + 400, medidaY, 0)
            ' The Total Documento column shows field 8, the same value later used as the base for
            ' Total a Pagar.
            cb.ShowTextAligned(0, My_Formati(BaseImponible, DecTot, 1), Wi + 600, medidaY, 0)

            medidaY -= 10
            cb.SetFontAndSize(fuente_b, 6)
            cb.ShowTextAligned(1, "DATOS DE LA RETENCIÓN SOBRE DOCUMENTO", Wi, medidaY, 0)

            medidaY -= 20
            cb.SetFontAndSize(fuente_b, 9)
            cb.ShowTextAligned(0, "Base Imponible de Retención ", Wi, medidaY, 0)
            cb.ShowTextAligned(0, "Porcentaje de Retención", Wi + 200, medidaY, 0)
            cb.ShowTextAligned(0, "Total a Retener " & Mone.ToString, Wi + 400, medidaY, 0)
            cb.ShowTextAligned(0, "Total a Pagar " & Mone.ToString, Wi + 600, medidaY, 0)


            medidaY -= 10
            cb.ShowTextAligned(0, My_Formati(RetencionIVA, DecTot, 1), Wi, medidaY, 0)
            cb.ShowTextAligned(0, DatosR(10) & " %", Wi + 200, medidaY, 0)
            cb.ShowTextAligned(0, My_Formati(Alicuota, DecTot, 1), Wi + 400, medidaY, 0)
            ' Total a Pagar is field 8 minus field 12; for example 1000 and 20 print as 980,
            ' formatted by My_Formati with DecTot decimals.
            cb.ShowTextAligned(0, My_Formati(BaseImponible - Alicuota, DecTot, 1), Wi + 600, medidaY, 0)

            medidaY -= 40
            ' Paths are drawn outside the text object, which is closed here and opened again after them.
            cb.EndText()
            cb.Stroke()

            ' A rectangle of zero height strokes as a 200-point horizontal line at y 80; these are
            ' the two signature lines, whose captions sit 10 points lower at y 70.
            cb.Rectangle(Wi + 50, 80, 200, 0)
            cb.Rectangle(Wi + 440, 80, 200, 0)
            cb.Stroke()
            ' Text mode is opened again for the rest of the text.
            cb.BeginText()

            cb.SetFontAndSize(fuente_b, 20)
            ' The 20-point summary repeats field 12, the amount withheld, together with the
            ' currency label.
            cb.ShowTextAligned(0, "Total a Retener " & Mone.ToString & " " & My_Formati(Alicuota, DecTot, 1), Wi + 50, medidaY, 0)

            cb.SetFontAndSize(fuente_b, 7)

            cb.ShowTextAligned(0, "El Agente de Retención", Wi + 50, 70, 0)
            cb.ShowTextAligned(0, "El Sujeto Retenido", Wi + 440, 70, 0)

            'Sello y firma
            Dim N_Selloyfirma As String = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"

            ' The optional stamp-and-signature image is placed at its natural size with its corner
            ' at 120,120, over the left signature area.
            If My.Computer.FileSystem.FileExists(N_Selloyfirma) Then

                Dim imagen_LOGOE As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(N_Selloyfirma)

                imagen_LOGOE.setAbsolutePosition(120, 120)
                mipdf.Add(imagen_LOGOE)

            End If

            ' Footer lines use fixed y coordinates, so they stay put however far medidaY has
            ' moved.
            cb.SetFontAndSize(fuente_b, 7)
            cb.ShowTextAligned(0, "Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", 20, 40, 0)
            cb.SetFontAndSize(fuente_b, 6)

            medidaY -= 10
            cb.ShowTextAligned(0, "Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")", 20, 30, 0)

            cb.EndText()
            ' The text object is ended, the writer flushed and the document closed, which writes
            ' the PDF's closing structures; only then is the file stream closed.
            pdfw.Flush()
            mipdf.Close()
            Archivo.Close()

            Return True

        Catch ex As Exception


            ' The document and its stream are closed before deleting so the file is released. A failed
            ' delete is ignored and the caller still gets False.
            If File.Exists(NombreArchivo) Then
                If mipdf.IsOpen Then
                    ' CerrarTexto runs on the content layer before Close because the failure may
                    ' have left a text object open.
                    CerrarTexto(cb)
                    mipdf.Close()
                End If
                If Archivo IsNot Nothing Then Archivo.Close()

                Try
                    File.Delete(NombreArchivo)
                Catch
                End Try

            End If

            ' False is returned whether or not the partial file could be removed.
            Return False
        Finally

            ' Both paths clear these references here; nothing is closed at this point, so closing
            ' must already have happened above.
            cb = Nothing 'Destruimos el objeto
            pdfw = Nothing
            mipdf = Nothing

        End Try

    End Function

#End Region
End Class
