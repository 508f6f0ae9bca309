' Routes fiscal-printer operations to a printer driver object chosen from a model label, so
' callers only supply a model string and never pick the driver themselves. Each public method
' matches that label in a Select Case, creates a fresh driver instance for the matching group and
' calls that driver's own method; Fiscales keeps no state of its own between calls. Many labels
' share FiscalPrinters_TheFactory, while the PNP, Rigazsa, Bematech, Vmax, Sewoo, Devtech and AEG
' labels have their own driver types or no action at all. A label matching no Case makes every
' method do nothing, and makes the Wi-Fi function return False. Besides the printer calls,
' Get_FuncionesPF writes the shared NDebitogeneral and NControlft values.
Imports Selvitix.FiscalPrinters_CorpEcrs
Partial Public Class Fiscales

    ''' <summary>
    ''' Reassigns the printer's payment methods through the model's driver and shows an information
    ''' box when the driver reports success; a False result shows nothing, so a failure is silent
    ''' here.
    ''' </summary>
    Public Sub Set_Configurar(ModelodeImpresionDoc As String)


        Select Case ModelodeImpresionDoc

            ' Every TheFactory-group case below, up to the Pantum label, runs the same three
            ' steps: a new FiscalPrinters_TheFactory, a call to BIO_AsignarMediosDePago, and the
            ' box on True. The models are split across separate Cases but take identical paths, so
            ' a change to one group's handling must be repeated in each.
            Case "Impresora Fiscal BIXOLON SRP-280", "Impresora Fiscal BIXOLON SRP-350", "Impresora Fiscal BIXOLON SRP-812"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                ' The Boolean from the driver only decides whether the message appears; because
                ' this is a Sub, the result never reaches the caller.
                valor2 = bio_Config.BIO_AsignarMediosDePago
                ' The message uses the same text and title for every driver, so the user cannot
                ' tell which printer family answered.
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal ACLAS PP9", "Impresora Fiscal ACLAS PP9 PLUS"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal OKI"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1140"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal Dascom Tally 1125_OLD"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal Dascom DT230"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal Custom Kube", "Impresora Fiscal HKA 112", "Impresora Fiscal HKA 80", "Impresora Fiscal STAR HSP7000"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal HKA 20"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            Case "Impresora Fiscal Pantum 3100DL"
                Dim bio_Config As New FiscalPrinters_TheFactory
                Dim valor2 As Boolean
                valor2 = bio_Config.BIO_AsignarMediosDePago
                If valor2 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            ' The PNP, Rigazsa, Bematech, Vmax and Sewoo labels are matched but run no statements,
            ' so for them this method ends without touching the printer or showing any message.
            Case "Impresora Fiscal PNP PFII 220", "Impresora Fiscal pnpd DT01"

            Case "Impresora Fiscal PNP PFII 300"

            Case "Impresora Fiscal Rigazsa"

            Case "Impresora Fiscal Bematech MP-2100", "Impresora Fiscal Bematech MP-4000", "Impresora Fiscal Solux SX-MP-4200"

            Case "Impresora Fiscal Vmax 280", "Impresora Fiscal Vmax 580", "Impresora Fiscal Vmax ISC-880", "Impresora Fiscal Vmax Toshiba 6145", "Impresora Fiscal Vmax 801", "Impresora Fiscal Vmax 300", "Impresora Fiscal Vmax 223/224", "Impresora Fiscal Vmax 223/224 OLD"

            Case "Impresora Fiscal Sewoo SLK-TS400FP", "Impresora Fiscal Sewoo SLK-T212FP"

            ' Devtech goes to the FiscalPrinters_IICorpEcrs driver, not to
            ' FiscalPrinters_CorpEcrs, which the Sewoo labels use in other methods.
            Case "Impresora Fiscal Devtech DTP-80I"
                Dim quo_Config As New FiscalPrinters_IICorpEcrs
                Dim valor3 As Boolean
                valor3 = quo_Config.QUO_AsignarMediosDePago
                If valor3 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")

            ' AEG reassigns payment methods through FiscalPrinters_Aeg and shows the same message
            ' on success as the other drivers.
            Case "Impresora Fiscal AEG R1"
                Dim aeg_Config As New FiscalPrinters_Aeg
                Dim valor3 As Boolean
                valor3 = aeg_Config.AEG_AsignarMediosDePago
                If valor3 = True Then MsgBox("Medios de Pagos reasignados", MsgBoxStyle.Information, "Medios de Pagos Fiscales")


        End Select

    End Sub

    ''' <summary>
    ''' Sends two text values, T1 and t2, to the printer's Wi-Fi setup and returns the driver's
    ''' Boolean result. Only the Devtech and AEG labels reach a driver; every other listed label
    ''' returns False explicitly.
    ''' </summary>
    Public Function Set_ConfigurarWifi(ModelodeImpresionDoc As String, T1 As String, t2 As String) As Boolean


        ' When the label matches no Case, the function name is never assigned, so VB returns the
        ' Boolean default, False; a caller cannot tell an unsupported model from a failed setup.
        Select Case ModelodeImpresionDoc

            Case "Impresora Fiscal BIXOLON SRP-280", "Impresora Fiscal BIXOLON SRP-350", "Impresora Fiscal BIXOLON SRP-812"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal ACLAS PP9", "Impresora Fiscal ACLAS PP9 PLUS"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal OKI"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1140"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal Dascom Tally 1125_OLD"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal Dascom DT230"
                Set_ConfigurarWifi = False

            ' HKA 20 and Pantum share one Case here, while Set_Configurar and Get_FuncionesPF give
            ' them Cases of their own; the result is False either way.
            Case "Impresora Fiscal Custom Kube", "Impresora Fiscal HKA 112", "Impresora Fiscal HKA 80", "Impresora Fiscal HKA 20", "Impresora Fiscal Pantum 3100DL", "Impresora Fiscal STAR HSP7000"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal PNP PFII 220", "Impresora Fiscal pnpd DT01", "Impresora Fiscal PNP PFII 300"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal Rigazsa"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal Bematech MP-2100", "Impresora Fiscal Bematech MP-4000", "Impresora Fiscal Solux SX-MP-4200"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal Vmax 280", "Impresora Fiscal Vmax 580", "Impresora Fiscal Vmax ISC-880", "Impresora Fiscal Vmax Toshiba 6145", "Impresora Fiscal Vmax 801", "Impresora Fiscal Vmax 300", "Impresora Fiscal Vmax 223/224", "Impresora Fiscal Vmax 223/224 OLD"
                Set_ConfigurarWifi = False

            Case "Impresora Fiscal Sewoo SLK-TS400FP", "Impresora Fiscal Sewoo SLK-T212FP"
                Set_ConfigurarWifi = False

            ' T1 and t2 are passed through unchanged and in the same order; their meaning is set
            ' by QUO_ConfigurarWifi.
            Case "Impresora Fiscal Devtech DTP-80I"
                Dim quo_Config As New FiscalPrinters_IICorpEcrs
                Set_ConfigurarWifi = quo_Config.QUO_ConfigurarWifi(T1, t2)


            ' Same pass-through pattern for AEG: the driver's result becomes this function's
            ' result directly.
            Case "Impresora Fiscal AEG R1"
                Dim aeg_Config As New FiscalPrinters_Aeg
                Set_ConfigurarWifi = aeg_Config.AEG_ConfigurarWifi(T1, t2)


        End Select


    End Function


    ''' <summary>
    ''' Opens the communication ports for the selected model by calling the driver's start routine;
    ''' nothing is returned, so callers get no sign of success from this method.
    ''' </summary>
    Public Sub Set_IniciaPF(ModelodeImpresionDoc As String)

        Select Case ModelodeImpresionDoc

            ' All TheFactory-group labels, including HKA 20 and Pantum grouped together here, call
            ' the same BIO_IniciarPuertosInForze routine on a new instance.
            Case "Impresora Fiscal BIXOLON SRP-280", "Impresora Fiscal BIXOLON SRP-350", "Impresora Fiscal BIXOLON SRP-812"
                Dim bio_Config As New FiscalPrinters_TheFactory
                bio_Config.BIO_IniciarPuertosInForze()

            Case "Impresora Fiscal ACLAS PP9", "Impresora Fiscal ACLAS PP9 PLUS"
                Dim bio_Config As New FiscalPrinters_TheFactory
                bio_Config.BIO_IniciarPuertosInForze()

            Case "Impresora Fiscal OKI"
                Dim bio_Config As New FiscalPrinters_TheFactory
                bio_Config.BIO_IniciarPuertosInForze()

            Case "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1140"
                Dim bio_Config As New FiscalPrinters_TheFactory
                bio_Config.BIO_IniciarPuertosInForze()

            Case "Impresora Fiscal Dascom Tally 1125_OLD"
                Dim bio_Config As New FiscalPrinters_TheFactory
                bio_Config.BIO_IniciarPuertosInForze()

            Case "Impresora Fiscal Dascom DT230"
                Dim bio_Config As New FiscalPrinters_TheFactory
                bio_Config.BIO_IniciarPuertosInForze()

            Case "Impresora Fiscal Custom Kube", "Impresora Fiscal HKA 112", "Impresora Fiscal HKA 80", "Impresora Fiscal HKA 20", "Impresora Fiscal Pantum 3100DL", "Impresora Fiscal STAR HSP7000"
                Dim bio_Config As New FiscalPrinters_TheFactory
                bio_Config.BIO_IniciarPuertosInForze()

            ' PNP and Rigazsa use their own drivers with differently named start routines,
            ' PNPiniciaPuerto and RIGIniciarPuertosInForze.
            Case "Impresora Fiscal PNP PFII 220", "Impresora Fiscal pnpd DT01", "Impresora Fiscal PNP PFII 300"
                Dim pnp_Config As New FiscalPrinters_Pnp
                pnp_Config.PNPiniciaPuerto()

            Case "Impresora Fiscal Rigazsa"
                Dim rig_Config As New FiscalPrinters_NetSoft
                rig_Config.RIGIniciarPuertosInForze()

            ' Bematech and Vmax labels are matched but do nothing here, so this method does not
            ' open their ports. The Vmax list here omits "Vmax 223/224 OLD", which therefore
            ' matches no Case and also does nothing.
            Case "Impresora Fiscal Bematech MP-2100", "Impresora Fiscal Bematech MP-4000", "Impresora Fiscal Solux SX-MP-4200"

            Case "Impresora Fiscal Vmax 280", "Impresora Fiscal Vmax 580", "Impresora Fiscal Vmax ISC-880", "Impresora Fiscal Vmax Toshiba 6145", "Impresora Fiscal Vmax 801", "Impresora Fiscal Vmax 300", "Impresora Fiscal Vmax 223/224"

            ' The Sewoo labels go to FiscalPrinters_CorpEcrs and Devtech to
            ' FiscalPrinters_IICorpEcrs; both expose a method named QUO_IniciarPuertosInForze, so
            ' the two types must not be swapped when editing.
            Case "Impresora Fiscal Sewoo SLK-TS400FP", "Impresora Fiscal Sewoo SLK-T212FP"
                Dim quo_Config As New FiscalPrinters_CorpEcrs
                quo_Config.QUO_IniciarPuertosInForze()

            Case "Impresora Fiscal Devtech DTP-80I"
                Dim quo_Config As New FiscalPrinters_IICorpEcrs
                quo_Config.QUO_IniciarPuertosInForze()

            ' AEG uses FiscalPrinters_Aeg, even though the variable is named quo_Config.
            Case "Impresora Fiscal AEG R1"
                Dim quo_Config As New FiscalPrinters_Aeg
                quo_Config.AEG_IniciarPuertosInForze()

        End Select

    End Sub


    ''' <summary>
    ''' Runs a fiscal report for the selected model, chosen by casa: 0 asks the driver for the X
    ''' report and 1 for the Z report, following the inline comments. Any other value, including
    ''' negatives, takes the Else branch, whose effect depends on the driver group.
    ''' </summary>
    Public Sub Get_FuncionesPF(ModelodeImpresionDoc As String, casa As Short)

        Select Case ModelodeImpresionDoc

            ' For TheFactory-group labels, casa maps straight to the BIO_func argument: 0 passes
            ' 0, 1 passes 1, and any other value passes 2. For example, casa = 7 gives
            ' BIO_func(2), the branch the inline comment links to finding the last X report.
            Case "Impresora Fiscal BIXOLON SRP-280", "Impresora Fiscal BIXOLON SRP-350", "Impresora Fiscal BIXOLON SRP-812"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            Case "Impresora Fiscal ACLAS PP9", "Impresora Fiscal ACLAS PP9 PLUS"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            Case "Impresora Fiscal OKI"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            Case "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1140"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            Case "Impresora Fiscal Dascom Tally 1125_OLD"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            Case "Impresora Fiscal Dascom DT230"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            ' HKA 20 and Pantum get their own Cases below in this method, unlike in Set_IniciaPF
            ' where they share this group; the steps are identical either way.
            Case "Impresora Fiscal Custom Kube", "Impresora Fiscal HKA 112", "Impresora Fiscal HKA 80", "Impresora Fiscal STAR HSP7000"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            Case "Impresora Fiscal HKA 20"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            Case "Impresora Fiscal Pantum 3100DL"
                Dim bio_Config As New FiscalPrinters_TheFactory
                If casa = 0 Then
                    bio_Config.BIO_func(0) 'X
                ElseIf casa = 1 Then
                    bio_Config.BIO_func(1) 'Z
                Else
                    'buscar ultimo reporte x
                    bio_Config.BIO_func(2)
                End If

            ' From here on, the Else branch never reaches the printer: it only resets the shared
            ' counters.
            Case "Impresora Fiscal PNP PFII 220", "Impresora Fiscal pnpd DT01"
                Dim pnp_Config As New FiscalPrinters_Pnp
                If casa = 0 Then
                    pnp_Config.PNPFunciones(0) 'X
                ElseIf casa = 1 Then
                    pnp_Config.PNPFunciones(1) 'Z
                Else
                    ' NDebitogeneral is set to 0 first and then copied into NControlft, so after
                    ' this branch both hold 0; for example, casa = 2 on a PNP label clears both
                    ' values and prints nothing. Swapping the two lines would copy the old
                    ' NDebitogeneral into NControlft instead.
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If


            Case "Impresora Fiscal PNP PFII 300"
                Dim pnp_Config As New FiscalPrinters_Pnp
                If casa = 0 Then
                    pnp_Config.PNPFunciones(0) 'X
                ElseIf casa = 1 Then
                    pnp_Config.PNPFunciones(1) 'Z
                Else
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If


            ' Rigazsa passes casa 0 or 1 to RIGFunciones on FiscalPrinters_NetSoft; any other
            ' value only clears the counters.
            Case "Impresora Fiscal Rigazsa"
                Dim rig_Config As New FiscalPrinters_NetSoft
                If casa = 0 Then
                    rig_Config.RIGFunciones(0) 'X
                ElseIf casa = 1 Then
                    rig_Config.RIGFunciones(1) 'Z
                Else
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If


            ' Bematech and Solux labels call BM_Funciones with no argument for both casa 0 and
            ' casa 1, so an X request and a Z request run the same call; which report results is
            ' decided entirely inside that driver.
            Case "Impresora Fiscal Bematech MP-2100", "Impresora Fiscal Bematech MP-4000", "Impresora Fiscal Solux SX-MP-4200"
                Dim bm_Config As New FiscalPrinters_Bematech
                If casa = 0 Then
                    bm_Config.BM_Funciones() 'X
                ElseIf casa = 1 Then
                    bm_Config.BM_Funciones() 'Z
                Else
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If

            ' Vmax uses FiscalPrinters_Vmax through a variable named bm_Config. As in
            ' Set_IniciaPF, "Vmax 223/224 OLD" is absent from this list, so it gets no report and
            ' no counter reset.
            Case "Impresora Fiscal Vmax 280", "Impresora Fiscal Vmax 580", "Impresora Fiscal Vmax ISC-880", "Impresora Fiscal Vmax Toshiba 6145", "Impresora Fiscal Vmax 801", "Impresora Fiscal Vmax 300", "Impresora Fiscal Vmax 223/224"
                Dim bm_Config As New FiscalPrinters_Vmax
                If casa = 0 Then
                    bm_Config.Vx_Funciones(0) 'X
                ElseIf casa = 1 Then
                    bm_Config.Vx_Funciones(1) 'Z
                Else
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If


            ' Sewoo and Devtech share the QUO_func name but on different driver types,
            ' FiscalPrinters_CorpEcrs and FiscalPrinters_IICorpEcrs.
            Case "Impresora Fiscal Sewoo SLK-TS400FP", "Impresora Fiscal Sewoo SLK-T212FP"
                Dim quo_Config As New FiscalPrinters_CorpEcrs
                If casa = 0 Then
                    quo_Config.QUO_func(0) 'X
                ElseIf casa = 1 Then
                    quo_Config.QUO_func(1) 'Z
                Else
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If

            Case "Impresora Fiscal Devtech DTP-80I"
                Dim quo_Config As New FiscalPrinters_IICorpEcrs
                If casa = 0 Then
                    quo_Config.QUO_func(0) 'X
                ElseIf casa = 1 Then
                    quo_Config.QUO_func(1) 'Z
                Else
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If

            ' AEG follows the same pattern: casa 0 and 1 pass straight to AEG_func, and anything
            ' else only clears the two counters.
            Case "Impresora Fiscal AEG R1"
                Dim aeg_Config As New FiscalPrinters_Aeg
                If casa = 0 Then
                    aeg_Config.AEG_func(0) 'X
                ElseIf casa = 1 Then
                    aeg_Config.AEG_func(1) 'Z
                Else
                    NDebitogeneral = 0
                    NControlft = NDebitogeneral
                    'buscar ultimo reporte x
                End If

        End Select


    End Sub

End Class
