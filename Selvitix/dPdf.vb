' Part of a PDF-building class that holds the title and legal notice texts for a VAT withholding
' voucher, a helper that ends a text block left open on a content byte stream, and a function that
' scales an integer by a fixed factor.
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports System.Drawing.Imaging

Partial Public Class dPdf
    Dim MaxItems As Integer
    ''' <summary>
    ''' The voucher's fixed Spanish title and legal notice texts, kept as constants so every
    ''' generated voucher prints identical wording.
    ''' </summary>
    Const Tit_ret_IVA As String = "COMPROBANTE DE RETENCIÓN DE IMPUESTO AL VALOR AGREGADO I.V.A."
    Const Law_ret_IVA As String = "Ley IVA - Articulo 11: La administración Tributaria podrá designar como responsables del pago del impuesto, en calidad de agentes de retención, a quienes por sus funciones públicas o por razón de sus actividades privadas intervengan en operaciones gravadas con el impuesto establecido en este decreto con Rango, Valor y Fuerza de Ley."
    Const Law_ret_prov As String = "Este comprobante se emite cumpliendo con lo establecido en el Articulo N°. 16 de la providencia de Administrativa SNAT/2025/000054, de fecha 02 de Julio 2025, Publicada en Gaceta Oficial N° 43.171 del 16 de julio de 2025"
    ' Ends the text block an error left open, so the document can close. A block already ended
    ' makes EndText throw, and that is ignored.
    Private Shared Sub CerrarTexto(ByVal cb As PdfContentByte)
        Try
            If cb IsNot Nothing Then cb.EndText()
        Catch ex As Exception
        End Try
    End Sub
    Private Function calcularmed(ByVal lico As Integer) As Integer
        Dim nueva As Integer
        Dim temp As Double

        ' The input is scaled by 0.74375, and CInt rounds the product to the nearest integer, with
        ' ties going to the even one; for example, 100 gives 74.375, which becomes 74.
        temp = lico * 0.74375
        nueva = CInt(temp)
        calcularmed = nueva
    End Function

End Class
