''' <summary>
''' Payment in a crypto currency or a transfer between wallets: a bank payment whose amount is
''' entered with the currency's own number of decimals.
''' </summary>
Public Class Tpay_Crypto
    Inherits Tpay_Bancos

    Friend Overloads Sub SetInfoData(ByVal ititul As String, ByVal itituloTotal As String, ByVal itituloRef As String, ByVal imoneda As String, ByVal Valor1 As Double,
                                     ByVal iReferencia As String, ByVal BloquearMonto As Boolean, ByVal SinReferencia As Boolean, ByVal idbanco As Integer, ByVal nDecimales As Byte, ByVal SicobraIgtf As Boolean)
        Decimales = nDecimales
        MyBase.SetInfoData(ititul, itituloTotal, itituloRef, imoneda, Valor1, iReferencia, BloquearMonto, SinReferencia, idbanco, SicobraIgtf)
    End Sub
End Class
