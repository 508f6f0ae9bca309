' Maps a fiscal printer model name, as configured, to the driver class for that printer family,
' then hands the request to it. Set_PrintText forwards one piece of free text, and
' Set_Reimprimefactura forwards a full invoice reprint with its totals, payments and customer
' data. Both methods recognise the same set of model names, so any model added to one must also be
' added to the other. Each call creates a new driver object and returns that driver's Boolean
' result. The only shared state read here is the pair of class-level flags that decide whether the
' reprinted customer name gets a demo prefix.
Imports merchant
Imports itextsharp.text
Imports System.Drawing
Partial Public Class Fiscales

#Region "Imp. Fiscal"

    ''' <summary>
    ''' Picks the driver by exact comparison of the model name. If the name matches no branch, no
    ''' assignment happens, so the function returns the Boolean default, False, without printing
    ''' anything. Or evaluates every comparison in a branch rather than short-circuiting, which only
    ''' costs time, because none of them has side effects.
    ''' </summary>
    Public Function Set_PrintText(ByVal ModelodeImpresionDoc As String, ByVal Ntext As String) As Boolean
        ' Every model in this list is served by FiscalPrinters_TheFactory. Set_Reimprimefactura
        ' splits this same group into several branches because those models need different numeric
        ' arguments for a reprint.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or
            ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or
            ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or
            ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or
            ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or
            ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            ' A new driver instance is created for each call, so nothing carries over from one
            ' call to the next.
            Dim dat As New FiscalPrinters_TheFactory
            Set_PrintText = dat.BIO_PrintText(Ntext)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
               ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' All three PNP models share one text routine, although the reprint method separates
            ' the PFII 300 from the other two.
            Dim doc As New FiscalPrinters_Pnp
            Set_PrintText = doc.PNP_PrintText(Ntext)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' Rigazsa is the only model routed to FiscalPrinters_NetSoft.
            Dim doc As New FiscalPrinters_NetSoft
            Set_PrintText = doc.RIGPrintText(Ntext)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
               ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' The two Bematech models and the Solux model share the Bematech driver.
            Dim doc As New FiscalPrinters_Bematech
            Set_PrintText = doc.BM_PrintText(Ntext)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            ' All seven Vmax names go to one text routine, although their reprint calls pass three
            ' different constants.
            Dim doc As New FiscalPrinters_Vmax
            Set_PrintText = doc.Vx_PrintText(Ntext)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' The Sewoo models use FiscalPrinters_CorpEcrs. The Devtech model calls a method with
            ' the same name, QUO_PrintText, on a different class.
            Dim doc As New FiscalPrinters_CorpEcrs
            Set_PrintText = doc.QUO_PrintText(Ntext)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            ' Devtech goes to FiscalPrinters_IICorpEcrs, not to the CorpEcrs class used for the
            ' Sewoo models.
            Dim doc As New FiscalPrinters_IICorpEcrs
            Set_PrintText = doc.QUO_PrintText(Ntext)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            ' AEG R1 is the last branch. Any name after it falls through and the function returns
            ' False.
            Dim doc As New FiscalPrinters_Aeg
            Set_PrintText = doc.AEG_PrintText(Ntext)
        End If
    End Function

    ''' <summary>
    ''' Passes a stored invoice and its amounts to the reprint routine of the driver that matches
    ''' the model. nrft is converted with CInt, so a non-numeric invoice number throws before any
    ''' driver is reached, and a fractional one is rounded. Each branch adds a model-specific
    ''' integer constant after i3a, followed by a fixed 0 and three empty strings. Models that share
    ''' a driver are split into separate branches wherever that constant differs. If the model name
    ''' is not matched, the function returns False.
    ''' </summary>
    Public Function Set_Reimprimefactura(ByVal nrft As String, ByVal ModelodeImpresionDoc As String,
                                         ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double,
                                         ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                                         ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                                         ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                                         ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                                         ByVal vendedor As String, ByVal Transporte As String,
                                         ByVal CajasBul As String, ByVal MontosPagados() As Double,
                                         ByVal MontosPagadosDet() As String, ByVal Mipago As Double, mensajeNuevo As String, ByVal PedNum As Integer,
                                         ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double,
                                         ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal NmontoIGTF As Double) As Boolean
        ' Stays empty unless the demo condition below is met, so in normal operation the customer
        ' name passes through unchanged.
        Dim aphj As String = ""
        ' Keeps the caller's name before clinti is overwritten. Because clinti is ByVal, the
        ' caller's own variable is never changed.
        Dim clin As String = clinti
        ' The prefix is added only when Ltrue is False and LdemoX is not 2. For example, with
        ' Ltrue False and LdemoX 0, the name "Cliente" becomes "DEMO ----- >Cliente". With LdemoX
        ' 2 the name stays "Cliente".
        If Ltrue = False And LdemoX <> 2 Then
            aphj = "DEMO ----- >"
        End If

        ' This has to run before the dispatch, because every branch below passes clinti on to the
        ' driver.
        clinti = aphj & clin
        ' The SRP-280 has its own branch, separate from the SRP-350/812, because it passes 42
        ' where they pass 56.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim dat As New FiscalPrinters_TheFactory
            ' The argument order must match BIO_CopiaFull exactly. The positional constants near
            ' the end (42, 0, "", "", "") are the only values that differ from the caller's
            ' inputs.
            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                 prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                 MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea,
                                                 i1a, i2a, i3a, 42, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then
            ' These three models and the STAR HSP7000 further down all pass 56, but they sit in
            ' separate branches.
            Dim dat As New FiscalPrinters_TheFactory
            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                 prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                 MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea,
                                                 i1a, i2a, i3a, 56, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or
               ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            ' The three HKA models share the constant 61, which no other model in this method
            ' uses.
            Dim dat As New FiscalPrinters_TheFactory

            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                     prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                     FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                     MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                     bea, i1a, i2a, i3a, 61, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            ' Pantum passes 78, the same value as the Dascom Tally group, the Rigazsa and the PNP
            ' PFII 300.
            Dim dat As New FiscalPrinters_TheFactory

            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                     prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                     FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                     MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                     bea, i1a, i2a, i3a, 78, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            ' The STAR HSP7000 uses the same driver and the same constant (56) as the SRP-350
            ' branch, so merging the two branches would not change what is sent.
            Dim dat As New FiscalPrinters_TheFactory

            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                     prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                     FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                     MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                     bea, i1a, i2a, i3a, 56, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            ' Both ACLAS models pass 39.
            Dim dat As New FiscalPrinters_TheFactory
            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                 prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                 MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea,
                                                 i1a, i2a, i3a, 39, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then
            ' OKI passes 80, the same value as the Vmax 300, which uses a different driver.
            Dim dat As New FiscalPrinters_TheFactory
            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                 prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                 MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea,
                                                 i1a, i2a, i3a, 80, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or
               ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
               ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            ' The three Dascom Tally names, including the _OLD variant, all pass 78.
            Dim dat As New FiscalPrinters_TheFactory
            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                 prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                 MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea,
                                                 i1a, i2a, i3a, 78, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            ' The DT230 passes 64, unlike the other Dascom models, which pass 78, so it needs its
            ' own branch.
            Dim dat As New FiscalPrinters_TheFactory
            Set_Reimprimefactura = dat.BIO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                 prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                 MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea,
                                                 i1a, i2a, i3a, 64, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' The Rigazsa reprint goes through RIGCopiaFull on FiscalPrinters_NetSoft, with the
            ' same argument shape as BIO_CopiaFull and the constant 78.
            Dim dat As New FiscalPrinters_NetSoft
            Set_Reimprimefactura = dat.RIGCopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                 prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                 MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea,
                                                 i1a, i2a, i3a, 78, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            ' PNP PFII 220 and DT01 pass 38, while the PFII 300 below passes 78 to the same
            ' method.
            Dim doc As New FiscalPrinters_Pnp
            Set_Reimprimefactura = doc.PNPCopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                    Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                                    FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                    MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                    bea, i1a, i2a, i3a, 38, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' Only the constant separates this branch from the PFII 220/DT01 branch.
            Dim doc As New FiscalPrinters_Pnp
            Set_Reimprimefactura = doc.PNPCopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                    Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                                    FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                    MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                    bea, i1a, i2a, i3a, 78, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
               ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' Solux SX-MP-4200 shares the Bematech driver and its argument layout.
            Dim doc As New FiscalPrinters_Bematech
            ' This argument list has an extra literal 0 between b3a and b4a, so b4a and every
            ' later argument sit one position further on than in the other drivers' calls. Check
            ' BM_CopiaFull's parameter order before adding or moving an argument here.
            Set_Reimprimefactura = doc.BM_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                    prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                    FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                    MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, 0, b4a,
                                                    bea, i1a, i2a, i3a, 40, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            ' Vmax 280 and 223/224 pass 40. The same driver receives 48 or 80 for the other Vmax
            ' models.
            Dim doc As New FiscalPrinters_Vmax
            Set_Reimprimefactura = doc.Vx_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                    Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                                    FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                    MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                    bea, i1a, i2a, i3a, 40, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            ' These four Vmax models pass 48.
            Dim doc As New FiscalPrinters_Vmax
            Set_Reimprimefactura = doc.Vx_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                    Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                                    FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                    MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                    bea, i1a, i2a, i3a, 48, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            ' The Vmax 300 passes 80 and is the only Vmax model with that value.
            Dim doc As New FiscalPrinters_Vmax
            Set_Reimprimefactura = doc.Vx_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                    Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                                    FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                    MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                    bea, i1a, i2a, i3a, 80, 0, "", "", "", NmontoIGTF)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' For the Sewoo models, QUO_CopiaFull receives no b4a and no NmontoIGTF. The list
            ' jumps from b3a to bea and ends after the three empty strings, so those two values
            ' are not forwarded for this model.
            Dim doc As New FiscalPrinters_CorpEcrs
            Set_Reimprimefactura = doc.QUO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                     prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                     FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                     MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                     i1a, i2a, i3a, 42, 0, "", "", "")
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            ' This call has the same reduced argument list as the Sewoo branch (no b4a, no
            ' NmontoIGTF), but it goes to FiscalPrinters_IICorpEcrs.
            Dim doc As New FiscalPrinters_IICorpEcrs
            Set_Reimprimefactura = doc.QUO_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc,
                                                     prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                     FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                     MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea,
                                                     i1a, i2a, i3a, 42, 0, "", "", "")
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            ' AEG R1 passes 64 along with the full argument list, including b4a and NmontoIGTF.
            ' Any other model name falls through, and the function returns False.
            Dim doc As New FiscalPrinters_Aeg
            Set_Reimprimefactura = doc.AEG_CopiaFull(CInt(nrft), det_Pago, Obji, SubTotal, MontoApagar, prdes,
                                                     Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili,
                                                     FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados,
                                                     MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a,
                                                     bea, i1a, i2a, i3a, 64, 0, "", "", "", NmontoIGTF)
        End If
    End Function

#End Region

End Class
