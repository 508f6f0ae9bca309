' Routes fiscal-printer operations by a model-name string. Each public member compares the
' caller's model text against fixed lists of names and hands the work to a per-family helper
' class: FiscalPrinters_TheFactory, FiscalPrinters_NetSoft, FiscalPrinters_Bematech,
' FiscalPrinters_IICorpEcrs or FiscalPrinters_Aeg. No field here keeps state between calls,
' because every working branch builds a new helper object and calls it once or twice. The Boolean
' members pass a helper's result straight back to the caller. They return False for families with
' no helper call, and also for any unlisted name, since a VB Function that ends without a Return
' yields False for Boolean.
Imports System.Drawing.Printing
Partial Public Class Fiscales

   ''' <summary>
   ''' Only two model names get a real answer, each from its own helper. Every other listed family
   ''' returns a fixed False. A name missing from these lists reaches End Function and also gives
   ''' False. For example, the "223/224 OLD" string, which the other methods list but this one does
   ''' not, still yields False that way.
   ''' </summary>
   Public Function Get_IpPrinterPF(ByVal ModelodeImpresionDoc As String) As Boolean
       ' VB's Or evaluates every comparison even after one matches. A branch is taken only when
       ' the argument equals one of these whole strings exactly, so callers must pass the same
       ' display names used here.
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

           ' The first group, which the Set methods below send to FiscalPrinters_TheFactory, gets
           ' no helper call in this method and always returns False.
           Return False
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or
               ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or
               ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then

           Return False

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then

           Return False
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
           ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
           ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then

           Return False
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then

           Dim Cfpf As New FiscalPrinters_Vmax

           Return False
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
               ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then

           Dim FPEcrs As New FiscalPrinters_CorpEcrs

           Return False

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then

           Dim FPIIEcrs As New FiscalPrinters_IICorpEcrs
           ' The helper's Boolean is returned unchanged, so what True means for this model is
           ' decided by QUO_GetIpPrinterFP and not by this class.
           Return FPIIEcrs.QUO_GetIpPrinterFP

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
           Dim AEGEcrs As New FiscalPrinters_Aeg

           ' As with the branch above, the answer comes unchanged from AEG_GetIpPrinterFP on a
           ' fresh FiscalPrinters_Aeg instance.
           Return AEGEcrs.AEG_GetIpPrinterFP

       Else : End If
   End Function


   ''' <summary>
   ''' Acts only for the first model group, forwarding the text to BIO_AsignarMensaje. Every other
   ''' listed family has an empty branch, and an unlisted name matches nothing. In both cases the
   ''' call returns quietly, and the caller gets no signal that nothing was sent.
   ''' </summary>
   Public Sub SET_AsignarMensaje(ByVal ModelodeImpresionDoc As String, ByVal mensajea As String)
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

           ' A new helper is made on each call, so this class keeps nothing after the call
           ' returns. Anything a later call such as SET_ImprimirProgram relies on must be held by
           ' FiscalPrinters_TheFactory itself.
           Dim Cfpf As New FiscalPrinters_TheFactory
           Cfpf.BIO_AsignarMensaje(mensajea)

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
           ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
           ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or
             ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
             ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
              ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then

       Else : End If

   End Sub
   ''' <summary>
   ''' Uses the same dispatch as SET_AsignarMensaje. For the first group it makes two BIO_Enviar
   ''' calls: the caller's text, then the literal "A". Neither call's return value is checked, so a
   ''' failed send is not reported back. All other families do nothing.
   ''' </summary>
   Public Sub SET_AsignarFlats(ByVal ModelodeImpresionDoc As String, ByVal mensajea As String)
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

           ' Both sends go through this one instance and in this fixed order, caller text first,
           ' then "A". Swapping the two calls changes the order in which BIO_Enviar receives them.
           Dim Cfpf As New FiscalPrinters_TheFactory
           Cfpf.BIO_Enviar(mensajea)
           Cfpf.BIO_Enviar("A")
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then


       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
           ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
           ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or
             ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
             ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then


       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
              ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
       Else : End If

   End Sub



   ''' <summary>
   ''' Reports success from one of three helpers: FiscalPrinters_TheFactory for the first group,
   ''' FiscalPrinters_NetSoft for one model and FiscalPrinters_Bematech for three models. Every
   ''' other listed family returns a fixed False, and unlisted names get the default False. A False
   ''' result therefore does not tell the caller whether the model was recognised at all.
   ''' </summary>
   Public Function SET_ImprimirProgram(ByVal ModelodeImpresionDoc As String) As Boolean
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

           Dim Cfpf As New FiscalPrinters_TheFactory
           ' Unlike SET_AsignarFlats, this send's result is returned to the caller. The literal
           ' "D" is the whole request, and no caller text goes with it.
           Return Cfpf.BIO_Enviar("D")

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then

           Dim Cfpf As New FiscalPrinters_NetSoft
           ' The Boolean from RIGProgramaPrint is passed back unchanged. No message is set on this
           ' NetSoft instance beforehand, because the Set methods above do nothing for this model.
           Return Cfpf.RIGProgramaPrint
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then

           ' No print routine is called for this family, so the method reports False without
           ' touching any helper.
           Return False

       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or
              ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or
              ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then

           Dim Cfpf As New FiscalPrinters_Bematech
           ' The result of BM_ProgramaImprime on a fresh FiscalPrinters_Bematech instance becomes
           ' this method's result for all three names in this branch.
           Return Cfpf.BM_ProgramaImprime


       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or
           ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or
             ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or
             ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then

           ' This list includes the "223/224 OLD" name, so that model gets an explicit False here
           ' rather than reaching the default at the end.
           Return False
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or
              ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then

           Dim FPEcrs As New FiscalPrinters_CorpEcrs

           Return False
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then

           Dim FPIIEcrs As New FiscalPrinters_IICorpEcrs
           Return False
       ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
           Dim AEGEcrs As New FiscalPrinters_Aeg

           ' Past this branch, a name that matched no list falls through the empty Else to End
           ' Function, and the method returns the Boolean default, False.
           Return False

       Else : End If

   End Function


End Class
