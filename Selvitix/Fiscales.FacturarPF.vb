' Sends a sale to the fiscal printer selected by its model name, after a licence check that can
' mark the customer name. Set_FacturarPF first builds a prefix for the customer name. The prefix
' is a demo marker, or a warning when the tax ID read from the printer differs from the licensed
' company ID. It then picks one printer handler by its model string and passes on every sale
' argument, returning that handler's Boolean result. The method reads shared members of the
' partial class and labels on Main; FraudeRif and RifEmpresa are read with ToString, so both must
' be set before the call.
Imports System.Drawing.Printing
Partial Public Class Fiscales

    ''' <summary>
    ''' Returns the Boolean of the printer handler it dispatches to. If the model name matches no
    ''' branch, the function result is never assigned and stays False, so an unknown model reads as
    ''' a failed invoice. The parameters are ByVal, so rewriting clinti below changes only the copy
    ''' sent to the printer, not the caller's variable.
    ''' </summary>
    Public Function Set_FacturarPF(ModelodeImpresionDoc As String, det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados As Double(), MontosPagadosDet As String(), Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, CuponDesc As String, NmontoIGTF As Double) As Boolean
        If 1 = 1 Then
            ' The prefix stays empty for a licensed, matching printer, so the customer name then
            ' reaches the printer unchanged.
            Dim DemoFiscal As String = ""

            ' Keeps the untouched customer name so that the final name is always the prefix plus
            ' the original text, whichever prefix was chosen.
            Dim clntorg = clinti
            ' Demo mode is in effect when Ltrue is False and LdemoX is anything other than 2; the
            ' marker is prepended to the customer name on the printed invoice.
            If Ltrue = False And LdemoX <> 2 Then DemoFiscal = "DEMO ----- >"
            ' The comparison only runs when the ID read from the printer is longer than six
            ' characters, so a short or empty reading skips the whole check.
            If (Replace(FraudeRif.ToString.Length, "?", "")) > 6 Then
                ' Hyphens are removed and both values are upper-cased before comparing, so a
                ' printer value and a licensed value that differ only in dashes or letter case
                ' count as equal.
                If Replace(FraudeRif.ToString.ToUpper, "-", "") <> Replace(RifEmpresa.ToString.ToUpper, "-", "") Then
                    ' The warnings and the log entry only happen when ModoRobot is 0; with any
                    ' other value a mismatch goes through without a prompt or a changed prefix.
                    If ModoRobot = 0 Then
                        ' A printer value that starts with ten question marks is not treated as a
                        ' mismatch, so no warning or log entry is produced for it.
                        If Left(FraudeRif.ToString.ToUpper, 10) <> "??????????" Then
                            Dim MSG As String
                            ' The message names the licensed ID and the printer's ID with hyphens
                            ' removed, each preceded by the IDpais label.
                            MSG = "¡El " & IDpais.ToString & " " & Replace(RifEmpresa.ToString.ToUpper, "-", "") & " vinculado al Licenciamiento (adquirido) no coincide con el " & IDpais.ToString & " " & Replace(FraudeRif.ToString, "-", "") & " de la Impresora Fiscal!"
                            MsgBox(MSG, MsgBoxStyle.Exclamation, "Verifique que su licencia coincida con su Equipo fiscal")
                            ' Blocks the calling thread for ten seconds after the first dialog is
                            ' closed, before the second dialog appears.
                            Threading.Thread.Sleep(10000)
                            ' The warning itself replaces any demo marker as the prefix, so the
                            ' printed customer name starts with the mismatch message.
                            DemoFiscal = MSG
                            MsgBox("¡No puede usar esta licencia con este equipo fiscal!", MsgBoxStyle.Critical, "Error por validación incorrecta")
                            ' Blocks for a further thirteen seconds; together with the first
                            ' pause, a mismatched sale waits at least twenty-three seconds before
                            ' printing.
                            Threading.Thread.Sleep(13000)
                            ' Records the mismatch with the cash date and time taken from labels
                            ' on Main, the user in memory, the value -1, and a text holding the
                            ' machine serial, the new printer ID and the original licensed ID.
                            MarcarAbusoFalla("Equipo fiscal Incorrecto", FechaFormatedYMD(Main.LblFecaja.Text), PrepararFormatoTimeFree(Main.lblhora.Text), UsuarioEnMemoriaTemporal, -1, "Error al procesar Factura con Equipo fiscal " & SerialMaquinaN.ToString & ", " & IDpais.ToString & " Nuevo: " & FraudeRif.ToString & ", " & IDpais.ToString & " Original: " & RifEmpresa.ToString)
                        End If
                    End If
                End If
            End If
            ' From here on, every handler receives this prefixed name instead of the original
            ' customer name.
            clinti = DemoFiscal & clntorg


            ' Each branch compares the model name with a fixed string; the first match wins and
            ' creates a new handler instance used for this sale only.
            If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
                Dim Mi As New FiscalPrinters_TheFactory
                ' The two empty argument slots before CuponDesc leave those optional parameters at
                ' their defaults. Like several other branches, this one passes no IGTF amount.
                Set_FacturarPF = Mi.BIO_280_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Then
                Dim MiA As New FiscalPrinters_TheFactory
                Set_FacturarPF = MiA.BIO_350_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Then
                Dim MiA As New FiscalPrinters_TheFactory
                ' The SRP-812 handler also receives NmontoIGTF, unlike the SRP-280 and SRP-350
                ' branches above.
                Set_FacturarPF = MiA.BIO_Legal812(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)


            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then
                Dim Mi As New FiscalPrinters_TheFactory
                Set_FacturarPF = Mi.Cust_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Then
                Dim Mialf As New FiscalPrinters_TheFactory
                Set_FacturarPF = Mialf.BIO_112Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Then
                Dim Mia As New FiscalPrinters_TheFactory

                ' BIO_Legal serves three models in this chain: HKA 80, ACLAS PP9 PLUS and Dascom
                ' DT230.
                Set_FacturarPF = Mia.BIO_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
                Dim Mia As New FiscalPrinters_TheFactory

                Set_FacturarPF = Mia.HKA20_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
                Dim MiP As New FiscalPrinters_TheFactory
                Set_FacturarPF = MiP.Pantum_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
                Dim Mia As New FiscalPrinters_TheFactory
                Set_FacturarPF = Mia.Star7000_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Then
                Dim Mia As New FiscalPrinters_TheFactory
                ' The plain ACLAS PP9 uses its own handler, while the PLUS model below uses the
                ' shared BIO_Legal handler.
                Set_FacturarPF = Mia.ACLPP9_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)


            ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
                Dim Mia As New FiscalPrinters_TheFactory
                Set_FacturarPF = Mia.BIO_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)


            ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then
                Dim MiOK As New FiscalPrinters_TheFactory
                Set_FacturarPF = MiOK.Oki_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Then
                Dim MiTS As New FiscalPrinters_TheFactory
                Set_FacturarPF = MiTS.Tas_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Then
                Dim MiTS As New FiscalPrinters_TheFactory
                Set_FacturarPF = MiTS.Tas1140_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
                Dim MiTS As New FiscalPrinters_TheFactory
                ' The _OLD model name selects the older Tas_Legal_OLD routine instead of
                ' Tas_Legal.
                Set_FacturarPF = MiTS.Tas_Legal_OLD(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
                Dim MiDA As New FiscalPrinters_TheFactory
                Set_FacturarPF = MiDA.BIO_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
                Dim MiRG As New FiscalPrinters_NetSoft
                ' Rigazsa uses a separate handler class, FiscalPrinters_NetSoft, instead of
                ' FiscalPrinters_TheFactory.
                Set_FacturarPF = MiRG.RIGLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Then
                Dim MiPN As New FiscalPrinters_Pnp
                Set_FacturarPF = MiPN.PNPLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
                Dim MiNP As New FiscalPrinters_Pnp
                ' The pnpd DT01 uses the same PNPLegal routine as the PFII 220, while the PFII 300
                ' has its own PNPLegal300.
                Set_FacturarPF = MiNP.PNPLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
                Dim MiPNa As New FiscalPrinters_Pnp
                Set_FacturarPF = MiPNa.PNPLegal300(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Then
                Dim MiBemawd As New FiscalPrinters_Bematech
                Set_FacturarPF = MiBemawd.BM_Legal2100(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
                Dim Miba0 As New FiscalPrinters_Bematech
                ' Val reads the leading number of the firmware string and stops at the first
                ' character that is not numeric. For example, "10030x" gives 10030, and a
                ' non-numeric reply gives 0.
                Dim VersionBEMATECH As Integer = CInt(Val(Miba0.BM_Firmware()))
                ' Firmware 10023 or later uses BM_Legal; for example, 10022 or a reading of 0
                ' falls through to BM_LegalDepreciada.
                If VersionBEMATECH >= 10023 Then
                    Set_FacturarPF = Miba0.BM_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
                Else
                    Set_FacturarPF = Miba0.BM_LegalDepreciada(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
                End If

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
                Dim MiVx0 As New FiscalPrinters_Vmax
                ' All Vmax models share Vx_Legal and differ only in the integer passed before the
                ' IGTF amount: 40 here, 48 and 60 in the next branches.
                Set_FacturarPF = MiVx0.Vx_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, 40, NmontoIGTF)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
                Dim MiVx0 As New FiscalPrinters_Vmax
                ' Four model names share the value 48.
                Set_FacturarPF = MiVx0.Vx_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, 48, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
                Dim MiVx0 As New FiscalPrinters_Vmax
                ' Only the Vmax 300 passes 60.
                Set_FacturarPF = MiVx0.Vx_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, 60, NmontoIGTF)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
                Dim mc As New FiscalPrinters_CorpEcrs
                ' Both Sewoo models use FiscalPrinters_CorpEcrs; the Devtech below calls a routine
                ' with the same name on a different class, FiscalPrinters_IICorpEcrs.
                Set_FacturarPF = mc.QUOLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)
            ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
                Dim mcII As New FiscalPrinters_IICorpEcrs
                Set_FacturarPF = mcII.QUOLegal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)

            ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then

                Dim mca As New FiscalPrinters_Aeg
                ' This is the last branch, so any model name not listed in the chain leaves the
                ' result at False.
                Set_FacturarPF = mca.AEG_Legal(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, , , CuponDesc, NmontoIGTF)

            End If
        End If
    End Function

End Class
