' Prints a credit note on a fiscal printer by first checking the printer's registered tax ID
' against the licensed company and then handing every document value to the driver method for the
' configured printer model. The licence check does not stop printing. In demo mode, or when the
' IDs do not match, it puts a prefix in front of the client name, and that altered name is what
' the driver receives. The model is picked by an exact string comparison. Most branches create a
' FiscalPrinters_TheFactory instance, and the rest use brand-specific classes. The driver's
' Boolean result is returned unchanged.
Imports System.Threading
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Partial Public Class Fiscales

#Region "Impresion fiscal"

#Region "Metodos de impresion para notas de crédito de cliente normales"

   
#Region "Sub"
    ''' <summary>
    ''' Returns True or False as reported by the driver branch that matches ModelodeImpresionDoc, or
    ''' False when no branch matches. Nmontoigtf is passed to some drivers but not all: the SRP-280,
    ''' SRP-350, Custom Kube, HKA 112, STAR HSP7000, OKI, Tally 1125 and Tally 1125_OLD calls leave
    ''' it out.
    ''' </summary>
    Public Function Set_NotaCreditoPF(ModelodeImpresionDoc As String, det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, CuponDesc As String, Nmontoigtf As Double) As Boolean
        ' Stays at the Boolean default False unless a model branch assigns it, so an unknown model
        ' name makes the method return False without printing.
        Dim dd As Boolean
        Dim notadePrueba As String = ""
        ' Keeps the name exactly as the caller passed it, so the prefix chosen below is added
        ' once, in front of this value, when clinti is rebuilt.
        Dim oldnameclien As String = clinti
        ' Demo marking applies only when Ltrue is False and LdemoX is anything other than 2. In
        ' every other case the prefix stays empty and the client name prints unchanged.
        If Ltrue = False And LdemoX <> 2 Then notadePrueba = "DEMO ----- >"

        ' The length is turned into text, and that text is then compared as a number, so the block
        ' runs only when FraudeRif's text is longer than six characters. For example, a length of
        ' 12 gives "12", and 12 > 6 is true.
        If Replace(FraudeRif.ToString.Length, "?", "") > 6 Then
            ' Both IDs are uppercased and have their hyphens removed before they are compared, so
            ' "j-1234" and "J1234" count as equal and do not trigger the warning.
            If Replace(FraudeRif.ToString.ToUpper, "-", "") <> Replace(RifEmpresa.ToString.ToUpper, "-", "") Then
                ' The mismatch handling, with its messages and waits, runs only when ModoRobot is
                ' 0. With any other ModoRobot value the mismatch is ignored, and the name keeps
                ' whatever the demo check set.
                If ModoRobot = 0 Then
                    ' A FraudeRif whose first ten characters are all "?" skips the warning. Since
                    ' this code runs only for texts longer than six characters, Left always has
                    ' something to look at.
                    If Left(FraudeRif.ToString.ToUpper, 10) <> "??????????" Then
                        Dim sx As String = "¡El " & IDpais.ToString & " " & Replace(RifEmpresa.ToString.ToUpper, "-", "") & " vinculado al Licenciamiento (adquirido) no coincide con el " & IDpais.ToString & " " & Replace(FraudeRif.ToString, "-", "") & " de la Impresora Fiscal!"
                        MsgBox(sx, MsgBoxStyle.Exclamation, "Verifique que su licencia coincida con su Equipo fiscal")
                        ' Blocks the calling thread for ten seconds between the two message boxes,
                        ' so the operator cannot go straight on to printing.
                        Threading.Thread.Sleep(10000)
                        ' Replaces any demo prefix with the full mismatch message, which then
                        ' appears in front of the client name on the printed note.
                        notadePrueba = sx
                        MsgBox("¡No puede usar esta licencia con este equipo fiscal!", MsgBoxStyle.Critical, "Error por validación incorrecta")
                        ' A second wait, here thirteen seconds, comes after the critical message
                        ' and before the mismatch is recorded.
                        Threading.Thread.Sleep(13000)
                        ' Records the event with the date and time read from Main's labels, the
                        ' current user, -1, and a description holding the machine serial and both
                        ' IDs. After this, execution continues to the printer dispatch.
                        MarcarAbusoFalla("Equipo fiscal Incorrecto", FechaFormatedYMD(Main.LblFecaja.Text), PrepararFormatoTimeFree(Main.lblhora.Text), UsuarioEnMemoriaTemporal, -1, "Error al procesar la Nota de Crédito con Equipo fiscal " & SerialMaquinaN.ToString() & ", " & IDpais.ToString & " Nuevo: " & FraudeRif.ToString() & ", " & IDpais.ToString & " Original: " & RifEmpresa.ToString())
                    End If
                End If
            End If
        End If

        ' Rebuilds the client name that every driver receives. With an empty prefix it stays as
        ' given. In demo mode "Cliente" becomes "DEMO ----- >Cliente".
        clinti = notadePrueba & oldnameclien

        ' Each branch compares the full model string exactly, including case and spacing, so a
        ' configured name has to match one of these literals character for character.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            ' Like the other TheFactory branches, this one builds a new driver instance just for
            ' this call and passes all the note's values through in the same order.
            dd = mot.BIO_280_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.BIO_350_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            ' The SRP-812 uses its own method, and unlike the SRP-280 and SRP-350 calls above, it
            ' also receives Nmontoigtf.
            dd = mot.BIO_LegNotaCr812(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.Cust_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.BIO_112LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            ' HKA 80, ACLAS PP9 PLUS and Dascom DT230 all call the same BIO_LegNotaCr method, so a
            ' change to it affects all three models.
            dd = mot.BIO_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.HKA20_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.Pantum_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.Star7000_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.ACLPP9_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.BIO_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.Oki_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.Tas_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.Tas1140_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            ' The 1125_OLD name selects a different method from the plain Tally 1125 branch, even
            ' though the argument list is the same.
            dd = mot.Tas_LegNotaCr_OLD(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            Dim mot As New Selvitix.FiscalPrinters_TheFactory()
            dd = mot.BIO_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            ' Both the PFII 220 and the pnpd DT01 names are matched here and go to PNPLegalNotaCr.
            ' The PFII 300 has its own method below.
            Dim mot As New Selvitix.FiscalPrinters_Pnp()
            dd = mot.PNPLegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            Dim mot As New Selvitix.FiscalPrinters_Pnp()
            dd = mot.PNPLegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            Dim mot As New Selvitix.FiscalPrinters_Pnp()
            dd = mot.PNPLegalNotaCr300(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Dim mot As New Selvitix.FiscalPrinters_NetSoft()
            ' The Rigazsa model is handled by the FiscalPrinters_NetSoft class rather than the
            ' factory class.
            dd = mot.RIGLegalNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Then
            Dim mot As New Selvitix.FiscalPrinters_Bematech()
            dd = mot.Bm_LegNotaCr2100(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Dim mot As New Selvitix.FiscalPrinters_Bematech()
            ' Val reads the leading number from the firmware text, and a non-numeric text gives 0.
            ' For example, "10023" gives 10023 and takes the current method, while "10022" or an
            ' empty text takes Bm_LegNotaCrDepreciada.
            Dim num As Integer = Val(mot.BM_Firmware)
            ' Firmware 10023 or higher uses Bm_LegNotaCr. Both Bematech MP-4000 and Solux
            ' SX-MP-4200 go through this same firmware check.
            If num >= 10023 Then
                dd = mot.Bm_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
            Else
                dd = mot.Bm_LegNotaCrDepreciada(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim mot As New Selvitix.FiscalPrinters_Vmax()
            ' All Vmax models share Vx_LegNotaCR and differ only in the integer placed before
            ' Nmontoigtf: 40 here for the 280 and 223/224, 48 for the 580 group, and 50 for the
            ' 300.
            dd = mot.Vx_LegNotaCR(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, 40, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Then
            Dim mot As New Selvitix.FiscalPrinters_Vmax()
            ' Covers four model names (580, Toshiba 6145, 801 and ISC-880) with the value 48.
            dd = mot.Vx_LegNotaCR(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, 48, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim mot As New Selvitix.FiscalPrinters_Vmax()
            dd = mot.Vx_LegNotaCR(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, 50, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim mot As New Selvitix.FiscalPrinters_CorpEcrs
            ' The two Sewoo models use FiscalPrinters_CorpEcrs.
            dd = mot.QUOLegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim mot As New Selvitix.FiscalPrinters_IICorpEcrs
            ' The Devtech model calls a method with the same name as the Sewoo branch, but on
            ' FiscalPrinters_IICorpEcrs, so the two are separate implementations.
            dd = mot.QUOLegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim mot As New Selvitix.FiscalPrinters_Aeg
            ' The AEG R1 has its own class, and its call includes Nmontoigtf.
            dd = mot.AEG_LegNotaCr(det_Pago, Obji, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, diri, tili, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo, PedNum, nota1, nota2, serialprt1, Nmontoigtf)
        End If

        ' Returns the driver's result unchanged. This method does not retry a failed print or show
        ' any message about it.
        Return dd
    End Function

#End Region
#End Region

#End Region

End Class
