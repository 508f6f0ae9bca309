' Reprints a credit note on a fiscal printer, choosing the printer driver class and copy routine
' from the configured model name. Set_ReimprimeNotaCREDITO tests the model string against fixed
' model names in turn. On the first match it creates a fresh driver object and forwards the
' caller's document data to it unchanged: header, totals, payment breakdown, tax amounts and
' notes. Each call also passes two integers that are fixed for that branch. The driver's Boolean
' result is returned directly, and no state is kept between calls.
Imports MySql.Data.MySqlClient


Imports Selvitix.ClsFacturas


Partial Public Class Fiscales


    ''' <summary>
    ''' Takes every document value already computed by the caller; nothing here validates or
    ''' recalculates them. The values b1a through bea and i1a through i3a are passed as a group, and
    ''' their position in each call matters because the drivers receive them positionally. Each
    ''' model literal appears in only one condition, so branch order does not change which driver is
    ''' chosen. Only the first trailing integer varies from branch to branch; the second is always
    ''' 1.
    ''' </summary>
    Public Function Set_ReimprimeNotaCREDITO(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double,
                            ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String,
                           ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                           ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                           ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double,
                           ByVal i3a As Double, nota1 As String, nota2 As String, ByVal Serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean

        Dim NumCopia As String = "NOTA DE CREDITO"

        ' The whole literal model name is compared, so a configuration value spelled differently
        ' from these strings skips this branch. The SRP-280 is kept apart from the SRP-350/812
        ' group because it passes 42 instead of 56 as the first trailing integer.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            ' A new driver object is created on each call, so nothing from an earlier reprint
            ' carries over into this one.
            Dim FPBIX As New FiscalPrinters_TheFactory
            ' After i3a come the two per-branch integers, here 42 and 1, then nota1, nota2, the
            ' printer serial and NmontoIGTF. The call's Boolean becomes the result of the whole
            ' method.
            Return FPBIX.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 42, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then
            ' Uses the same driver and routine as the SRP-280 branch; only the first trailing
            ' integer differs (56). Or evaluates all three comparisons, which has no side effects
            ' here.
            Dim FPBIX As New FiscalPrinters_TheFactory
            Return FPBIX.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 56, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            ' The HKA models also go through BIO_CopiaFull, with 61 as the per-branch integer, a
            ' value no other branch uses.
            Dim FPBIX As New FiscalPrinters_TheFactory
            Return FPBIX.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 61, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal HKA
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            ' Pantum uses the same TheFactory routine with 78, the value also passed by the Dascom
            ' Tally, Rigazsa and PNP PFII 300 branches.
            Dim FPPantum As New FiscalPrinters_TheFactory
            Return FPPantum.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                             prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                             diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                             MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                             b1a, b2a, b3a, b4a, bea, i1a, i2a,
                             i3a, 78, 1, nota1, nota2, Serialprt1, NmontoIGTF)

            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal Serial Pantum

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            ' STAR HSP7000 sends exactly the same arguments as the SRP-350/812/Kube branch; it
            ' differs only in the model name tested, so merging it into that condition would not
            ' change the call made.
            Dim FPSTAR As New FiscalPrinters_TheFactory
            Return FPSTAR.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 56, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            ' ACLAS PP9 and PP9 PLUS pass 48, the same integer as the Vmax 580 group, but through
            ' FiscalPrinters_TheFactory rather than FiscalPrinters_Vmax.
            Dim FPPP9 As New FiscalPrinters_TheFactory
            Return FPPP9.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, b4a, bea, i1a, i2a,
                          i3a, 48, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then
            ' OKI passes 80, matching Vmax 300, again through the TheFactory routine.
            Dim FPOKI As New FiscalPrinters_TheFactory
            Return FPOKI.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, b4a, bea, i1a, i2a,
                          i3a, 80, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            ' All three Dascom Tally names, including the one ending in _OLD, share one call with
            ' 78.
            Dim FPDT1125 As New FiscalPrinters_TheFactory
            Return FPDT1125.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 78, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            ' Dascom DT230 stays on BIO_CopiaFull but passes 64, a value used by this branch
            ' alone.
            Dim FPDT230 As New FiscalPrinters_TheFactory
            Return FPDT230.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 64, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' Rigazsa is the first branch that leaves FiscalPrinters_TheFactory: it calls
            ' RIGCopiaFull on FiscalPrinters_NetSoft with the same argument order and 78.
            Dim FPIT1125 As New FiscalPrinters_NetSoft
            Return FPIT1125.RIGCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 78, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            ' PNP PFII 220 and pnpd DT01 use FiscalPrinters_Pnp with 38.
            Dim FPPNP As New FiscalPrinters_Pnp
            Return FPPNP.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 38, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' Same class and routine as the branch above; only the integer changes to 78, which is
            ' why PFII 300 is tested separately.
            Dim FPPNP As New FiscalPrinters_Pnp
            Return FPPNP.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, b4a, bea, i1a, i2a,
                         i3a, 78, 1, nota1, nota2, Serialprt1, NmontoIGTF)
            'DECRETAR logica de imprecion de facturA COMO COPIA en la prt fiscal
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' Bematech and Solux models call BM_CopiaFull, whose argument list has one extra slot
            ' in the tax group. A literal 0 sits after b3a, so b4a, bea and the i values each move
            ' one position to the right. Removing or moving that 0 would shift every later value
            ' into a different parameter.
            Dim FPBMT As New FiscalPrinters_Bematech
            Return FPBMT.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                         prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                         diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                         MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                         b1a, b2a, b3a, 0, b4a, bea, i1a, i2a,
                         i3a, 40, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            ' Vmax 280 and 223/224 pass 40, the same integer as the Bematech branch, through
            ' FiscalPrinters_Vmax.Vx_CopiaFull with the full argument list.
            Dim FPVMX As New FiscalPrinters_Vmax
            Return FPVMX.Vx_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, b4a, bea, i1a, i2a,
                          i3a, 40, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            ' The four larger Vmax models share one call with 48.
            Dim FPVMX As New FiscalPrinters_Vmax
            Return FPVMX.Vx_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, b4a, bea, i1a, i2a,
                          i3a, 48, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            ' Vmax 300 uses the same routine as the other Vmax branches but passes 80.
            Dim FPVMX As New FiscalPrinters_Vmax
            Return FPVMX.Vx_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, b4a, bea, i1a, i2a,
                          i3a, 80, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' The Sewoo call passes a shorter list. b4a is left out of the tax group and nothing
            ' follows Serialprt1, so b4a and NmontoIGTF never reach QUO_CopiaFull for these
            ' models.
            Dim FPSEW As New FiscalPrinters_CorpEcrs
            Return FPSEW.QUO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, bea, i1a, i2a,
                          i3a, 42, 1, nota1, nota2, Serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            ' Devtech uses FiscalPrinters_IICorpEcrs, a different class from the Sewoo branch. Its
            ' QUO_CopiaFull call still has the same shortened argument list, also without b4a and
            ' NmontoIGTF.
            Dim SD2 As New FiscalPrinters_IICorpEcrs
            Return SD2.QUO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, bea, i1a, i2a,
                          i3a, 42, 1, nota1, nota2, Serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            ' AEG R1 is the last model tested and passes the full list with 56. A model string
            ' that matches no branch leaves the If block without executing any Return. The method
            ' then ends with the default Boolean value, False, and no printer routine is called. A
            ' caller therefore sees the same False for an unknown model as for a driver that
            ' returned False.
            Dim Faeg As New FiscalPrinters_Aeg
            Return Faeg.AEG_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar,
                          prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii,
                          diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                          MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum,
                          b1a, b2a, b3a, b4a, bea, i1a, i2a,
                          i3a, 56, 1, nota1, nota2, Serialprt1, NmontoIGTF)
        End If

    End Function


End Class
