' Sends each fiscal printer request to the driver class for the chosen model, picked by matching a
' model name string against fixed lists of names. Each public member creates a new driver object
' for the call and invokes one method on it. The two functions pass that method's Boolean result
' back, and an unmatched name gives False or no action. Each model name maps to the same driver
' class in all three members, so a model added to one list needs the same driver in the other two.
' These members keep no state of their own between calls.
Imports System.Web.UI.WebControls
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports win = System.Windows.Forms

Partial Public Class Fiscales
    ''' <summary>
    ''' Returns whatever the selected driver's date method reports. A name that matches no list,
    ''' including Nothing or an empty string, reaches the final Return False. The text must match a
    ''' literal exactly, so an extra trailing space falls through as unknown.
    ''' </summary>
    Public Function Get_fechayhoraPF(ModelodeImpresionDoc As String) As Boolean
        ' Plain Or evaluates every comparison instead of stopping at the first match. Since the
        ' comparisons have no side effects, this only costs time. This group of sixteen names is
        ' repeated in Set_CerrarPuertos and spread across several branches of Set_PrintCosas.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80"  Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20"  Or ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            ' A fresh driver instance per call means nothing from an earlier call is held by this
            ' object.
            Dim bio As New FiscalPrinters_TheFactory
            Return bio.BIO_fechaPrinter()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' EPfechaPrinter is invoked without parentheses; its Boolean value is returned
            ' directly.
            Dim mivolix As New FiscalPrinters_Pnp
            Return mivolix.EPfechaPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim rigazza As New FiscalPrinters_NetSoft
            Return rigazza.EPfechaPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Dim bematech As New FiscalPrinters_Bematech
            Return bematech.BM_FechaPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim vmax As New FiscalPrinters_Vmax
            ' Every Vmax model, whatever its print branch in Set_PrintCosas, uses the same
            ' Vx_fechaPrinter call here.
            Return vmax.Vx_fechaPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim corps As New FiscalPrinters_CorpEcrs
            Return corps.QUO_fechaPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim corps As New FiscalPrinters_IICorpEcrs
            Return corps.QUO_fechaPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim corps As New FiscalPrinters_Aeg
            Return corps.AEG_fechaPrinter
        End If
        ' Also reached when the model is unknown, so a caller cannot tell an unlisted name apart
        ' from a driver that answered False.
        Return False
    End Function

    ''' <summary>
    ''' Calls the close method of the matching driver. The PNP and Bematech names are matched but
    ''' make no call, so for those models, as for an unknown name, the method returns without any
    ''' action or error.
    ''' </summary>
    Public Sub Set_CerrarPuertos(ModelodeImpresionDoc As String)
        ' Same sixteen-name list as in Get_fechayhoraPF; both must stay in step.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80"  Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20"  Or ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim bio As New FiscalPrinters_TheFactory
            bio.BIO_Closeport()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim rigazza As New FiscalPrinters_NetSoft
            ' The close method name differs per driver (BIO_Closeport, RIGCierraPuerto,
            ' Vx_Closeport, QUO_CerrarPuerto, AEG_Closeport), so each branch names its own.
            rigazza.RIGCierraPuerto()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim vmax As New FiscalPrinters_Vmax
            vmax.Vx_Closeport()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim corps As New FiscalPrinters_CorpEcrs
            ' Sewoo and Devtech both call QUO_CerrarPuerto, but on two different classes, so each
            ' runs its own driver's version.
            corps.QUO_CerrarPuerto()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim corps As New FiscalPrinters_IICorpEcrs
            corps.QUO_CerrarPuerto()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim corps As New FiscalPrinters_Aeg
            corps.AEG_Closeport()
        End If
    End Sub

    ''' <summary>
    ''' Passes HeadersSTR, TituloSTR, both integer arrays and Dblinea through unchanged. Per model,
    ''' the only choices made here are the driver class and the leading integer argument. Returns
    ''' the driver's Boolean, or False for an unknown name.
    ''' </summary>
    Public Function Set_PrintCosas(ModelodeImpresionDoc As String, HeadersSTR As String, TituloSTR As String, MatricesDatos() As Integer, MsizesDatos() As Integer, Dblinea As Object) As Boolean
        ' Example: "Impresora Fiscal BIXOLON SRP-280" sends 40 as the first argument, while
        ' SRP-350 in the next branch sends 56.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim bio As New FiscalPrinters_TheFactory
            Return bio.BIO_PrintCosas(40, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            Dim bio As New FiscalPrinters_TheFactory
            Return bio.BIO_PrintCosas(56, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            Dim bio As New FiscalPrinters_TheFactory
            Return bio.BIO_PrintCosas(40, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Then
            Dim bio As New FiscalPrinters_TheFactory
            Return bio.BIO_PrintCosas(56, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            Dim bio As New FiscalPrinters_TheFactory
            ' HKA 112, HKA 80 and HKA 20 are the only TheFactory models given 48.
            Return bio.BIO_PrintCosas(48, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            Dim bio As New FiscalPrinters_TheFactory
            Return bio.BIO_PrintCosas(78, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            Dim bio As New FiscalPrinters_TheFactory
            Return bio.BIO_PrintCosas(78, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            Dim mivolix As New FiscalPrinters_Pnp
            ' PNP PFII 220 and pnpd DT01 send 38, while PNP PFII 300 in the next branch sends 78.
            ' All three use the same PNP_PrintCosas method.
            Return mivolix.PNP_PrintCosas(38, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            Dim mivolix As New FiscalPrinters_Pnp
            Return mivolix.PNP_PrintCosas(78, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim rigazza As New FiscalPrinters_NetSoft
            ' Rigazsa sends 38, the same value as the smaller PNP models.
            Return rigazza.RIG_PrintCosas(38, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Dim bematech As New FiscalPrinters_Bematech
            Return bematech.BM_PrintCosas(40, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim vmax As New FiscalPrinters_Vmax
            Return vmax.VX_PrintCosas(40, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            Dim vmax As New FiscalPrinters_Vmax
            Return vmax.VX_PrintCosas(48, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim vmax As New FiscalPrinters_Vmax
            Return vmax.VX_PrintCosas(78, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' The local is named vmax but holds a CorpEcrs driver. Sewoo, Devtech and AEG all send
            ' 40.
            Dim vmax As New FiscalPrinters_CorpEcrs
            Return vmax.QUO_PrintCosas(40, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim vmax As New FiscalPrinters_IICorpEcrs
            Return vmax.QUO_PrintCosas(40, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim vmax As New FiscalPrinters_Aeg
            Return vmax.AEG_PrintCosas(40, HeadersSTR, TituloSTR, MatricesDatos, MsizesDatos, Dblinea)
        End If
        ' Reached only when no branch matched the model name, since every branch above returns.
        Return False
    End Function
End Class
