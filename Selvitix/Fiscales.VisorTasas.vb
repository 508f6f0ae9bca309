' Routes drawer-status, customer-display, VAT-rate and date/time requests to a printer-family
' class, chosen by the exact model name passed in. Each public method repeats the same chain of
' model-name groups. For the matching group it creates a fresh printer object and forwards its
' arguments unchanged. Nothing is kept between calls, so callers need no setup or call order here.
' Groups that lack an operation return False or do nothing. A model name that matches no group
' also yields False from the functions, because a VB Function that ends without Return gives its
' type's default value.
Imports System.IO.Ports

Partial Public Class Fiscales

    ''' <summary>
    ''' Reports the drawer state only for the first model group, where the answer comes from
    ''' BIO_CheckDrawer; every other listed group returns False without contacting a printer. A name
    ''' outside all lists, such as an empty string, matches no branch and falls through to the
    ''' implicit default, also False. For example, "Impresora Fiscal HKA 80" reaches
    ''' BIO_CheckDrawer, while "Impresora Fiscal Vmax 580" gets False at once.
    ''' </summary>
    Public Function Get_StatusGaveta(ModelodeImpresionDoc As String) As Boolean
        ' Para Impresoras BIOSOLON y alike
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
            ' A new instance is made per call, so any state the printer class keeps lives only for
            ' this one query.
            Dim Prt As New FiscalPrinters_TheFactory
            ' The result of BIO_CheckDrawer is passed back unchanged, so callers cannot tell this
            ' False apart from the False returned for groups that are never queried.
            Return Prt.BIO_CheckDrawer()
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or
               ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
               ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' Para Impresoras PNP
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' Para impresoras Rigazza
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
               ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
                ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' Bematech and Solux models get no drawer query; False is a fixed answer here.
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
                ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            ' Vmax models are not queried for the drawer, even though SET_DisplayVisor and
            ' SET_CambiarFechaHora do route them to FiscalPrinters_Vmax.
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
               ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim Prt As New FiscalPrinters_CorpEcrs
            ' The Sewoo branch returns False without calling anything on the printer object.
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim Prt As New FiscalPrinters_IICorpEcrs
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim prt As New FiscalPrinters_Aeg

            ' Like the Sewoo and Devtech branches, the AEG branch answers False without a printer
            ' call.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends two lines of text to the customer display, but only for two groups: the first group
    ''' goes through BIO_Visor and the Vmax group through Vx_Visor, both with the same fixed third
    ''' argument 4. Every other listed group has an empty branch, and an unmatched name skips all
    ''' branches. In those cases the Sub returns silently, and the caller gets no sign that nothing
    ''' was shown.
    ''' </summary>
    Public Sub SET_DisplayVisor(ModelodeImpresionDoc As String, linea1str As String, Linea2str As String)
        ' Para Impresoras BIOSOLON y alike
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
            Dim Prt As New FiscalPrinters_TheFactory
            ' No trimming or padding is done here; linea1str and Linea2str reach BIO_Visor exactly
            ' as received.
            Prt.BIO_Visor(linea1str, Linea2str, 4)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or
               ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
               ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' Para Impresoras PNP

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' Para impresoras Rigazza

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
               ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
                ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
                ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim Prt As New FiscalPrinters_Vmax
            ' Vmax models use their own class and Vx_Visor, with the same argument order and the
            ' same fixed 4 as the first group.
            Prt.Vx_Visor(linea1str, Linea2str, 4)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
               ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then

        End If
    End Sub

    ''' <summary>
    ''' Changes the three VAT rates on the printer, forwarding t1, t2 and t3 as Doubles, in the same
    ''' order, to the family's own method. Only the first group, the PNP group and the Rigazsa model
    ''' make a real call, and their results are returned unchanged. The Bematech, Vmax, Sewoo,
    ''' Devtech and AEG branches return False, as does any name that matches no branch. A False here
    ''' can therefore mean either an unsupported model or a failure reported by the printer class.
    ''' </summary>
    Public Function SET_CambiarTasaIva(ModelodeImpresionDoc As String, t1 As Double, t2 As Double, t3 As Double) As Boolean
        ' Para Impresoras BIOSOLON y alike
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
            Dim Prt As New FiscalPrinters_TheFactory
            ' The rates are not checked or rounded here; any range or precision rules that apply
            ' belong to BIO_CambiarTasasIva.
            Return Prt.BIO_CambiarTasasIva(t1, t2, t3)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or
               ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
               ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' Para Impresoras PNP
            Dim Prt As New FiscalPrinters_Pnp
            ' PNP models use FiscalPrinters_Pnp with PNP_CambiatasasIval, keeping the t1, t2, t3
            ' order.
            Return Prt.PNP_CambiatasasIval(t1, t2, t3)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' Para impresoras Rigazza
            Dim Prt As New FiscalPrinters_NetSoft
            ' The single Rigazsa model goes through FiscalPrinters_NetSoft, whose method takes the
            ' same three rates.
            Return Prt.RIG_CambiatasasIval(t1, t2, t3)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
               ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
                ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Return False

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
                ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            ' Unlike the display and date/time paths, Vmax models have no rate change here and
            ' always get False.
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
               ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim Prt As New FiscalPrinters_CorpEcrs
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim Prt As New FiscalPrinters_IICorpEcrs
            Return False
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim in0 As New FiscalPrinters_Aeg

            ' The AEG, Sewoo and Devtech branches all return False for rate changes.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sets the printer's date and time by passing tfecha and thora, as strings, straight to the
    ''' family's own method and returning its result. This operation has the widest coverage: every
    ''' listed group except Bematech and Solux makes a real call. Sewoo and Devtech both use a
    ''' method named QUO_CambiarFechaHora, but on two different classes. A name that matches no
    ''' branch returns the default False.
    ''' </summary>
    Public Function SET_CambiarFechaHora(ModelodeImpresionDoc As String, tfecha As String, thora As String) As Boolean
        ' Para Impresoras BIOSOLON y alike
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
            Dim Prt As New FiscalPrinters_TheFactory
            ' No parsing or format check happens here, so the date and time strings reach
            ' BIO_CambiarFechaHora as given.
            Return Prt.BIO_CambiarFechaHora(tfecha, thora)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or
               ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
               ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' Para Impresoras PNP
            Dim Prt As New FiscalPrinters_Pnp
            ' PNP models use PNP_CambiarFecha, which still receives both the date and the time
            ' strings.
            Return Prt.PNP_CambiarFecha(tfecha, thora)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' Para impresoras Rigazza
            Dim Prt As New FiscalPrinters_NetSoft
            Return Prt.RIG_CambiarFecha(tfecha, thora)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
               ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
                ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' Bematech and Solux models return False without any printer call.
            Return False

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
                ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
               ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then

            ' This Or chain lists the Vmax models in a different order from the other methods, but
            ' it matches the same names, so the routing result is the same.
            Dim Prt As New FiscalPrinters_Vmax
            Return Prt.Vx_CambiarFecha(tfecha, thora)


        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
               ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim Prt As New FiscalPrinters_CorpEcrs
            ' Sewoo models call QUO_CambiarFechaHora on FiscalPrinters_CorpEcrs.
            Return Prt.QUO_CambiarFechaHora(tfecha, thora)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim Prt As New FiscalPrinters_IICorpEcrs
            ' The Devtech DTP-80I calls a method of the same name on FiscalPrinters_IICorpEcrs, a
            ' different class from the Sewoo branch.
            Return Prt.QUO_CambiarFechaHora(tfecha, thora)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim in0 As New FiscalPrinters_Aeg
            ' AEG R1 has a real date/time call here, even though its drawer and rate branches
            ' return False.
            Return in0.AEG_CambiarFechaHora(tfecha, thora)
        End If
    End Function


End Class
