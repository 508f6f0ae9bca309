' Routes page header and footer text, check slip printing, endorsement, check reading,
' amount-limit checks and sequence-number queries to a printer driver object picked by comparing
' the model description string against fixed literals. Each public function takes the model string
' first, builds a new driver instance of the matching family for that one call and returns the
' driver's result as its own. No state is kept between calls, so the functions can be called in
' any order. A model that matches no literal gets a fallback result instead of an error: False, an
' empty string, a fixed message text, or zero limits.
Partial Public Class Fiscales

#Region "Metodos Impresion Encabezados Pagina"

    ''' <summary>
    ''' Sends eight header lines t1 to t8 to the driver for the model's family. The Vmax groups also
    ''' receive a trailing integer that depends on the model group (40, 48 or 80). PNP, Rigazsa and
    ''' Bematech/Solux models are recognised but return False without contacting any driver, so the
    ''' caller cannot tell them apart from an unknown model.
    ''' </summary>
    Public Function SET_CambiarEncabezados(ByVal ModelodeImpresionDoc As String, ByVal t1 As String, ByVal t2 As String, ByVal t3 As String,
                                           ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        'retorna True o False para la transaccion
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or
            ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or
            ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or
            ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or
            ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or
            ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            ' A new driver object is created on every call, and the method's Boolean is returned
            ' unchanged as the transaction result.
            Dim Impresora As New FiscalPrinters_TheFactory
            Return Impresora.BIO_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
            ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' These recognised models return False here, just like an unmatched model at the end
            ' of the function.
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
            ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim Impresora As New FiscalPrinters_Vmax
            ' Vmax 280 and 223/224 pass 40 as the last argument. The 580 group passes 48 and the
            ' 300 passes 80, so adding a Vmax model means choosing which of these groups it joins.
            Return Impresora.Vx_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8, 40)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
            ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            Dim Impresora As New FiscalPrinters_Vmax
            Return Impresora.Vx_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim Impresora As New FiscalPrinters_Vmax
            Return Impresora.Vx_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8, 80)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' The Sewoo models go through FiscalPrinters_CorpEcrs. Devtech below calls a method
            ' with the same name on FiscalPrinters_IICorpEcrs, so the two families must not be
            ' merged into one branch.
            Dim Impresora As New FiscalPrinters_CorpEcrs
            Return Impresora.QUO_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim Impresora As New FiscalPrinters_IICorpEcrs
            Return Impresora.QUO_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            ' AEG R1 is the only model handled by FiscalPrinters_Aeg.
            Dim Impresora As New FiscalPrinters_Aeg
            Return Impresora.AEG_CambiarEncabezados(t1, t2, t3, t4, t5, t6, t7, t8)
        End If
        ' Reached only when no branch matched, for example for the Vmax 221/222 models, which
        ' appear in the amount-limit table but not here.
        Return False
    End Function

    ''' <summary>
    ''' Mirror of the header function for the page footer, with the same model groups, the same Vmax
    ''' integers (40/48/80) and the same False branches. A model added to or moved in one list must
    ''' be changed in the other to keep header and footer support consistent.
    ''' </summary>
    Public Function SET_CambiarPiePagna(ByVal ModelodeImpresionDoc As String, ByVal t1 As String, ByVal t2 As String, ByVal t3 As String,
                                           ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        'retorna True o False para la transaccion
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or
            ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or
            ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or
            ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or
            ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or
            ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim Impresora As New FiscalPrinters_TheFactory
            ' The TheFactory family gets the eight footer lines through BIO_CambiarPiedePagina,
            ' with no width argument.
            Return Impresora.BIO_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
            ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
            ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim Impresora As New FiscalPrinters_Vmax
            Return Impresora.Vx_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8, 40)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
            ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            Dim Impresora As New FiscalPrinters_Vmax
            Return Impresora.Vx_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim Impresora As New FiscalPrinters_Vmax
            Return Impresora.Vx_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8, 80)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim Impresora As New FiscalPrinters_CorpEcrs
            Return Impresora.QUO_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim Impresora As New FiscalPrinters_IICorpEcrs
            Return Impresora.QUO_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim Impresora As New FiscalPrinters_Aeg
            Return Impresora.AEG_CambiarPiedePagina(t1, t2, t3, t4, t5, t6, t7, t8)
        End If
        ' An unmatched model gets False.
        Return False
    End Function

#End Region
#Region "Cheques y Endoso Bixolon 350"

    ''' <summary>
    ''' Prints a check slip with the amount, the customer text and the date string. Only the STAR
    ''' HSP7000 model is accepted. Any other model shows a modal message box before returning False,
    ''' so a call from a non-interactive context waits until a user dismisses it.
    ''' </summary>
    Public Function Set_Cheques1(ByVal ModelodeImpresionDoc As String, ByVal etotalcheque As Double, ByVal ecliente As String, ByVal lafecha As String) As Boolean
        If ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim Impresora As New FiscalPrinters_TheFactory
            Return Impresora.BIO_ChequeSlip(etotalcheque, ecliente, lafecha)
        Else
            MsgBox("¡Impresora No compatible con Slip de Cheques", vbExclamation, "Cheques y Endoso")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Passes nine endorsement text fields f1 to f9 unchanged to the slip driver. It has the same
    ''' single supported model and the same message-box-then-False path as the check slip function.
    ''' </summary>
    Public Function Set_ChequesEndoso(ByVal ModelodeImpresionDoc As String, ByVal f1 As String, ByVal f2 As String, ByVal f3 As String, ByVal f4 As String,
                                      ByVal f5 As String, ByVal f6 As String, ByVal f7 As String, ByVal f8 As String, ByVal f9 As String) As Boolean

        If ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim Impresora As New FiscalPrinters_TheFactory
            Return Impresora.BIO_ChequeEndosoSlip(f1, f2, f3, f4, f5, f6, f7, f8, f9)
        Else
            MsgBox("¡Impresora No compatible con Slip de Cheques", vbExclamation, "Cheques y Endoso")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the text produced by the driver's check read for the STAR HSP7000. For every other
    ''' model it shows a message box and returns an empty string, so callers should treat an empty
    ''' result as "not read".
    ''' </summary>
    Public Function Set_ChequesRead(ByVal ModelodeImpresionDoc As String) As String

        If ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim Impresora As New FiscalPrinters_TheFactory
            Return Impresora.BIO_ChequeRead()
        Else
            MsgBox("¡Impresora No compatible con Lector Magnetico", vbExclamation, "Lectura de Cheques")
            Return ""
        End If

    End Function

#End Region
#Region "Validacion del Monto a Emitir Fiscalamente"

    ''' <summary>
    ''' Looks up two per-model ceilings, then acts according to iluv. With 0 it returns 1.0 if
    ''' MontoMax exceeds max1, otherwise 0.0. With 1 it does the same against max2. Any other value
    ''' returns max2 itself. For example, BIXOLON SRP-280 with MontoMax 100000000 and iluv 0 gives
    ''' 100000000 &gt; 99999999.99, so the result is 1.0.
    ''' </summary>
    Public Function GET_Restricci_Money(ByVal ModelodeImpresionDoc As String, ByVal MontoMax As Double, ByVal iluv As Integer) As Double
        'Devuelve el limite de monto fiscal segun impresora

        Dim max1, max2 As Double

        ' If no model matches, max1 and max2 stay at their Double default of 0. Then any positive
        ' amount yields 1.0 in modes 0 and 1, and mode 2 returns 0.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            max1 = 99999999.99
            max2 = 99999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then
            max1 = 99999999.99
            max2 = 99999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Then
            max1 = 99999999.99
            max2 = 99999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            max1 = 99999999.99
            max2 = 99999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then
            max1 = 9999999.99
            max2 = 9999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" _
            Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" _
            Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' PNP, Rigazsa, Bematech MP-4000/Solux and the larger Vmax groups share the highest
            ' ceiling, 9999999999.99, for both limits.
            max1 = 9999999999.99
            max2 = 9999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            max1 = 9999999999.99
            max2 = 9999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Then
            ' Bematech MP-2100 is the first model where the two limits differ. Amount 500000000
            ' gives 1.0 with iluv 0 (above 99999999.99) but 0.0 with iluv 1 (below 999999999.99).
            max1 = 99999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            max1 = 9999999999.99
            max2 = 9999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 221/222" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 221/222 OLD" Then
            max1 = 999999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then
            max1 = 9999999999.99
            max2 = 9999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
            ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            max1 = 9999999999.99
            max2 = 9999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            max1 = 9999999999.99
            max2 = 9999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' Sewoo, Devtech and AEG use the same split as Bematech MP-2100: a lower limit for
            ' iluv 0 and a higher one for iluv 1.
            max1 = 99999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            max1 = 99999999.99
            max2 = 999999999.99
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            max1 = 99999999.99
            max2 = 999999999.99
        End If

        ' The comparison is strictly greater than, so an amount exactly equal to the ceiling, such
        ' as 99999999.99 on the SRP-280, returns 0.0.
        If iluv = 0 Then
            'monto fiscal
            If MontoMax > max1 Then Return 1.0 Else Return 0.0
        ElseIf iluv = 1 Then
            'monto clientes
            If MontoMax > max2 Then Return 1.0 Else Return 0.0
        Else
            'Monto Alarma
            Return (max2)
        End If
    End Function

#End Region
#Region "Funciones Varias Impresoras"

    ''' <summary>
    ''' Returns the sequence-number text from the TheFactory or Bematech driver, depending on the
    ''' model. Every other model, including all Vmax, Sewoo, Devtech and AEG models, gets the
    ''' literal "Función no definida" instead. The result is always a string, so callers must
    ''' compare it with that literal to detect an unsupported model.
    ''' </summary>
    Public Function Get_UltimosSecuenciales(ByVal ModelodeImpresionDoc As String) As String

        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or
            ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or
            ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or
            ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or
            ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or
            ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or
            ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            Dim Impresora As New FiscalPrinters_TheFactory
            Return Impresora.BIO_Secnumbers()

            ''''''''''''''''''''' Bemas

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
            ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' Bematech and Solux models are handled by FiscalPrinters_Bematech here, although the
            ' header and footer functions return False for them.
            Dim Impresora As New FiscalPrinters_Bematech
            Return Impresora.BM_Secnumbers()

        Else
            ' This fixed text comes back in place of sequence data and is not empty.
            Return "Función no definida"
        End If


    End Function

#End Region

End Class
