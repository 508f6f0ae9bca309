' The barcode pictures that Misceláneos › Etiquetas de Código de Barra and the printed documents draw.
Public Class BarcodeTests
    <Fact>
    Public Sub Ean13TakesOnlyACodeWithItsCheckDigit()
        Dim codes As New Selvitix.CodigosBarraAll
        Dim good = codes.ReturnCodeBarEan13("7501031311309")
        Assert.NotNull(good)
        Assert.True(good.Width > 0)
        Assert.Null(codes.ReturnCodeBarEan13("7501031311308"))
        Assert.NotNull(codes.ReturnCodeBarQR("F-000123"))
    End Sub
End Class
