' Routes the operator close, X report, Z report and printer check requests to the driver class
' that matches the configured fiscal printer model. Each public function compares the model name
' against fixed literal names in an If/ElseIf chain. It then creates a new instance of the
' matching driver class and returns that driver's Boolean result directly. One driver class can
' serve many models; for example, the TheFactory class handles the Bixolon, ACLAS, OKI, Dascom,
' Custom, HKA, Pantum and Star names. A model name that matches no branch reaches End Function and
' yields False.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Selvitix.FiscalPrinters_Vmax
Imports Selvitix.FiscalPrinters_CorpEcrs
Imports Selvitix.FiscalPrinters_TheFactory
Imports Selvitix.FiscalPrinters_NetSoft
Imports Selvitix.FiscalPrinters_Bematech
Imports Selvitix.FiscalPrinters_Pnp
Imports Selvitix.FiscalPrinters_IICorpEcrs
Imports Selvitix.FiscalPrinters_Aeg

Partial Public Class Fiscales


#Region "CIERRE DE OPERADOR"
    ''' <summary>
    ''' Sends the operator close to the driver for the given model, passing parametros through
    ''' unchanged. The first argument of each driver call is a per-model number fixed in this chain:
    ''' 40, 56, 61, 78 or 80 for TheFactory, 38 or 78 for Pnp, 38 for NetSoft, 40 for Bematech, 40,
    ''' 48 or 80 for Vmax, and 40 for CorpEcrs, IICorpEcrs and Aeg. Only the Pnp, NetSoft, Bematech
    ''' and Vmax branches receive objtt1 and objtt2; the other branches ignore them.
    ''' </summary>
    Public Function Set_CierreOperador(ByVal ModelodeImpresionDoc As String,
                                ByVal parametros As String,
                                ByVal objtt1 As DataGridView,
                                ByVal objtt2 As DataGridView) As Boolean

        ' Branches are tested from top to bottom and the first match returns, so a name listed in
        ' two branches gets the earlier branch's argument. Names are compared with =, so spacing
        ' and punctuation must match the literals exactly.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_Operador(40, parametros)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" _
            Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" _
            Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_Operador(56, parametros)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" _
            Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            ' The ACLAS PP9 models use the same driver and the same number, 40, as the SRP-280
            ' branch above, but they are kept as a separate case.
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_Operador(40, parametros)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Then
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_Operador(56, parametros)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" _
            Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" _
            Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            ' The three HKA names share a single call to the same driver, with 61 as the first
            ' argument.
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_Operador(61, parametros)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_Operador(78, parametros)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_Operador(80, parametros)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" _
            Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            ' Both Pnp branches call PNP_OPERADOR but pass different numbers: PFII 220 and DT01
            ' get 38, while PFII 300 gets 78. Both branches also pass the two grids along.
            Dim tfs As New FiscalPrinters_Pnp
            Return tfs.PNP_OPERADOR(38, parametros, objtt1, objtt2)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            Dim tfs As New FiscalPrinters_Pnp
            Return tfs.PNP_OPERADOR(78, parametros, objtt1, objtt2)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' Rigazsa is the only model routed to the NetSoft driver, and its first argument is
            ' 38.
            Dim tfs As New FiscalPrinters_NetSoft
            Return tfs.RIG_OPERADOR(38, parametros, objtt1, objtt2)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
               ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
               ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Dim tfs As New FiscalPrinters_Bematech
            Return tfs.BM_Operador(40, parametros, objtt1, objtt2)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            ' The Vmax models are split into three groups by the first argument: 280 and 223/224
            ' get 40, the next branch gets 48, and Vmax 300 gets 80. All three groups call the
            ' same Vx_OPERADOR method.
            Dim tfs As New FiscalPrinters_Vmax
            Return tfs.Vx_OPERADOR(40, parametros, objtt1, objtt2)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            Dim tfs As New FiscalPrinters_Vmax
            Return tfs.Vx_OPERADOR(48, parametros, objtt1, objtt2)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim tfs As New FiscalPrinters_Vmax
            Return tfs.Vx_OPERADOR(80, parametros, objtt1, objtt2)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' The Sewoo and Devtech branches both call a method named QUO_Operador with 40, but on
            ' two different classes, CorpEcrs and IICorpEcrs, so they do not share one
            ' implementation.
            Dim tfs As New FiscalPrinters_CorpEcrs
            Return tfs.QUO_Operador(40, parametros)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim tfs As New FiscalPrinters_IICorpEcrs
            Return tfs.QUO_Operador(40, parametros)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim tfs As New FiscalPrinters_Aeg
            Return tfs.AEG_Operador(40, parametros)
        End If

    End Function
#End Region

#Region "CIERRE X REPORTE X"
    ''' <summary>
    ''' Requests an X report from the driver for the given model. Unlike the operator close, this
    ''' call passes no model-specific number and no grids, so every model served by one driver class
    ''' makes the identical call. A name that matches no branch returns False.
    ''' </summary>
    Public Function Set_CierreX(ByVal ModelodeImpresionDoc As String) As Boolean

        ' These sixteen names all go to TheFactory's BIO_CierreX. The same sixteen names appear in
        ' Set_CierreZ and Get_CheckPF, so a model added to this driver must be added to all three
        ' lists, and also to Set_CierreOperador with its number.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or
           ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or
           ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or
           ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or
           ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or
           ModelodeImpresionDoc = "Impresora Fiscal OKI" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or
           ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or
           ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or
           ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then

            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_CierreX

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or
               ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
               ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' All three Pnp names share PNPCierreX, because the 38 and 78 split used for the
            ' operator close does not apply here.
            Dim tfs As New FiscalPrinters_Pnp
            Return tfs.PNPCierreX
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
               ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
               ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Dim tfs As New FiscalPrinters_Bematech
            Return tfs.BM_CierreX
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim tfs As New FiscalPrinters_NetSoft
            Return tfs.RIGCierreX
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            ' All seven Vmax names share Vx_CierreX in a single branch, while Set_CierreOperador
            ' spreads these same models across three branches.
            Dim tfs As New FiscalPrinters_Vmax
            Return tfs.Vx_CierreX
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim tfs As New FiscalPrinters_CorpEcrs
            ' Sewoo models use the CorpEcrs class and Devtech uses IICorpEcrs, even though both
            ' classes expose a method with the same name.
            Return tfs.QUO_CierreX()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim tfs As New FiscalPrinters_IICorpEcrs
            Return tfs.QUO_CierreX()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim tfs As New FiscalPrinters_Aeg
            Return tfs.AEG_CierreX()
        End If

    End Function
