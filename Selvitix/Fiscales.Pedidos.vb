' Sends an order ticket to whichever fiscal-printer driver class matches a printer model name, and
' reports whether that driver succeeded. Set_Pedidos compares the model string against a chain of
' fixed names. The matching branch creates a new driver object and passes every order argument
' through unchanged, plus one integer that depends on the model. The driver's Boolean result is
' returned as-is, and no state is kept between calls.
Imports MySql.Data.MySqlClient
Imports Selvitix.AccesoLogica
Imports System.Drawing.Imaging
Imports DFiscalCOM
Imports System.Drawing.Printing

Partial Public Class Fiscales

    ''' <summary>
    ''' The model name must match one of the literals below exactly, so spelling or spacing
    ''' differences fall through every branch. npedido through i3 are not read or checked here; they
    ''' go straight to the driver. When nothing matches, no value is assigned, so the function
    ''' returns False, the default for Boolean.
    ''' </summary>
    Friend Function Set_Pedidos(ByVal ModelodeImpresionDoc As String, ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double) As Boolean
        '//////////////////
        'IMPRIMIR TICKETS
        '//////////////////
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 42)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 56)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 61)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 78)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 56)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 80)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            Dim IFT As New FiscalPrinters_TheFactory
            Set_Pedidos = IFT.BIO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 56)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            Dim IFT As New FiscalPrinters_Pnp
            Set_Pedidos = IFT.PNP_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 38)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            Dim IFT As New FiscalPrinters_Pnp
            Set_Pedidos = IFT.PNP_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 78)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim IFT As New FiscalPrinters_NetSoft
            Set_Pedidos = IFT.RIG_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 38)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Set_Pedidos = True
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim IFT As New FiscalPrinters_Vmax
            Set_Pedidos = IFT.Vx_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 38)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            Dim IFT As New FiscalPrinters_Vmax
            Set_Pedidos = IFT.Vx_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 46)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim IFT As New FiscalPrinters_Vmax
            Set_Pedidos = IFT.Vx_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 78)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim IFT As New FiscalPrinters_CorpEcrs
            Set_Pedidos = IFT.QUO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim IFT As New FiscalPrinters_IICorpEcrs
            Set_Pedidos = IFT.QUO_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim IFT As New FiscalPrinters_Aeg
            Set_Pedidos = IFT.AEG_Pedidos(npedido, Obji, n2, n3, n4, n5, n6, prdes, Tot_Desc, prRec, Tot_Recargo, SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, 48)
        End If
    End Function

End Class
