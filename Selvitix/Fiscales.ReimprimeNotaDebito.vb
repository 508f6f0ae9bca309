' Reprints a debit note on a fiscal printer by choosing a driver class from the configured printer
' model name and handing it the whole document. The single function compares the model string
' against fixed literals in an If/ElseIf chain. The first branch that matches creates a new driver
' object and calls that driver's full-copy method, and the Boolean it returns becomes the
' function's result. Every branch passes the same document data in nearly the same order, varying
' the driver class, the method name and one numeric argument per model, which the Tally branch's
' own comment describes as characters. No state is kept between calls, since each branch builds
' its own local driver instance.
Imports DTPDFiscalCOM
Imports TfhkaNet.IF
Imports System.Drawing.Printing 'libreria para imprimir 'Rawprinterhelper'
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Threading.Thread
Imports PrtFiscal_DevPrSeInst
Imports DevPrSeInst_Errores


Partial Public Class Fiscales

#Region "NOTA DE DEBITO"

    ''' <summary>
    ''' Returns the Boolean produced by the selected driver's copy method, or False when the model
    ''' string matches no branch. No parameter is checked or changed here: the amounts, payment
    ''' arrays, client fields, dates, the b and i values, notes and Serialprt1 are forwarded exactly
    ''' as received, so any validation must happen in the caller or the driver.
    ''' </summary>
    Public Function Set_ReimprimeNotaDebito(nrft As String, ModelodeImpresionDoc As String, det_Pago As String, Obji As Object, SubTotal As Double, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, Mipago As Double, mensajeNuevo As String, PedNum As Integer, b1a As Double, b2a As Double, b3a As Double, b4a As Double, bea As Double, i1a As Double, i2a As Double, i3a As Double, nota1 As String, nota2 As String, Serialprt1 As String, Nmontoigtf As Double) As Boolean
        ' Declared without an initializer, so it starts as False; there is no Else branch, so that
        ' default is what the function returns for an unknown model name.
        Dim Fiscal As Boolean
        Dim txt_doc = "NOTA DE DEBITO"

        ' Each test uses = on strings, so the model text must equal a literal exactly, including
        ' spaces and punctuation; under the default Option Compare Binary, letter case matters
        ' too. No literal appears in two branches, so branch order does not change which driver
        ' runs.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' SRP-280 passes 42 where the SRP-350, SRP-812 and Custom Kube branch passes 56; that
            ' number is the only difference between the two TheFactory calls.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 42, 2, nota1, nota2, Serialprt1, Nmontoigtf)


        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' Same TheFactory driver and the same value 56 as the STAR HSP7000 branch below.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 56, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' The three HKA models share the TheFactory driver with the value 61, a value no other
            ' branch uses.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 61, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' Pantum 3100DL passes 78, the same value used for the Dascom Tally models, Rigazsa
            ' and PNP PFII 300.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 78, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' Identical call to the SRP-350 branch, including 56, kept as its own ElseIf for this
            ' model name.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 56, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' Both ACLAS names pass 48, matching the Vmax 580 group further down.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 48, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' OKI passes 80, as do Vmax 300 and AEG R1.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 80, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' All three Tally names, including the _OLD one, go through this single call with 78,
            ' as the trailing note confirms per model.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 78, 2, nota1, nota2, Serialprt1, Nmontoigtf)

            'Tally 1125: 78 Caracteres - Tally 1125_OLD : 78 Caracteres - Tally 1140: 78 Caracteres

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then

            Dim impfiscal As New FiscalPrinters_TheFactory
            ' DT230 is the only model passing 64.
            Fiscal = impfiscal.BIO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 64, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then

            Dim impfiscal As New FiscalPrinters_NetSoft
            ' Rigazsa switches to the FiscalPrinters_NetSoft class and its RIGCopiaFull method,
            ' but the argument list matches the TheFactory calls position for position.
            Fiscal = impfiscal.RIGCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 78, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then

            Dim impfiscal As New FiscalPrinters_Pnp
            ' PNP PFII 220 and pnpd DT01 pass 38, the smallest value in this chain.
            Fiscal = impfiscal.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 38, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then

            Dim impfiscal As New FiscalPrinters_Pnp
            ' Same PNP driver and method as the branch above; for PFII 300 only the value changes,
            ' to 78.
            Fiscal = impfiscal.PNPCopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 78, 2, nota1, nota2, Serialprt1, Nmontoigtf)


        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then

            Dim impfiscal As New FiscalPrinters_Bematech
            ' The Bematech call has one more positional argument than the others: a literal 0 sits
            ' between b3a and b4a, so b4a and every later argument land one slot further along.
            ' Keep that 0 in place when editing this list, or each later value would shift into
            ' the wrong parameter.
            Fiscal = impfiscal.BM_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, 0, b4a, bea, i1a, i2a, i3a, 40, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then

            Dim impfiscal As New FiscalPrinters_Vmax
            ' Vmax models are split into three branches only by this value: 40 here, 48 for the
            ' 580, ISC-880, Toshiba 6145 and 801 names, and 80 for Vmax 300.
            Fiscal = impfiscal.Vx_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 40, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then

            Dim impfiscal As New FiscalPrinters_Vmax
            ' Same Vx_CopiaFull call as above, with 48 for this group of four names.
            Fiscal = impfiscal.Vx_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 48, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then

            Dim impfiscal As New FiscalPrinters_Vmax
            ' Vmax 300 is the only Vmax model passing 80.
            Fiscal = impfiscal.Vx_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 80, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then

            Dim impfiscal As New FiscalPrinters_CorpEcrs
            ' The CorpEcrs call leaves out b4a and Nmontoigtf, ending the list at Serialprt1, so
            ' those two values do not reach these Sewoo models through this method.
            Fiscal = impfiscal.QUO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 42, 2, nota1, nota2, Serialprt1)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then

            Dim impfiscal As New FiscalPrinters_IICorpEcrs
            ' Devtech DTP-80I uses a separate class, FiscalPrinters_IICorpEcrs, with the same
            ' shortened argument list and the value 42 as the Sewoo branch.
            Fiscal = impfiscal.QUO_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, 42, 2, nota1, nota2, Serialprt1)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then

            Dim impfiscal As New FiscalPrinters_Aeg
            ' AEG R1 uses its own driver class with the full argument list, including b4a and
            ' Nmontoigtf, and the value 80.
            Fiscal = impfiscal.AEG_CopiaFull(nrft, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, 80, 2, nota1, nota2, Serialprt1, Nmontoigtf)

        End If

        ' Either the result of the one driver call that ran or the initial False when no model
        ' literal matched.
        Return Fiscal

    End Function

#End Region


End Class