#End Region

#Region "CIERRE Z REPORTE Z "
    ''' <summary>
    ''' Requests a Z report, using the same model groups and driver classes as Set_CierreX but
    ''' calling each driver's Z method. A name that matches no branch returns False.
    ''' </summary>
    Public Function Set_CierreZ(ByVal ModelodeImpresionDoc As String) As Boolean

        ' Custom Kube and HKA 112 share a source line here, but the group holds the same sixteen
        ' names as in Set_CierreX.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or
           ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or
           ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or
           ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or
           ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or
           ModelodeImpresionDoc = "Impresora Fiscal OKI" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or
           ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or
           ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or
           ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then

            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_CierreZ

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" _
            Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' PFII 220, DT01 and PFII 300 all call the same PNPCierreZ with no extra arguments.
            Dim tfs As New FiscalPrinters_Pnp
            Return tfs.PNPCierreZ
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim tfs As New FiscalPrinters_NetSoft
            Return tfs.RIGCierreZ

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
            ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
            ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Dim tfs As New FiscalPrinters_Bematech
            Return tfs.BM_CierreZ

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim tfs As New FiscalPrinters_Vmax
            Return tfs.Vx_CierreZ
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim tfs As New FiscalPrinters_CorpEcrs
            Return tfs.QUO_CierreZ()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim tfs As New FiscalPrinters_IICorpEcrs
            Return tfs.QUO_CierreZ()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim tfs As New FiscalPrinters_Aeg
            ' AEG R1 closes the chain, and an unmatched name falls through to a False result.
            Return tfs.AEG_CierreZ()
        End If
    End Function
#End Region


#Region "CHECKEO DE PRINTER FISCAL"
    ''' <summary>
    ''' Checks the printer for the given model by delegating to the matching driver, using the same
    ''' model groups as the report functions. A False result can come from the driver or from a name
    ''' that matches no branch, and the return value alone does not tell these two cases apart.
    ''' </summary>
    Public Function Get_CheckPF(ByVal ModelodeImpresionDoc As String) As Boolean
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or
           ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or
           ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or
           ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or
           ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or
           ModelodeImpresionDoc = "Impresora Fiscal OKI" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or
           ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or
           ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or
           ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or
           ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or
           ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim tfs As New FiscalPrinters_TheFactory
            Return tfs.BIO_CheckPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" _
            Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            Dim tfs As New FiscalPrinters_Pnp
            Return tfs.PNPCheckPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim tfs As New FiscalPrinters_NetSoft
            Return tfs.RIGCheckPrinter()

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
            ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
            ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' For the Bematech and Solux models, the check result comes from BM_NumeroFCT rather
            ' than from a method named for a printer check. Whatever that call returns is what
            ' this function reports.
            Dim tfs As New FiscalPrinters_Bematech
            Return tfs.BM_NumeroFCT

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim tfs As New FiscalPrinters_Vmax

            ' A new Vmax instance is created for each check, as in every branch, so no instance
            ' state carries over from earlier calls made through this class.
            Return tfs.Vx_CheckPrinter
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim tfs As New FiscalPrinters_CorpEcrs
            Return tfs.QUO_CheckPrinter()

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim tfs As New FiscalPrinters_IICorpEcrs
            ' Devtech uses IICorpEcrs while the Sewoo branch above uses CorpEcrs, even though both
            ' call a method named QUO_CheckPrinter.
            Return tfs.QUO_CheckPrinter()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim tfs As New FiscalPrinters_Aeg
            ' AEG R1 is the final match. Any other model name returns False without contacting a
            ' printer.
            Return tfs.AEG_CheckPrinter()
        End If

    End Function
#End Region


End Class
