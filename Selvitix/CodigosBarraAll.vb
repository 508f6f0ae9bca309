' Wraps ZXing's BarcodeWriter to render a string as a QR, Code 128, EAN-13 or Code 39 image; each
' method builds its own writer, sets the format, and returns Nothing instead of throwing when
' encoding fails.
Imports System.Windows.Forms
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode
Imports System.Drawing
Public Class CodigosBarraAll
    Public Function ReturnCodeBarQR(ByVal elcode As String) As Image
        Try
            Dim barwriter As New BarcodeWriter
            barwriter.Format = BarcodeFormat.QR_CODE
            ' Write throws on content the format cannot encode, and the Catch turns that into
            ' Nothing, so callers must check the result.
            Return barwriter.Write(elcode)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function ReturnCodeBarCode128(ByVal elcode As String, ByVal MostrarTexto As Boolean) As Image
        Try
            Dim barwriter As New BarcodeWriter
            barwriter.Format = BarcodeFormat.CODE_128
            ' PureBarcode suppresses the human-readable text under the bars; when text is wanted,
            ' the writer's default options stay in place.
            If MostrarTexto = False Then
                Dim x As New EncodingOptions
                x.PureBarcode = True
                barwriter.Options = x
            End If
            Return barwriter.Write(elcode)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function ReturnCodeBarEan13(ByVal elcode As String) As Image
        Try
            Dim barwriter As New BarcodeWriter
            barwriter.Format = BarcodeFormat.EAN_13
            ' EAN-13 takes only digit strings of its fixed length, so other input ends in the
            ' Catch.
            Return barwriter.Write(elcode)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function ReturnCodeBarCode39(ByVal elcode As String, ByVal MostrarTexto As Boolean) As Image
        Try
            Dim barwriter As New BarcodeWriter
            barwriter.Format = BarcodeFormat.CODE_39
            ' Same option handling as the Code 128 method.
            If MostrarTexto = False Then
                Dim x As New EncodingOptions
                x.PureBarcode = True
                barwriter.Options = x
            End If

            Return barwriter.Write(elcode)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
