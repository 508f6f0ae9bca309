' Routes three cash-register actions to the printer driver class that matches a configured model
' name: opening the cash drawer, printing a payment receipt, and printing a POS payment slip. Each
' public function compares the model name against fixed model strings and creates a fresh driver
' object on every call, so no printer state is kept here between calls. Matching models pass their
' inputs through to the driver and return its Boolean result. When no branch matches, the function
' reaches End Function without a Return, and Visual Basic returns the Boolean default, False. The
' functions need no particular call order.
Imports Selvitix.Ods
Imports Selvitix.FuncionesGlobales
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Selvitix.clsPrinterHL
Imports Selvitix.PosPaymetAdapter
Imports Selvitix.MedPosPaymetAdapter

Partial Public Class Fiscales


#Region "Fiscales Comunes"
    ''' <summary>
    ''' Opens the drawer by model name. Every condition is joined with Or rather than OrElse, so all
    ''' comparisons in a branch are evaluated even after one matches. When opt1 is omitted it is 0,
    ''' because Nothing converts to zero for a Single.
    ''' </summary>
    Public Function Set_GavetaOpen(ByVal ModelodeImpresionDoc As String, Optional opt1 As Single = Nothing) As Boolean
        'abrir gaveta de efectivo por comando
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            'All Bixolon SRP
            Dim T As New FiscalPrinters_TheFactory
            ' Only this branch forwards opt1. The other branches pass no argument or a literal 0,
            ' so for those models opt1 is ignored.
            Return T.BIO_GavetaOpenIt(opt1)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            'Practical Peripharals HB-5000
            Dim T As New FiscalPrinters_Pnp
            ' All three PNP models share one parameterless drawer call.
            Return T.PNPGavetaRJ11()

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            'Rigazsa
            Dim T As New FiscalPrinters_NetSoft
            Return T.RIGGavetaRJ11()

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            'Bematech 
            Dim T As New FiscalPrinters_Bematech
            Return T.BM_RJ11()

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            'JSC-Vx
            Dim T As New FiscalPrinters_Vmax
            Return T.Vx_RJ11()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            'SEWO SCK-T212 Quoindi
            Dim T As New FiscalPrinters_CorpEcrs
            ' Sewoo models use FiscalPrinters_CorpEcrs, and the Devtech model below uses
            ' FiscalPrinters_IICorpEcrs. Both expose QUO_GavetaOpenIt and both are called with 0,
            ' so only the class differs.
            Return T.QUO_GavetaOpenIt(0)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            'SEWO SCK-T212 Quoindi II
            Dim T As New FiscalPrinters_IICorpEcrs
            Return T.QUO_GavetaOpenIt(0)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            'Thermal printer AEG Ar-F420 R1, R2 and U suite
            Dim T As New FiscalPrinters_Aeg
            ' Only the single AEG model name reaches this driver. Any unmatched name falls through
            ' and returns False.
            Return T.AEG_GavetaOpenIt(0)

        End If
    End Function
    ''' <summary>
    ''' Prints a payment receipt. NroRecibo and alldata are passed to the driver unchanged, and this
    ''' function never inspects alldata. Each branch adds a fixed integer, and models in the same
    ''' branch share it. For example, "Impresora Fiscal HKA 80" matches the third branch and calls
    ''' BIO_ReciboPago(NroRecibo, alldata, 61).
    ''' </summary>
    Public Function Set_ReciboAll(ModelodeImpresionDoc As String, ByVal NroRecibo As Integer, ByVal alldata As Object) As Boolean
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            ' Todas las BIXOLON
            Dim t As New FiscalPrinters_TheFactory
            ' The SRP-280 is separated from the other BIXOLON models only so that it can receive
            ' 42 instead of 56. It uses the same driver method.
            Return t.BIO_ReciboPago(NroRecibo, alldata, 42)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            ' Todas las BIXOLON
            Dim t As New FiscalPrinters_TheFactory
            ' The Custom Kube, STAR HSP7000 and Dascom DT230 share the 56 value with the SRP-350
            ' and SRP-812, although their names are not BIXOLON.
            Return t.BIO_ReciboPago(NroRecibo, alldata, 56)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            ' Todas las HKA 
            Dim t As New FiscalPrinters_TheFactory
            ' HKA models use the same FiscalPrinters_TheFactory method as the BIXOLON group,
            ' differing only in the value 61.
            Return t.BIO_ReciboPago(NroRecibo, alldata, 61)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            Dim t As New FiscalPrinters_TheFactory
            ' The Pantum model has its own branch with 78.
            Return t.BIO_ReciboPago(NroRecibo, alldata, 78)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_ReciboPago(NroRecibo, alldata, 40)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_ReciboPago(NroRecibo, alldata, 80)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            'Practical Peripharals HB-5000
            Dim p As New FiscalPrinters_Pnp
            ' Both PNP branches currently pass the same value, 38. They stay separate branches, so
            ' one can be changed without the other.
            Return p.PNP_ReciboPago(NroRecibo, alldata, 38)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            'Practical Peripharals HB-8000
            Dim p As New FiscalPrinters_Pnp
            ' In Set_RecibosPOS the PNP PFII 300 receives 78 instead. Change the two values
            ' independently only on purpose.
            Return p.PNP_ReciboPago(NroRecibo, alldata, 38)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            'Recepcion de pagos 
            Dim g As New FiscalPrinters_NetSoft
            Return g.RIG_ReciboPago(NroRecibo, alldata, 38)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            'Impresora Fiscal Bematech MP-4000
            Dim t As New FiscalPrinters_Bematech
            Return t.BM_ReciboPago(NroRecibo, alldata, 40)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            'JSC-Vx
            Dim t As New FiscalPrinters_Vmax
            Return t.Vx_ReciboPago(NroRecibo, alldata, 40)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            'JSC-Vx
            Dim t As New FiscalPrinters_Vmax
            Return t.Vx_ReciboPago(NroRecibo, alldata, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            'JSC-Vx300
            Dim t As New FiscalPrinters_Vmax
            ' The Vmax 300 is the only Vmax model using 80. The other Vmax models are split
            ' between 40 and 48.
            Return t.Vx_ReciboPago(NroRecibo, alldata, 80)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
          ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Or
          ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Or
          ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            'SEWO SCK-T212 Quoindi
            Dim T As New FiscalPrinters_CorpEcrs
            ' In this function the Devtech DTP-80I and AEG R1 share the FiscalPrinters_CorpEcrs
            ' path with the Sewoo models. In Set_GavetaOpen and Set_RecibosPOS those two models go
            ' to FiscalPrinters_IICorpEcrs and FiscalPrinters_Aeg.
            Return T.QUO_ReciboPago(NroRecibo, alldata, 48)
        End If
    End Function

    ''' <summary>
    ''' Prints a POS payment slip from detallepago. Model grouping and the integer passed per branch
    ''' mostly mirror Set_ReciboAll. The main exceptions are the PNP PFII 300, the Bematech group,
    ''' and the Devtech and AEG models.
    ''' </summary>
    Public Function Set_RecibosPOS(ModelodeImpresionDoc As String, ByVal detallepago As String) As Boolean
        ' Exits with False before any driver object is created. Visual Basic string equality
        ' treats Nothing as equal to "", so a Nothing detallepago also returns False here.
        If detallepago = "" Then Return False
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            ' Todas las BIX
            Dim t As New FiscalPrinters_TheFactory
            ' Same 42 value as the matching SRP-280 branch in Set_ReciboAll, but this calls
            ' BIO_ReciboPOS with the detail string instead of a receipt number and data object.
            Return t.BIO_ReciboPOS(detallepago, 42)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            ' Todas las BIX
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_ReciboPOS(detallepago, 56)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            ' Todas las HKA 
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_ReciboPOS(detallepago, 61)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_ReciboPOS(detallepago, 78)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_ReciboPOS(detallepago, 40)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_ReciboPOS(detallepago, 80)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            'Practical Peripharals HB-5000
            Dim p As New FiscalPrinters_Pnp
            Return p.PNP_ReciboPos(detallepago, 38)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            'Practical Peripharals HB-8000
            Dim p As New FiscalPrinters_Pnp
            ' This is the only PNP model given 78 here. The other two PNP models keep 38.
            Return p.PNP_ReciboPos(detallepago, 78)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            'Rigazsa
            Dim g As New FiscalPrinters_NetSoft
            Return g.RIG_ReciboPos(detallepago, 38)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            'Impresora Fiscal Bematech MP-4000
            Dim t As New FiscalPrinters_Bematech
            ' The Bematech method takes only the detail string, so no per-model integer is passed
            ' for these three models.
            Return t.BM_ReciboPos(detallepago)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            'JSC-Vx
            Dim t As New FiscalPrinters_Vmax
            Return t.Vx_ReciboPos(detallepago, 40)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            'JSC-Vx
            Dim t As New FiscalPrinters_Vmax
            Return t.Vx_ReciboPos(detallepago, 48)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            'JSC-Vx300
            Dim t As New FiscalPrinters_Vmax
            Return t.Vx_ReciboPos(detallepago, 80)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            'SEWO SCK-T212 
            Dim T As New FiscalPrinters_CorpEcrs
            ' Sewoo models stay on FiscalPrinters_CorpEcrs with 48.
            Return T.QUO_ReciboPOS(detallepago, 48)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            ' impresora fiscal sewo 12 x 35 Quoindi 
            Dim T As New FiscalPrinters_IICorpEcrs
            ' Same method name and value as the Sewoo branch, but on FiscalPrinters_IICorpEcrs.
            Return T.QUO_ReciboPOS(detallepago, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            'Thermal printer AEG Ar-F420 R1, R2 and U suite
            Dim T As New FiscalPrinters_Aeg
            ' The AEG model uses its own driver class here with 48. Unlisted models skip every
            ' branch and return the default False.
            Return T.AEG_ReciboPOS(detallepago, 48)
        End If


    End Function


#End Region
End Class
