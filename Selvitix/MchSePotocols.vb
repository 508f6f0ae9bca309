' Routes point-of-sale payment, voucher, closing and setup requests to one of seven handler
' classes chosen by the Int16 code lxprot (1 to 7), and returns whatever that handler answers.
' Almost every method is an If/ElseIf chain that builds a new handler inside the matching branch,
' so this class keeps no handler object between calls. Codes outside 1 to 7, and codes whose
' branch makes no call, give an empty string, False, 0 or no action. MultifuncionesPasarellas
' sends a numbered subfunction to a handler. ValidarRespuestasPasarellas takes the same lxprot and
' subfunction numbers, parses a pipe-separated answer into an eight-field result string, and
' appends that result to a daily log file.
Imports System.Web.Script.Serialization
Public Class MchSePotocols
    '******************     SE VAN A USAR 
    Friend NumpuertoVpos As String = "8085"

    Dim LocalAnswer As String = ""

    ''' <summary>
    ''' Starts a card purchase through the handler selected by lxprot and hands back that handler's
    ''' answer string unchanged. Codes 1, 5 and 6 receive card type, amount, ID number and order
    ''' number. Code 2 receives amount, ID number, cashier operator and donation amount instead, so
    ''' ntipocard and OrdenNumber are not used for it. Codes 3, 4 and 7, and any unknown code,
    ''' return the empty string. An empty result therefore does not by itself show whether a handler
    ''' was reached.
    ''' </summary>
    Function Compra_TarjetasN(lxprot As Int16, Nmonto As Double, Ncedula As String, ntipocard As Int16, OrdenNumber As String, NoperadorCaja As String, NmontoDonativo As Double) As String
        Dim fxfrase As String = ""

        ' Each branch creates its handler as a local that is dropped when the method returns.
        ' Branches that only set an empty result still construct the handler, so its constructor
        ' runs even though no request is made. The same pattern repeats in every method below.
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Compra_TarjetaS(ntipocard, Nmonto, Ncedula, OrdenNumber)
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Compra_Tarjetas(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then
            Dim ra As New Merchan_sitef 'sitef Apis
            fxfrase = ra.Compra_TarjetaS(ntipocard, Nmonto, Ncedula, OrdenNumber)
        ElseIf lxprot = 6 Then
            Dim ktc As New Merchant_TheFactoryHka
            fxfrase = ktc.Compra_TarjetaS(ntipocard, Nmonto, Ncedula, OrdenNumber)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Second entry point for a card purchase that mirrors Compra_TarjetasN with the same parameter
    ''' list. Code 1 calls Compra_TarjetaSW and code 2 calls Compra_TarjetasW, the W variants of the
    ''' calls Compra_TarjetasN makes. Code 5 makes exactly the same call in both methods. Code 6 is
    ''' where the two methods differ in reach: Compra_TarjetasN calls Merchant_TheFactoryHka, and
    ''' this one returns the empty string.
    ''' </summary>
    Function Compra_TarjetasNW(lxprot As Int16, Nmonto As Double, Ncedula As String, ntipocard As Int16, OrdenNumber As String, NoperadorCaja As String, NmontoDonativo As Double) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Compra_TarjetaSW(ntipocard, Nmonto, Ncedula, OrdenNumber)
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Compra_TarjetasW(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then
            Dim ra As New Merchan_sitef 'sitef Apis
            ' Same Compra_TarjetaS call and arguments as Compra_TarjetasN, so for code 5 the two
            ' entry points behave identically.
            fxfrase = ra.Compra_TarjetaS(ntipocard, Nmonto, Ncedula, OrdenNumber)
        ElseIf lxprot = 6 Then
            Dim ktc As New Merchant_TheFactoryHka
            ' Unlike Compra_TarjetasN, code 6 makes no call to Merchant_TheFactoryHka here and the
            ' result stays empty.
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Purchase with an international card, forwarded only for code 5 to
    ''' Merchan_sitef.Compra_TarjetaSInternacional with card type, amount, ID and order number.
    ''' NoperadorCaja and NmontoDonativo are accepted for a uniform signature but not passed on.
    ''' Every other code returns the empty string.
    ''' </summary>
    Function Compra_TarjetaInternacional(lxprot As Int16, Nmonto As Double, Ncedula As String, ntipocard As Int16, OrdenNumber As String, NoperadorCaja As String, NmontoDonativo As Double) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then
            Dim ra As New Merchan_sitef 'sitef Apis
            ' MultifuncionesPasarellas reaches this same handler method with subfunction 10, but
            ' there it passes the fixed card type 2 instead of the caller's ntipocard.
            fxfrase = ra.Compra_TarjetaSInternacional(ntipocard, Nmonto, Ncedula, OrdenNumber)
        ElseIf lxprot = 6 Then
            Dim ktc As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function


    ''' <summary>
    ''' Mobile-payment lookup routed by lxprot. Codes 2, 3, 5 and 7 make exactly the same calls as
    ''' Validar_PagoMovil, so the two methods differ only for code 1, which uses Consulta_PagoMovil
    ''' here and Validar_PagoMovil there, and for code 4, which returns empty here but calls the
    ''' handler there. Nmoneda, NtipoPago and Norden matter only to code 3. Unknown codes give the
    ''' empty string.
    ''' </summary>
    Function Consultar_PagoMovil(lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, NmontoDonativo As Double, Ndescribe As String, Nmoneda As Int16, NtipoPago As String, Norden As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            ' Code 1 uses the consult call; Validar_PagoMovil uses the validate call of the same
            ' handler with identical arguments.
            fxfrase = ra.Consulta_PagoMovil(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = cnx.Compra_PagoMovil(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            ' The novared handler takes a nine-argument form. Positions six to eight, which
            ' MultifuncionesPasarellas fills with phone, email and ID number, are sent empty here.
            ' Ndescribe goes into the last slot, where MultifuncionesPasarellas passes the order
            ' number, and Ncedula is not sent at all.
            fxfrase = cnx.Compra_PagoMovil(Nmonto, Nmoneda, NtipoPago, Norden, NoperadorCaja, "", "", "", Ndescribe)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim cnx As New Merchan_sitef
            fxfrase = cnx.Compra_PagoMovil(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            ' Code 7 sends the P2P validation call even from this consult method, the same call
            ' Validar_PagoMovil makes for code 7.
            fxfrase = ra.Validar_PagoMovilP2P(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        End If
        Return fxfrase
    End Function


    ''' <summary>
    ''' Requests a QR payload from the handler for code 1 or code 7; both receive amount, ID number,
    ''' phone and bank in the same order. Codes 2 to 6 and unknown codes return the empty string
    ''' without contacting anything.
    ''' </summary>
    Function ObtenerQR(lxprot As Int16, Nmonto As Double, Ncedula As String, Ntelefono As String, Nbanco As String) As String
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.ObtenerQR(Nmonto, Ncedula, Ntelefono, Nbanco)
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ra.ObtenerQR(Nmonto, Ncedula, Ntelefono, Nbanco)
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Mobile-payment validation routed by lxprot; the handler's answer string is returned as is.
    ''' Codes 2 and 5 call a method named Compra_PagoMovil with amount, ID, operator, donation and
    ''' description. Code 3 uses the nine-argument novared form, as in Consultar_PagoMovil. Code 7
    ''' uses Validar_PagoMovilP2P. Only code 6 and unknown codes give the empty string.
    ''' </summary>
    Function Validar_PagoMovil(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, NmontoDonativo As Double, Ndescribe As String, Nmoneda As Int16, NtipoPago As String, Norden As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Validar_PagoMovil(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = cnx.Compra_PagoMovil(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)

        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = cnx.Compra_PagoMovil(Nmonto, Nmoneda, NtipoPago, Norden, NoperadorCaja, "", "", "", Ndescribe)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            ' Code 4 is handled here but returns empty in Consultar_PagoMovil; it receives the
            ' same five arguments as code 1.
            fxfrase = cnx.Validar_PagoMovil(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim cnx As New Merchan_sitef
            fxfrase = cnx.Compra_PagoMovil(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ra.Validar_PagoMovilP2P(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Received-transfer lookup that calls a handler only for code 1, via
    ''' Consulta_TransferenciaRecibida with amount, ID, operator, donation and description. The
    ''' trailing Nmoneda, NtipoPago and Norden parameters are not used by any branch. All other
    ''' codes, code 5 included, return the empty string.
    ''' </summary>
    Function Consultar_TransferenciaRecibida(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, NmontoDonativo As Double, Ndescribe As String, Nmoneda As Int16, NtipoPago As String, Norden As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Consulta_TransferenciaRecibida(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)

        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef


            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Validates a received transfer. Code 1 and code 4 call their handler's
    ''' Validar_TransferenciaRecibida with the same five arguments. Code 5 is mapped to a
    ''' differently named handler method, Compra_TransferenciaBank. Codes 2, 3, 6 and 7 and unknown
    ''' codes return the empty string.
    ''' </summary>
    Function Validar_TransferenciaRecibida(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, NmontoDonativo As Double, Ndescribe As String, Nmoneda As Int16, NtipoPago As String, Norden As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Validar_TransferenciaRecibida(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)

        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            fxfrase = cnx.Validar_TransferenciaRecibida(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef

            ' MultifuncionesPasarellas reaches this same call through subfunction 4 for code 5,
            ' with the donation fixed at 0 and the order number in the last slot.
            fxfrase = ra.Compra_TransferenciaBank(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Validates a C2P payment. Only code 5 contacts a handler, through Merchan_sitef.Compra_C2P.
    ''' Codes 1 and 4 return at once and the other codes fall through to the final Return; both
    ''' paths give the empty string, so callers see no difference.
    ''' </summary>
    Function Validar_C2P(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, NmontoDonativo As Double, Ndescribe As String, Nmoneda As Int16, NtipoPago As String, Norden As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            ' Early return with the same empty value the shared Return would give; nothing after
            ' this point runs for code 1.
            Return ""

        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            Return ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim cnx As New Merchan_sitef
            ' Compra_C2P takes one more argument than the other payment calls: Norden goes after
            ' the description. MultifuncionesPasarellas makes the same call with an empty
            ' description.
            fxfrase = cnx.Compra_C2P(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe, Norden)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Validates a payment with the Compra_Zelle method of Merchan_sitef, reached only by code 5
    ''' with amount, ID, operator, donation and description. Codes 1 and 4 return early and the
    ''' other codes fall through; every code except 5 yields the empty string. Nmoneda, NtipoPago
    ''' and Norden are unused here.
    ''' </summary>
    Function Validar_Zelle(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, NmontoDonativo As Double, Ndescribe As String, Nmoneda As Int16, NtipoPago As String, Norden As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            Return ""
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            Return ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim cnx As New Merchan_sitef
            fxfrase = cnx.Compra_Zelle(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Validates an outgoing transfer, forwarded only for code 1 to Validar_TransferenciaEmitida
    ''' with amount, ID, operator, donation and description. Code 5 creates Merchan_sitef but makes
    ''' no call. Every code other than 1 returns the empty string.
    ''' </summary>
    Function Validar_TransferenciaEmitida(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, NmontoDonativo As Double, Ndescribe As String, Nmoneda As Int16, NtipoPago As String, Norden As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Validar_TransferenciaEmitida(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo, Ndescribe)

        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef


            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Sends a charge request. Code 1 calls RealizarCobro with amount, ID, operator and the order
    ''' or invoice number. Code 2 calls Compra_OtrosMedios. Code 4 calls Enviar_Cobro. Codes 3, 5, 6
    ''' and 7 and unknown codes return the empty string.
    ''' </summary>
    Function Realizar_Cobros(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, nropedidofactura As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.RealizarCobro(Nmonto, Ncedula, NoperadorCaja, nropedidofactura)
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            ' Same call as the code 2 branch of Compra_OtrosMedios, so nropedidofactura is not
            ' sent for this handler.
            fxfrase = cnx.Compra_OtrosMedios(Nmonto, Ncedula, NoperadorCaja)
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared

            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            ' Enviar_Cobro gets a literal 0 in its fourth position, where other handlers receive
            ' the donation amount, and the order number last. MultifuncionesPasarellas subfunction
            ' 3 for code 4 makes the same call with an empty operator.
            fxfrase = cnx.Enviar_Cobro(Nmonto, Ncedula, NoperadorCaja, 0, nropedidofactura)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim cnx As New Merchan_sitef

            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka

            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If

        Return fxfrase
    End Function


    ''' <summary>
    ''' Purchase with other payment means, forwarded only for code 2 to
    ''' Merchan_megasoft.Compra_OtrosMedios with amount, ID and operator. nropedidofactura is not
    ''' sent. Every other code returns the empty string.
    ''' </summary>
    Function Compra_OtrosMedios(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NoperadorCaja As String, nropedidofactura As String) As String
        Dim fxfrase As String = ""
        '0.16 para arriba
        'Megasoft para arriba
        ' Instapago esta entre 1.2 y 1.4
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = cnx.Compra_OtrosMedios(Nmonto, Ncedula, NoperadorCaja)

        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi

            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim cnx As New Merchan_sitef

            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If

        Return fxfrase
    End Function
    'Funciones para Pagos-MOvil-C2P
    Function Cambio_Cliente(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, TipoMOnedal As String, nropedidofactura As String) As String
        ' Cambio_Cliente sends change back to a customer. Codes 1 and 4 use EnviarCambio, codes 2,
        ' 3 and 5 use Cambio_customer, and code 7 uses Enviar_VueltoDigitalP2P. All of them
        ' receive amount, ID and currency type, and all except code 2 also receive
        ' nropedidofactura. Code 6 and unknown codes return the empty string.
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.EnviarCambio(Nmonto, Ncedula, TipoMOnedal, nropedidofactura)
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            ' The code 2 handler takes only three arguments, so the order or invoice number is
            ' dropped for it.
            fxfrase = cnx.Cambio_customer(Nmonto, Ncedula, TipoMOnedal)
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared
            fxfrase = cnx.Cambio_customer(Nmonto, Ncedula, TipoMOnedal, nropedidofactura)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi
            fxfrase = cnx.EnviarCambio(Nmonto, Ncedula, TipoMOnedal, nropedidofactura)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef

            fxfrase = ra.Cambio_customer(Nmonto, Ncedula, TipoMOnedal, nropedidofactura)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka

            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            ' Code 7 is routed to a differently named handler method with the same four arguments
            ' in the same order.
            fxfrase = ra.Enviar_VueltoDigitalP2P(Nmonto, Ncedula, TipoMOnedal, nropedidofactura)
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Sends a transfer to a customer. Only code 1 calls a handler, via EnviarTransferencia with
    ''' amount, ID, currency type and order number. Every other code, including unknown ones,
    ''' returns the empty string.
    ''' </summary>
    Function EnviarTransferencia_Cliente(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, TipoMOnedal As String, nropedidofactura As String) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.EnviarTransferencia(Nmonto, Ncedula, TipoMOnedal, nropedidofactura)
        ElseIf lxprot = 2 Then
            Dim cnx As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then
            Dim cnx As New Merchan_novared

            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchan_GtsApi

            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef

            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka

            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    '----------------------------------

    Function Compra_TDC_TecladoAbiertoN(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, MontoDonativo As Double) As String
        ' Compra_TDC_TecladoAbiertoN buys with a card entered by keyboard. It is forwarded only
        ' for code 2, to Compra_TDC_TecladoAbierto with amount, ID and donation. All other codes
        ' return the empty string.
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Compra_TDC_TecladoAbierto(Nmonto, Ncedula, MontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Cheque confirmation, forwarded only for code 2 to Conformar_Cheques with amount and ID
    ''' number. Every other code, code 1 included, returns the empty string.
    ''' </summary>
    Function Conformar_ChequesN(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Conformar_Cheques(Nmonto, Ncedula)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Voids a card purchase. Codes 1, 5 and 6 receive card type, amount, ID and the sequence
    ''' number in that order. Code 2 receives only the sequence number. Codes 3, 4 and 7 and unknown
    ''' codes return the empty string.
    ''' </summary>
    Function Anulacion_CompraN(ByVal lxprot As Int16, Nsecuencia As String, Nmonto As Double, Ncedula As String, Tipocard As Int16) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.AnulaCompra_TarjetaS(Tipocard, Nmonto, Ncedula, Nsecuencia)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            ' For code 2 the sequence number alone identifies the purchase; amount, ID and card
            ' type are not sent.
            fxfrase = ra.Anulacion_Compra(Nsecuencia)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.AnulaCompra_TarjetaS(Tipocard, Nmonto, Ncedula, Nsecuencia)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = cnx.AnulaCompra_TarjetaS(Tipocard, Nmonto, Ncedula, Nsecuencia)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If

        Return fxfrase
    End Function
    ''' <summary>
    ''' Void counterpart of Compra_TarjetasNW. Code 1 uses the W variant AnulaCompra_TarjetaSW.
    ''' Codes 2 and 5 make the same calls as Anulacion_CompraN. Code 6 returns empty here, where
    ''' Anulacion_CompraN calls Merchant_TheFactoryHka.
    ''' </summary>
    Function Anulacion_CompraNW(ByVal lxprot As Int16, Nsecuencia As String, Nmonto As Double, Ncedula As String, Tipocard As Int16) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.AnulaCompra_TarjetaSW(Tipocard, Nmonto, Ncedula, Nsecuencia)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Anulacion_Compra(Nsecuencia)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.AnulaCompra_TarjetaS(Tipocard, Nmonto, Ncedula, Nsecuencia)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If

        Return fxfrase
    End Function
    ''' <summary>
    ''' Pre-authorises a credit card amount. Only code 2 calls a handler, with amount and ID. All
    ''' other codes return the empty string.
    ''' </summary>
    Function Preautorizar_TDCN(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Preautorizar_TDC(Nmonto, Ncedula)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If

        Return fxfrase
    End Function
    ''' <summary>
    ''' Cash advance, forwarded only for code 2 to Avance_Efectivo. The commission and the advance
    ''' amount are passed as separate values, followed by ID and donation. Every other code returns
    ''' the empty string.
    ''' </summary>
    Function Avance_EfectivoN(ByVal lxprot As Int16, Ncomision As Double, NAvance As Double, Ncedula As String, MontoDonativo As Double) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Avance_Efectivo(Ncomision, NAvance, Ncedula, MontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If

        Return fxfrase
    End Function
    ''' <summary>
    ''' Cash withdrawal with the same shape as Avance_EfectivoN: for code 2, commission, amount, ID
    ''' and donation go to Retiro_Efectivo. All other codes return the empty string.
    ''' </summary>
    Function Retiro_EfectivoN(ByVal lxprot As Int16, Ncomision As Double, NAvance As Double, Ncedula As String, MontoDonativo As Double) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Retiro_Efectivo(Ncomision, NAvance, Ncedula, MontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Adjustment consumption on a credit card, forwarded only for code 2 with amount and ID. Every
    ''' other code returns the empty string.
    ''' </summary>
    Function ConsumoAjuste_TDCN(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.ConsumoAjuste_TDC(Nmonto, Ncedula)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Purchase plus service, forwarded only for code 2 with amount, ID and donation. All other
    ''' codes return the empty string.
    ''' </summary>
    Function Compra_mas_ServicioN(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, MontoDonativo As Double) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Compra_mas_Servicio(Nmonto, Ncedula, MontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Service payment, forwarded only for code 2 with amount, ID and donation. All other codes
    ''' return the empty string.
    ''' </summary>
    Function Pago_ServicioN(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, MontoDonativo As Double) As String
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Pago_Servicio(Nmonto, Ncedula, MontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Pre-closing of the till, forwarded only for code 2 to PreCierre_Caja with no arguments.
    ''' Every other code returns the empty string.
    ''' </summary>
    Function PreCierre_CajaN(lxprot As Int16) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.PreCierre_Caja
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Till closing. Code 2 calls Cierre_Caja with no arguments and code 6 calls its own
    ''' Cierre_Caja with Opt1. Code 5 prints a report through Imprime_ReporteSitef(Opt1), the same
    ''' call Reporte_TotalDetallado and Cierre_CajaNForzed make for code 5. Opt1 defaults to 0 when
    ''' omitted. Other codes return the empty string.
    ''' </summary>
    Function Cierre_CajaN(ByVal lxprot As Int16, Optional Opt1 As Byte = 0) As String
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Cierre_Caja
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            ' Opt1 is passed straight through; its meaning is decided inside the handler.
            fxfrase = ra.Imprime_ReporteSitef(Opt1)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = cnx.Cierre_Caja(Opt1)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Forced closing that acts only for code 5, making the same Imprime_ReporteSitef(Opt1) call as
    ''' Cierre_CajaN. For code 5 a normal and a forced closing are therefore identical. Every other
    ''' code, code 2 and code 6 included, returns the empty string.
    ''' </summary>
    Function Cierre_CajaNForzed(ByVal lxprot As Int16, Optional Opt1 As Byte = 0) As String
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.Imprime_ReporteSitef(Opt1)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Mobile closing. Code 2 makes the same Cierre_Caja call as Cierre_CajaN, so for that handler
    ''' a mobile and a normal closing are the same request. Code 5 calls Cierre_LoteMovil. All other
    ''' codes return the empty string.
    ''' </summary>
    Function Cierre_CajaMovil(lxprot As Int16) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Cierre_Caja
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.Cierre_LoteMovil
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Detailed totals report. Code 5 calls Imprime_ReporteSitef and code 6 calls
    ''' Imprime_ResumenTransacciones, each with nlugar passed unchanged. Calling this with code 5
    ''' and a given nlugar makes the same handler call as Cierre_CajaN with that value as Opt1.
    ''' Other codes return the empty string.
    ''' </summary>
    Function Reporte_TotalDetallado(lxprot As Int16, nlugar As Byte) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.Imprime_ReporteSitef(nlugar)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = cnx.Imprime_ResumenTransacciones(nlugar)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Mobile detailed report, reached only for code 5 via Imprime_ReporteSitefMovil. Nopcion is
    ''' accepted but not passed to any handler. Every other code returns the empty string.
    ''' </summary>
    Function Reporte_TotalDetalladoMovil(lxprot As Int16, Nopcion As Byte) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef

            fxfrase = ra.Imprime_ReporteSitefMovil
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Reprints the last approved voucher. Codes 1 and 3 have no last-voucher call, so they take a
    ''' number from LoadSecuencial_Numbers("k") and print that voucher. Codes 2, 4, 5, 6 and 7 call
    ''' their own last-voucher method. The optional Nclinp, default 0, reaches only code 6. Unknown
    ''' codes return the empty string.
    ''' </summary>
    Function Imprime_UltimoVoucher_AprobadoN(lxprot As Int16, Optional Nclinp As Byte = 0) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            ' The Integer from LoadSecuencial_Numbers("k") is used directly as the voucher number;
            ' Imprime_UltimoVoucher_ProcesadoN relies on the same lookup for codes 1, 3, 5, 6 and
            ' 7.
            Dim adcn As Integer = LoadSecuencial_Numbers("k")
            fxfrase = ra.Imprime_Voucher(adcn)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Imprime_UltimoVoucher_Aprobado()
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Dim adcn As Integer = LoadSecuencial_Numbers("k")
            fxfrase = ra.Imprime_Voucher(adcn)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ra.Imprime_UltimoVoucher()
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.Imprime_VoucherUltimo()
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            ' Nclinp is forwarded only here; the other handlers' last-voucher calls take no
            ' argument.
            fxfrase = cnx.Imprime_VoucherUltimo(Nclinp)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ra.Imprime_VoucherUltimo()
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Prints the voucher whose number is d3xdnro. Codes 1, 3, 5, 6 and 7 call their handler's
    ''' Imprime_Voucher with that number. Codes 2 and 4 return the empty string without contacting
    ''' anything, as do unknown codes.
    ''' </summary>
    Function Imprime_Voucher_NRO(ByVal lxprot As Int16, d3xdnro As Int32) As String
        '**************************************
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Imprime_Voucher(d3xdnro)
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ra.Imprime_Voucher(d3xdnro)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.Imprime_Voucher(d3xdnro)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = cnx.Imprime_Voucher(d3xdnro)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ra.Imprime_Voucher(d3xdnro)
        End If
        Return fxfrase
        '****************************************************
    End Function
    ''' <summary>
    ''' Shows the voucher whose number is d3xdnro, using the same code split as Imprime_Voucher_NRO.
    ''' Codes 1, 3, 5, 6 and 7 call Muestra_Voucher. Codes 2 and 4, and unknown codes, give the
    ''' empty string.
    ''' </summary>
    Function Mostrar_Voucher_NRO(ByVal lxprot As Int16, d3xdnro As Int32) As String
        '**************************************
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ra.Muestra_Voucher(d3xdnro)
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ra.Muestra_Voucher(d3xdnro)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.Muestra_Voucher(d3xdnro)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = cnx.Muestra_Voucher(d3xdnro)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ra.Muestra_Voucher(d3xdnro)
        End If
        Return fxfrase
        '****************************************************
    End Function
    ''' <summary>
    ''' Reprints the last processed voucher. Code 2 has a direct call,
    ''' Imprime_UltimoVoucher_Procesado, and code 4 reuses its Imprime_UltimoVoucher. Codes 1, 3, 5,
    ''' 6 and 7 print the voucher whose number comes from LoadSecuencial_Numbers("k"). For codes 5,
    ''' 6 and 7 this differs from Imprime_UltimoVoucher_AprobadoN, which calls their last-voucher
    ''' methods instead.
    ''' </summary>
    Function Imprime_UltimoVoucher_ProcesadoN(lxprot As Int16) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Dim adcn As Integer = LoadSecuencial_Numbers("k")
            fxfrase = ra.Imprime_Voucher(adcn)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Imprime_UltimoVoucher_Procesado()
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Dim adcn As Integer = LoadSecuencial_Numbers("k")
            fxfrase = ra.Imprime_Voucher(adcn)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ra.Imprime_UltimoVoucher()
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Dim adcn As Integer = LoadSecuencial_Numbers("k")
            fxfrase = ra.Imprime_Voucher(adcn)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Dim adcn As Integer = LoadSecuencial_Numbers("k")
            fxfrase = cnx.Imprime_Voucher(adcn)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Dim adcn As Integer = LoadSecuencial_Numbers("k")
            fxfrase = ra.Imprime_Voucher(adcn)
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Reprints the last closing, available only for code 2 through Imprime_UltimoCierre. Every
    ''' other code returns the empty string.
    ''' </summary>
    Function Imprime_UltimoCierreN(lxprot As Int16) As String
        Dim fxfrase As String = ""

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            fxfrase = ra.Imprime_UltimoCierre()
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Opens miscellaneous terminal configuration. It returns the handler's Boolean only for code
    ''' 2. Every other code, and any unknown code, returns False.
    ''' </summary>
    Function Configurar_Vpos_MiscelaneosN(lxprot As Int16) As Boolean
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return False
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.Configurar_Vpos_Miscelaneos
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return False
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return False
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return False
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return False
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return False
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns the terminal port as a string. Only code 2 answers, reading MypuertoVpos from a
    ''' freshly built handler, so the value is whatever that handler holds right after construction.
    ''' All other codes return the empty string.
    ''' </summary>
    Function Devolver_Vpos_PuertoN(lxprot As Int16) As String
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ""
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.MypuertoVpos
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ""
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Asks the selected handler whether it is running and returns its Boolean. All seven codes
    ''' have a handler, so only a code outside 1 to 7 reaches the final False.
    ''' </summary>
    Function ChecK_Status_RunN(lxprot As Int16) As Boolean
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.ChecK_Status_Run
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.ChecK_Status_Run
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.ChecK_Status_Run
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return ra.ChecK_Status_Run
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.ChecK_Status_Run
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return cnx.ChecK_Status_Run
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ra.ChecK_Status_Run
        End If

        Return False
    End Function
    ''' <summary>
    ''' Passes rifinfo to the selected handler's ChecK_Status_legal and returns its answer. All
    ''' seven codes delegate, so only an unknown code gives False without a check.
    ''' </summary>
    Function ChecK_Status_legalN(lxprot As Int16, rifinfo As String) As Boolean
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.ChecK_Status_legal(rifinfo)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.ChecK_Status_legal(rifinfo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.ChecK_Status_legal(rifinfo)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return ra.ChecK_Status_legal(rifinfo)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.ChecK_Status_legal(rifinfo)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return cnx.ChecK_Status_legal(rifinfo)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ra.ChecK_Status_legal(rifinfo)
        End If

        Return False
    End Function
    ''' <summary>
    ''' Pinpad test. Only codes 1 and 5 actually test the device through ProbarPinpad. Codes 2, 3,
    ''' 4, 6 and 7 report True without contacting any handler. An unknown code returns False, so
    ''' False means either a failed test or an unrecognised code.
    ''' </summary>
    Function ChecK_PinPad(ByVal lxprot As Int16) As Boolean

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.ProbarPinpad
        ElseIf lxprot = 2 Then
            Return True
        ElseIf lxprot = 3 Then
            Return True
        ElseIf lxprot = 4 Then
            Return True
        ElseIf lxprot = 5 Then
            Dim ra As New Merchan_sitef
            Return ra.ProbarPinpad
        ElseIf lxprot = 6 Then
            Return True
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Reads the pinpad serial number, which only code 1 supports. Codes 2 to 7 return the fixed
    ''' text "Función No disponible", and an unknown code returns the empty string. Callers can
    ''' therefore tell an unsupported handler apart from an unrecognised code.
    ''' </summary>
    Function Devolver_SerialPinPad(lxprot As Int16) As String
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.LeerSerialPinpad
        ElseIf lxprot = 2 Then
            Return "Función No disponible"
        ElseIf lxprot = 3 Then
            Return "Función No disponible"
        ElseIf lxprot = 4 Then
            Return "Función No disponible"
        ElseIf lxprot = 5 Then
            Return "Función No disponible"
        ElseIf lxprot = 6 Then
            Return "Función No disponible"
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Return "Función No disponible"
        End If

        Return ""
    End Function

    'Cambiar     0.12
    Function CierraConfVposN(lxprot As Int16, nptovpos As String) As Boolean
        ' CierraConfVposN saves or closes the terminal configuration with the port string
        ' nptovpos. All seven codes delegate to CierraConfVpos and return its Boolean. Only an
        ' unknown code gives False directly.
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.CierraConfVpos(nptovpos)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.CierraConfVpos(nptovpos)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.CierraConfVpos(nptovpos)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return ra.CierraConfVpos(nptovpos)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.CierraConfVpos(nptovpos)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return cnx.CierraConfVpos(nptovpos)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ra.CierraConfVpos(nptovpos)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Opens the initial configuration on the selected handler and returns its Boolean. All seven
    ''' codes delegate, so only an unknown code returns False without a handler call.
    ''' </summary>
    Function AbreConfIniciaVposN(lxprot As Int16) As Boolean
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.AbreConfInicial
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            ' The code 2 handler names this call AbrirConfInicial; the other six use
            ' AbreConfInicial.
            Return ra.AbrirConfInicial
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.AbreConfInicial
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return ra.AbreConfInicial
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.AbreConfInicial
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return cnx.AbreConfInicial
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ra.AbreConfInicial
        End If
        Return False
    End Function
    ''' <summary>
    ''' Hands the string alm and the number nint to the handler's DevStrSecond for codes 2, 3 and 5.
    ''' Codes 1 and 4 return alm unchanged. Codes 6 and 7 return the empty string, and an unknown
    ''' code returns g, which is also empty. A caller that needs alm back for every code must not
    ''' rely on codes 6 and 7.
    ''' </summary>
    Function DevStrSecondN(lxprot As Int16, alm As String, nint As Int32) As String
        Dim g As String = ""
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return alm
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.DevStrSecond(alm, nint)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.DevStrSecond(alm, nint)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return alm
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.DevStrSecond(alm, nint)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ""
        End If
        Return g
    End Function
    ''' <summary>
    ''' Asks the selected handler to fill oblo, typed as Object, with its function list. Every code
    ''' from 1 to 7 delegates. An unknown code leaves oblo untouched.
    ''' </summary>
    Friend Sub Funciones_listadas(lxprot As Int16, oblo As Object)
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            ra.Funciones_listadas(oblo)

        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            ra.Funciones_listadas(oblo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            ra.Funciones_listadas(oblo)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            ra.Funciones_listadas(oblo)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            ra.Funciones_listadas(oblo)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            cnx.Funciones_listadas(oblo)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            ra.Funciones_listadas(oblo)
        End If

    End Sub
    ''' <summary>
    ''' Same dispatch as Funciones_listadas, but calls each handler's Funciones_listadasCobroPagos
    ''' on oblo. Unknown codes do nothing.
    ''' </summary>
    Friend Sub Funciones_listadasCobroPagos(lxprot As Int16, oblo As Object)
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            ra.Funciones_listadasCobroPagos(oblo)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            ra.Funciones_listadasCobroPagos(oblo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            ra.Funciones_listadasCobroPagos(oblo)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            ra.Funciones_listadasCobroPagos(oblo)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            ra.Funciones_listadasCobroPagos(oblo)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            cnx.Funciones_listadasCobroPagos(oblo)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            ra.Funciones_listadasCobroPagos(oblo)
        End If
    End Sub
    ''' <summary>
    ''' Turns the Byte oblo into the handler's own service text through MerchanServiciosPropiosStr.
    ''' All seven codes delegate, and an unknown code returns the empty string.
    ''' </summary>
    Friend Function DevMerchanServiciosPropiosStr(lxprot As Int16, oblo As Byte) As String
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.MerchanServiciosPropiosStr(oblo)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.MerchanServiciosPropiosStr(oblo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.MerchanServiciosPropiosStr(oblo)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return ra.MerchanServiciosPropiosStr(oblo)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.MerchanServiciosPropiosStr(oblo)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return cnx.MerchanServiciosPropiosStr(oblo)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ra.MerchanServiciosPropiosStr(oblo)
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Turns the service text oblo into the handler's Byte value through
    ''' MerchanServiciosPropiosByte. All seven codes delegate, and an unknown code returns 0.
    ''' </summary>
    Friend Function DevMerchanServiciosPropiosByte(lxprot As Int16, oblo As String) As Byte
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.MerchanServiciosPropiosByte(oblo)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.MerchanServiciosPropiosByte(oblo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.MerchanServiciosPropiosByte(oblo)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return ra.MerchanServiciosPropiosByte(oblo)
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.MerchanServiciosPropiosByte(oblo)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return cnx.MerchanServiciosPropiosByte(oblo)
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return ra.MerchanServiciosPropiosByte(oblo)
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Runs IniciarConf on a new instance of the selected handler. Every code from 1 to 7
    ''' delegates, and an unknown code does nothing. Because the instance is thrown away afterwards,
    ''' any setting this is meant to keep has to be stored outside that instance.
    ''' </summary>
    Friend Sub Iniciar_Configuraciones(lxprot As Int16)
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            ra.IniciarConf()

        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            ra.IniciarConf()
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            ra.IniciarConf()
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            ra.IniciarConf()
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            ra.IniciarConf()
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            cnx.IniciarConf()
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            ra.IniciarConf()
        End If

    End Sub

    ''' <summary>
    ''' Fills oblo with payment types for option Noption, and only code 3 does so, through
    ''' Dev_TiposPagosNovaREd_ListAdd. For every other code the handler is constructed but oblo is
    ''' left as it was.
    ''' </summary>
    Public Sub Dev_TiposPagosAll_ListAdd(lxprot As Int16, oblo As Object, Noption As Int16)
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 
        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            ra.Dev_TiposPagosNovaREd_ListAdd(oblo, Noption)
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
        End If

    End Sub
    ''' <summary>
    ''' Checks the instrument text Ogeti, and only code 3 does so, through GetInstrumentoPay. Every
    ''' other code, and any unknown code, returns False.
    ''' </summary>
    Friend Function CompararInstrumentos(lxprot As Int16, Ogeti As String) As Boolean

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return False
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return False
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return ra.GetInstrumentoPay(Ogeti)

        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return False
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return False
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return False
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return False
        End If

        Return False
    End Function

    ''' <summary>
    ''' Sends parameters before use. Code 5 returns the Boolean from
    ''' Merchan_sitef.UpdateTablasSitef_Status, and codes 1 to 4, 6 and 7 return True at once. An
    ''' unknown code reaches End Function, so Visual Basic returns the Boolean default, False.
    ''' </summary>
    Public Function SendParametros(lxprot As Int16) As Boolean

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return True
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return True
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Return True
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            Return True
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.UpdateTablasSitef_Status
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return True
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return True
        End If
    End Function
    ''' <summary>
    ''' Card purchase through ProcesarCardsM, reached only for code 2 with amount, ID, operator and
    ''' donation. ntipocard and OrdenNumber are not sent. Every other code returns the empty string.
    ''' </summary>
    Function Compra_CardsM(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, ntipocard As Int16, OrdenNumber As String, NoperadorCaja As String, NmontoDonativo As Double) As String
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ra.ProcesarCardsM(Nmonto, Ncedula, NoperadorCaja, NmontoDonativo)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ""
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Biometric-style purchase through Merchan_sitef.Compra_BioPago, reached only for code 5 with
    ''' amount, ID and order number. NoperadorCaja is not sent. Every other code returns the empty
    ''' string.
    ''' </summary>
    Function Compra_Biopago(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, OrdenNumber As String, NoperadorCaja As String) As String
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ""
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.Compra_BioPago(Nmonto, Ncedula, OrdenNumber)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function

    ''' <summary>
    ''' Purchase through ProcesarCasheaM for codes 2 and 5, which both receive amount, ID and order
    ''' number in the same order. Every other code returns the empty string.
    ''' </summary>
    Function Compra_Cashea(ByVal lxprot As Int16, Nmonto As Double, Ncedula As String, NroPedido As String) As String
        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            fxfrase = ""
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            fxfrase = ra.ProcesarCasheaM(Nmonto, Ncedula, NroPedido)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            fxfrase = ""
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            fxfrase = ""
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            fxfrase = ra.ProcesarCasheaM(Nmonto, Ncedula, NroPedido)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            fxfrase = ""
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            fxfrase = ""
        End If
        Return fxfrase
    End Function
    ''' <summary>
    ''' Card purchase that returns a Boolean instead of a string. Codes 1, 2 and 5 delegate with
    ''' card type, amount, ID and order number, and their result is returned as the Boolean. Codes
    ''' 3, 4, 6 and 7 and unknown codes return False without any call.
    ''' </summary>
    Function CompraTarjetasNew(ByVal lxprot As Int16, Tipocard As Integer, Nmonto As Double, Ncedula As String, NOrdenNumber As String) As Boolean
        'lxprot 1 Instapago
        'lxprot 2 megasoft 
        'lxprot 3 Novared 

        If lxprot = 1 Then
            Dim ra As New Merchan_instapago
            Return ra.Compra_TarjetaS(Tipocard, Nmonto, Ncedula, NOrdenNumber)
        ElseIf lxprot = 2 Then
            Dim ra As New Merchan_megasoft
            Return ra.Compra_Tarjetas(Tipocard, Nmonto, Ncedula, NOrdenNumber)
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Return False

        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Return False
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Return ra.Compra_TarjetaS(Tipocard, Nmonto, Ncedula, NOrdenNumber)
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            Return False
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Return False
        End If
        Return False
    End Function
    ''' <summary>
    ''' Single entry point that maps the pair lxprot and Nsubfuncion to one handler call and returns
    ''' the raw answer string. Each handler has its own numbering, so the same Nsubfuncion means
    ''' different operations per code. ValidarRespuestasPasarellas keys its parsing on the same pair
    ''' of numbers. Donation is fixed at 0 wherever a call takes one. A subfunction number with no
    ''' Case under its code leaves the result empty.
    ''' </summary>
    Function MultifuncionesPasarellas(ByVal lxprot As Int16, Nsubfuncion As Byte, Nmoneda As String, Nmonto As Double, Ncedula As String, numeroRefrencia As String, NOrdenNumber As String, OPeradorCaja As String, Ninstrumento As String, ntelefono As String, nemail As String, nfechatr As String) As String

        Dim fxfrase As String = ""
        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            ' Code 1 layout: 1 and 2 are card purchases with card type 0 and 1, 3 to 5 validate a
            ' mobile payment, 6 is a charge, 7 and 8 send change, and 9 and 10 repeat 1 and 2 with
            ' the W variant.
            Select Case Nsubfuncion
                Case 1
                    fxfrase = ra.Compra_TarjetaS(0, Nmonto, Ncedula, NOrdenNumber)
                Case 2
                    fxfrase = ra.Compra_TarjetaS(1, Nmonto, Ncedula, NOrdenNumber)
                Case 3
                    ' Cases 3, 4 and 5 make the identical call, passing numeroRefrencia as the
                    ' description argument.
                    fxfrase = ra.Validar_PagoMovil(Nmonto, Ncedula, OPeradorCaja, 0, numeroRefrencia)
                Case 4
                    fxfrase = ra.Validar_PagoMovil(Nmonto, Ncedula, OPeradorCaja, 0, numeroRefrencia)
                Case 5
                    fxfrase = ra.Validar_PagoMovil(Nmonto, Ncedula, OPeradorCaja, 0, numeroRefrencia)
                Case 6
                    fxfrase = ra.RealizarCobro(Nmonto, Ncedula, OPeradorCaja, NOrdenNumber)
                Case 7
                    fxfrase = ra.EnviarCambio(Nmonto, Ncedula, Nmoneda, NOrdenNumber)
                Case 8
                    fxfrase = ra.EnviarCambio(Nmonto, Ncedula, Nmoneda, NOrdenNumber)
                Case 9
                    fxfrase = ra.Compra_TarjetaSW(0, Nmonto, Ncedula, NOrdenNumber)
                Case 10
                    fxfrase = ra.Compra_TarjetaSW(1, Nmonto, Ncedula, NOrdenNumber)

            End Select
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            ' Code 2 layout: 1 card purchase, 2 mobile payment with the order number as
            ' description, 3 keyboard card entry, 4 ProcesarCardsM, 5 change in Nmoneda, and 6
            ' ProcesarCasheaM.
            Select Case Nsubfuncion
                Case 1
                    fxfrase = ra.Compra_Tarjetas(Nmonto, Ncedula, OPeradorCaja, 0)
                Case 2
                    fxfrase = ra.Compra_PagoMovil(Nmonto, Ncedula, OPeradorCaja, 0, NOrdenNumber)
                Case 3
                    fxfrase = ra.Compra_TDC_TecladoAbierto(Nmonto, Ncedula, 0)
                Case 4
                    fxfrase = ra.ProcesarCardsM(Nmonto, Ncedula, OPeradorCaja, 0)
                Case 5
                    fxfrase = ra.Cambio_customer(Nmonto, Ncedula, Nmoneda)
                Case 6
                    fxfrase = ra.ProcesarCasheaM(Nmonto, Ncedula, NOrdenNumber)
            End Select
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            '(0 = ninguna; 1 = compraTDC;
            ' * 2 = compraTDCPos; 3 = compraTDCTeclado; 4 = compraTDCInternacional; 5 = compraNovared; 6 = anularNovared; 7 = checkInstrumentos;
            ' * 8 = anularCompraPOST; 9 = cobrosNovared; 10 = pagosTDCNovared; 11 = consultas; 12 = aplicaciones; 13 = cotizaciones; 14 = sucursales;
            ' * 15 = calculos; 16 = productos; 17 = negocio; 18 = regalos; 19 = transportistas; 20 = campanas; 21 = otros; 22 = validarCedula; 
            ' * 23 = enviarCambio; 51 = activacionTokenHKP; 70 = transferencias; 71 = pagoMovilNovared; 
            ' * 72=pagosInternacionales; 80=ModuloAFP; 81=PagoMovilNacional;
            ' * 82=TransferenciasBCV;
            ' * 101 = rattiTratto; 102 = pago_balance; 103 = pago_cuota; 104 = pago_extraordinario; 105 = cierreEntrante; 106 = cierreSaliente; 
            ' * 107 = pago_genericoNovared; 109 = porIDdPunto;
            ' * 110 = mixtoLineaCredito; 111 = preProductos; 
            ' * 112 = nomina; 
            '* 201 = ConsultaCredito; 202 = CreditoIndividual; 
            '* 203 = AnulacionCredito; 204 = ConsultaCobroCreditosGrupales;
            '225= Consulta de Lote; 226= Nomina; 227 Cobro C2P 303 = mixto; 
            '304 = cheques; 400= Servicios;
            '* 401 Pago de Servicios Telefonicos Movistar;
            '501= Consulta B2P; 502= Cobro B2P;)
            Select Case Nsubfuncion
                ' Subfunctions 1 to 4 for code 3 make exactly the same call; the instrument in
                ' Ninstrumento decides the operation inside the handler. Subfunction 5 sends
                ' change instead.
                Case 1
                    ' Argument order for the nine-argument form: amount, currency, instrument,
                    ' reference, operator, phone, email, ID number, order number.
                    ' Consultar_PagoMovil and Validar_PagoMovil pass the same form with empties in
                    ' the phone, email and ID positions.
                    fxfrase = ra.Compra_PagoMovil(Nmonto, Nmoneda, Ninstrumento, numeroRefrencia, OPeradorCaja, ntelefono, nemail, Ncedula, NOrdenNumber)
                Case 2
                    fxfrase = ra.Compra_PagoMovil(Nmonto, Nmoneda, Ninstrumento, numeroRefrencia, OPeradorCaja, ntelefono, nemail, Ncedula, NOrdenNumber)
                Case 3
                    fxfrase = ra.Compra_PagoMovil(Nmonto, Nmoneda, Ninstrumento, numeroRefrencia, OPeradorCaja, ntelefono, nemail, Ncedula, NOrdenNumber)
                Case 4
                    fxfrase = ra.Compra_PagoMovil(Nmonto, Nmoneda, Ninstrumento, numeroRefrencia, OPeradorCaja, ntelefono, nemail, Ncedula, NOrdenNumber)
                Case 5
                    fxfrase = ra.Cambio_customer(Nmonto, Ncedula, Nmoneda, NOrdenNumber)
            End Select
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_GtsApi
            ' Code 4 passes an empty operator and a donation of 0. Subfunction 4 sends the
            ' currency as the literal string "0", so Nmoneda is ignored for it.
            Select Case Nsubfuncion
                Case 1
                    fxfrase = ra.Validar_PagoMovil(Nmonto, Ncedula, "", 0, NOrdenNumber)
                Case 2
                    fxfrase = ra.Validar_TransferenciaRecibida(Nmonto, Ncedula, "", 0, NOrdenNumber)
                Case 3
                    fxfrase = ra.Enviar_Cobro(Nmonto, Ncedula, "", 0, NOrdenNumber)
                Case 4
                    fxfrase = ra.EnviarCambio(Nmonto, Ncedula, "0", NOrdenNumber)
            End Select
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            ' Code 5 layout: 1 and 2 are card purchases with type 0 and 1, 3 mobile payment, 4
            ' bank transfer, 5 change, 6 C2P with empty description, 7 Compra_Zelle with empty
            ' description, 8 ProcesarCasheaM, 9 Compra_BioPago, and 10 an international card
            ' purchase.
            Select Case Nsubfuncion
                Case 1
                    fxfrase = ra.Compra_TarjetaS(0, Nmonto, Ncedula, NOrdenNumber)
                Case 2
                    fxfrase = ra.Compra_TarjetaS(1, Nmonto, Ncedula, NOrdenNumber)
                Case 3
                    fxfrase = ra.Compra_PagoMovil(Nmonto, Ncedula, OPeradorCaja, 0, NOrdenNumber)
                Case 4
                    fxfrase = ra.Compra_TransferenciaBank(Nmonto, Ncedula, OPeradorCaja, 0, NOrdenNumber)
                Case 5
                    fxfrase = ra.Cambio_customer(Nmonto, Ncedula, Nmoneda, NOrdenNumber)
                Case 6
                    fxfrase = ra.Compra_C2P(Nmonto, Ncedula, OPeradorCaja, 0, "", NOrdenNumber)
                Case 7
                    fxfrase = ra.Compra_Zelle(Nmonto, Ncedula, OPeradorCaja, 0, "")
                Case 8
                    fxfrase = ra.ProcesarCasheaM(Nmonto, Ncedula, NOrdenNumber)
                Case 9
                    fxfrase = ra.Compra_BioPago(Nmonto, Ncedula, NOrdenNumber)
                Case 10
                    ' The international purchase always receives card type 2 here, whatever card
                    ' the caller has.
                    fxfrase = ra.Compra_TarjetaSInternacional(2, Nmonto, Ncedula, NOrdenNumber)
            End Select
        ElseIf lxprot = 6 Then
            Dim cnx As New Merchant_TheFactoryHka
            ' For code 6 the subfunction number itself becomes the card type: subfunction n calls
            ' Compra_TarjetaS(n, ...) for n from 1 to 5.
            Select Case Nsubfuncion
                Case 1
                    fxfrase = cnx.Compra_TarjetaS(1, Nmonto, Ncedula, NOrdenNumber)
                Case 2
                    fxfrase = cnx.Compra_TarjetaS(2, Nmonto, Ncedula, NOrdenNumber)
                Case 3
                    fxfrase = cnx.Compra_TarjetaS(3, Nmonto, Ncedula, NOrdenNumber)
                Case 4
                    fxfrase = cnx.Compra_TarjetaS(4, Nmonto, Ncedula, NOrdenNumber)
                Case 5
                    fxfrase = cnx.Compra_TarjetaS(5, Nmonto, Ncedula, NOrdenNumber)
            End Select

        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            ' Code 7 layout: 1 sends a P2P mobile payment, 2 a C2P one, 3 digital change, and 4
            ' validates a P2P payment with donation 0.
            Select Case Nsubfuncion
                Case 1
                    fxfrase = ra.Enviar_PagoMovilP2P(Nmonto, Ncedula, Nmoneda, NOrdenNumber)
                Case 2
                    fxfrase = ra.Enviar_PagoMovilC2P(Nmonto, Ncedula, Nmoneda, NOrdenNumber)
                Case 3
                    fxfrase = ra.Enviar_VueltoDigitalP2P(Nmonto, Ncedula, Nmoneda, NOrdenNumber)
                Case 4
                    fxfrase = ra.Validar_PagoMovilP2P(Nmonto, Ncedula, OPeradorCaja, 0, NOrdenNumber)
            End Select
        End If
        ' Stays empty when lxprot is unknown or the subfunction has no Case, so the caller gets no
        ' answer text to parse.
        Return fxfrase
    End Function
    ''' <summary>
    ''' Parses the pipe-separated answer nanswerGet from handler lxprot and subfunction nsubfuncion
    ''' into "Status|Monto|Fecha|Referencia|Cedrecept|Remitente|Texto|Hora". Status is 1 only when
    ''' the handler's success code is found: "201" for most handlers, "200" for code 2, plus
    ''' "APROBADO" in field 1 for code 4. Otherwise every field keeps its default. When
    ''' ImprimirSioNO is True and the extra-text field is non-empty, that text goes to ReciboAllPos.
    ''' Each result is also appended to a daily log file.
    ''' </summary>
    Function ValidarRespuestasPasarellas(ByVal lxprot As Int16, nsubfuncion As Byte, nanswerGet As String, ImprimirSioNO As Boolean) As String
        '(0 = ninguna; 1 = compraTDC;
        '2 = compraTDCPos; 3 = compraTDCTeclado; 4 = compraTDCInternacional; 5 = compraNovared; 6 = anularNovared; 7 = checkInstrumentos;
        ' 8 = anularCompraPOST; 9 = cobrosNovared; 10 = pagosTDCNovared; 11 = consultas; 12 = aplicaciones; 13 = cotizaciones; 14 = sucursales;
        '15 = calculos; 16 = productos; 17 = negocio; 18 = regalos; 19 = transportistas; 20 = campanas; 21 = otros; 22 = validarCedula; 
        '23 = enviarCambio; 51 = activacionTokenHKP; 70 = transferencias; 71 = pagoMovilNovared; 
        '72=pagosInternacionales; 80=ModuloAFP; 81=PagoMovilNacional;
        '82=TransferenciasBCV;
        '101 = rattiTratto; 102 = pago_balance; 103 = pago_cuota; 104 = pago_extraordinario; 105 = cierreEntrante; 106 = cierreSaliente; 
        '107 = pago_genericoNovared; 109 = porIDdPunto;
        '110 = mixtoLineaCredito; 111 = preProductos; 
        '112 = nomina; 
        '201 = ConsultaCredito; 202 = CreditoIndividual; 
        ' 203 = AnulacionCredito; 204 = ConsultaCobroCreditosGrupales;
        '225= Consulta de Lote; 226= Nomina; 227 Cobro C2P 303 = mixto; 
        '304 = cheques; 400= Servicios;
        '* 401 Pago de Servicios Telefonicos Movistar;
        '501= Consulta B2P; 502= Cobro B2P;)
        Dim Status As Byte = 0
        ' Defaults that are returned when no success code matches: status 0, amount 0, empty text
        ' fields, and "0" as the receiver ID. Fecha is replaced later by the till date.
        Dim Montoret As Double = 0

        Dim Fecha As String = ""
        Dim Referencia As String = ""
        Dim Cedrecept As String = "0"
        Dim Remitente As String = ""
        Dim mjTexto As String = ""
        Dim Hora As String = ""
        Dim Respuestas As String

        If lxprot = 1 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_instapago
            ' Split always yields at least one element, so resp(0) is always readable. Higher
            ' indexes throw IndexOutOfRangeException if the answer carries fewer fields than the
            ' branch reads; the code 1 card layout needs at least 28 fields.
            Dim resp = Split(nanswerGet, "|")
            ' Field 0 is the status code. Any other value skips all parsing and leaves Status at
            ' 0.
            If resp(0) = "201" Then
                Status = 1
                If nsubfuncion = 1 Or nsubfuncion = 2 Then
                    ' Two spaces are appended before splitting on spaces so that fchs(1) and
                    ' fchs(2) always exist. For example, a field of just "MM/DD/YYYY" splits into
                    ' that date and two empty strings, so Hora becomes empty instead of raising an
                    ' error.
                    Dim fchs = Split(resp(14) & Space(2), " ")
                    Dim fchs2 = Split(fchs(0), "/")
                    ' Both separators are stripped and the last two digits become decimals:
                    ' "1.234,56" becomes "123456", then "1234" & "," & "56" = "1234,56". The
                    ' stripped text must keep at least two characters, because Left with a
                    ' negative length throws.
                    Dim montov = resp(15).Replace(",", "").Replace(".", "")
                    montov = Left(montov, montov.Length - 2) & "," & Right(montov, 2)
                    ' Assigning the string to a Double converts it with the current culture, so
                    ' "1234,56" becomes 1234.56 only where the comma is the decimal separator.
                    Montoret = montov
                    ' Reorders a month/day/year field into year/month/day and pads month and day
                    ' to two digits. For example "7/4/YYYY" becomes "YYYY/07/04".
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(0)), "00") & "/" & Format(Val(fchs2(1)), "00") '
                    Referencia = resp(10)
                    Cedrecept = "0"
                    Remitente = resp(27) & " " & resp(26)
                    mjTexto = ""
                    ' Time and the third space-separated token are joined with no space between
                    ' them.
                    Hora = fchs(1) & fchs(2)
                ElseIf nsubfuncion = 3 Or nsubfuncion = 4 Or nsubfuncion = 5 Then
                    ' In this layout the date in field 13 is day/month/year, so fchs2(1) is
                    ' written as the month and fchs2(0) as the day, giving "YYYY/MM/DD".
                    Dim fchs2 = Split(resp(13), "/")
                    Dim montov = resp(12).Replace(",", "").Replace(".", "")
                    montov = Left(montov, montov.Length - 2) & "," & Right(montov, 2)
                    Montoret = montov
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(1)), "00") & "/" & Format(Val(fchs2(0)), "00") '
                    Referencia = resp(8)
                    ' The integer 0 is converted to the string "0", the same value the other
                    ' branches assign as text.
                    Cedrecept = 0
                    Remitente = resp(2) & " " & resp(10)
                    mjTexto = resp(11)
                    ' This answer has no time field, so the time shown on the Main form's lblhora
                    ' label is used instead.
                    Hora = My.Forms.Main.lblhora.Text
                ElseIf nsubfuncion = 7 Or nsubfuncion = 8 Then
                    Dim fchs2 = Split(resp(13), "/")
                    Dim montov = resp(12).Replace(",", "").Replace(".", "")
                    montov = Left(montov, montov.Length - 2) & "," & Right(montov, 2)
                    Montoret = montov
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(1)), "00") & "/" & Format(Val(fchs2(0)), "00") '
                    Referencia = resp(8)
                    Cedrecept = "0"
                    Remitente = resp(14) & " " & resp(2)
                    mjTexto = ""
                    Hora = My.Forms.Main.lblhora.Text
                ElseIf nsubfuncion = 9 Or nsubfuncion = 10 Then

                    ' ImprimirSioNO is passed ByVal, so clearing it here only stops the
                    ' ReciboAllPos call further down in this method; the caller's variable keeps
                    ' its value.
                    ImprimirSioNO = False
                    Dim montov = resp(15).Replace(",", "").Replace(".", "")
                    montov = Left(montov, montov.Length - 2) & "," & Right(montov, 2)
                    Montoret = montov
                    Dim fchs = Split(resp(14), " ")
                    ' Only the first ten characters of the date token are kept, and that text is
                    ' used without any reordering.
                    Fecha = Left(fchs(0), 10) '
                    Referencia = resp(10)
                    Cedrecept = "0"
                    Remitente = resp(3) & " " & resp(26)
                    mjTexto = ""
                    Hora = fchs(1)
                Else
                    Dim fchs = Split(resp(14) & Space(2), " ")
                    Dim fchs2 = Split(fchs(0), "/")
                    Dim montov = resp(15).Replace(",", "").Replace(".", "")
                    montov = Left(montov, montov.Length - 2) & "," & Right(montov, 2)
                    Montoret = montov
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(0)), "00") & "/" & Format(Val(fchs2(1)), "00") '
                    Referencia = resp(10)
                    Cedrecept = "0"
                    Remitente = resp(27) & " " & resp(26)
                    mjTexto = ""
                    Hora = fchs(1) & fchs(2)
                End If
                ' Extra text is sent only when printing is requested and field 1 is non-empty. It
                ' is wrapped as "****" & text & "|".
                If ImprimirSioNO = True Then
                    Select Case resp(1) 'Texto adicional al mensaje
                        Case ""
                        Case Else
                            ReciboAllPos("****" & resp(1) & "|")
                    End Select
                End If
            End If
        ElseIf lxprot = 2 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_megasoft
            Dim resp = Split(nanswerGet, "|")
            ' This handler signals success with "200", not "201".
            If resp(0) = "200" Then
                Status = 1
                ' Reads the amount with its dot changed to a comma. The value is then replaced by
                ' the two-decimal form below whenever that form is numeric. CDbl raises an
                ' exception if field 6 cannot be read as a number.
                Montoret = CDbl(resp(6).Replace(".", ","))
                ' Inserts a comma before the last two digits: "12345" becomes "123,45". Remove
                ' throws if field 6 is shorter than two characters.
                Dim montov = resp(6).Remove(resp(6).Length - 2, 2) & "," & Right(resp(6), 2)
                If IsNumeric(montov) Then
                    Montoret = montov
                End If
                ' Field 15 is read as eight digits YYYYMMDD and written as "YYYY/MM/DD".
                Fecha = Left(resp(15), 4) & "/" & Mid(resp(15), 5, 2) & "/" & Right(resp(15), 2)
                Referencia = resp(22)
                Cedrecept = "0"
                Remitente = resp(26)
                mjTexto = ""
                Hora = resp(16)
                If ImprimirSioNO = True Then
                    Select Case resp(2)
                        Case ""
                        Case Else
                            ReciboAllPos("****" & resp(2) & "|")
                    End Select
                End If
            End If
        ElseIf lxprot = 3 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_novared
            Dim resp = Split(nanswerGet, "|")
            ' On success only the status and the time from field 26 are filled in. Amount, date,
            ' reference and sender stay at their defaults, so the date later falls back to the
            ' till date.
            If resp(0) = "201" Then
                Status = 1
                Montoret = 0
                Fecha = ""
                Referencia = ""
                Cedrecept = "0"
                Remitente = ""
                mjTexto = ""
                Hora = resp(26) '
                If ImprimirSioNO = True Then
                    Select Case resp(2)
                        Case ""
                        Case Else
                            ReciboAllPos("****" & resp(2) & "|")
                    End Select
                End If
            End If
        ElseIf lxprot = 4 Then '<------Version desactivada 1.4.0

            Dim nc = Split(nanswerGet, "|")
            If nc(0) = "201" Then
                ' For code 4 success needs both "201" in field 0 and the word "APROBADO" in field
                ' 1; "201" alone still returns status 0.
                If nc(1) = "APROBADO" Then
                    Status = 1
                    Montoret = 0
                    ' The amount is taken only when field 10 is numeric; the dot is changed to a
                    ' comma before the Double conversion. Otherwise the amount stays 0.
                    If IsNumeric(nc(10)) Then Montoret = nc(10).Replace(".", ",")
                    Fecha = nc(11)
                    Referencia = nc(3)
                    Cedrecept = "0"
                    Remitente = "Check PAGO MOVIL"
                    mjTexto = nc(4)
                    Hora = My.Forms.Main.lblhora.Text
                    ' Subfunctions 2 to 4 overwrite the default sender and take the receiver ID
                    ' from field 8. Subfunction 2 shows "CTA" followed by the account in field 7.
                    If nsubfuncion = 2 Then
                        Remitente = "CTA " & nc(7)
                        Cedrecept = nc(8)
                    ElseIf nsubfuncion = 3 Then
                        Remitente = "Cobro C2P"
                        Cedrecept = nc(8)
                    ElseIf nsubfuncion = 4 Then
                        Remitente = "PAGO MOVIL"
                        Cedrecept = nc(8)
                    End If
                    If ImprimirSioNO = True Then
                        ' For this handler the extra print text is in field 12.
                        Select Case nc(12)
                            Case ""
                            Case Else
                                ReciboAllPos("****" & nc(12) & "|")
                        End Select
                    End If
                End If
            End If
        ElseIf lxprot = 5 Then 'sitef Apis
            Dim ra As New Merchan_sitef
            Dim resp = Split(nanswerGet, "|")
            If resp(0) = "201" Then
                Status = 1
                If nsubfuncion = 1 Or nsubfuncion = 2 Then
                    ' Field 8 is read as YYYYMMDD followed by the time, and the date is written as
                    ' "YYYY/MM/DD".
                    Fecha = Left(resp(8), 4) & "/" & Mid(resp(8), 5, 2) & "/" & Mid(resp(8), 7, 2) '
                    Referencia = resp(4).Trim
                    Cedrecept = resp(10).Trim
                    Remitente = resp(14)
                    mjTexto = ""
                    ' Time starts at character 10, after the eight date characters and one
                    ' separator. "103015" is then formatted as "10:30:15".
                    Hora = Mid(resp(8), 10).Trim
                    Hora = Left(Hora, 2) & ":" & Mid(Hora, 3, 2) & ":" & Mid(Hora, 5, 2)
                ElseIf nsubfuncion = 3 Then
                    ' From "Fecha: DD/MM/YYYY ..." the label is removed and the first ten
                    ' characters are kept. The result is not reordered, so it stays
                    ' day/month/year.
                    Fecha = Left(resp(7).Replace("Fecha: ", ""), 10) '
                    Hora = My.Forms.Main.lblhora.Text
                    Referencia = resp(9).Trim.Replace("Referencia:", "")
                    Cedrecept = resp(13).Trim.Replace("Banco Destino:", "")
                    Remitente = resp(10).Replace("Tipo Trans: ", "").ToUpper
                    mjTexto = ""

                ElseIf nsubfuncion = 4 Then
                    Fecha = Left(resp(7).Replace("Fecha: ", ""), 10) '
                    ' Assuming field 7 reads "Fecha: DD/MM/YYYY Hora: HH:MM:SS VET": removing
                    ' "Hora: " and "VET" leaves the time at character 19, after 7 label
                    ' characters, 10 date characters and one space. Trim runs before "VET" is
                    ' removed, so a trailing space remains.
                    Hora = Mid(resp(7).Replace("Hora: ", "").Trim.Replace("VET", ""), 19)
                    Referencia = resp(9).Trim.Replace("Referencia:", "")
                    Cedrecept = resp(13).Trim.Replace("Banco Destino:", "")
                    Remitente = resp(10).Replace("Tipo Trans: ", "").ToUpper
                    mjTexto = ""
                ElseIf nsubfuncion = 5 Then
                    Fecha = Left(resp(7).Replace("Fecha: ", ""), 10) '
                    Hora = Mid(resp(7).Replace("Hora: ", "").Trim.Replace("VET", ""), 19)
                    Referencia = resp(9).Trim.Replace("Referencia:", "")
                    Cedrecept = resp(13).Trim.Replace("Banco Destino:", "")
                    Remitente = resp(10).Replace("Tipo Trans: ", "").ToUpper

                    mjTexto = ""
                ElseIf nsubfuncion = 6 Then
                    Fecha = Left(resp(7).Replace("Fecha: ", ""), 10) '
                    Hora = Mid(resp(7).Replace("Hora: ", "").Trim.Replace("VET", ""), 19)
                    Referencia = resp(9).Trim.Replace("Referencia:", "")
                    Cedrecept = resp(13).Trim.Replace("Banco Destino:", "")
                    Remitente = resp(10).Replace("Tipo Trans: ", "").ToUpper

                    mjTexto = ""
                Else
                    ' Default layout for other subfunctions of code 5. Date and time come from
                    ' field 10, the sender from field 7 without "VENTA ", and the reference from
                    ' field 12.
                    Fecha = Left(resp(10).Replace("Fecha: ", ""), 10) '
                    ' Mid from character 9 drops the first eight characters of the trimmed field
                    ' 12 and keeps the rest as the reference.
                    Referencia = Mid(resp(12).Trim, 9)
                    Cedrecept = resp(13).Trim.Replace("Banco Destino:", "")
                    Remitente = resp(7).Replace("VENTA ", "")
                    mjTexto = ""
                    Hora = Mid(resp(10).Replace("Hora: ", "").Trim, 19)
                End If
                If ImprimirSioNO = True Then
                    Select Case resp(1)
                        Case ""
                        Case Else
                            ReciboAllPos("****" & resp(1) & "|")
                    End Select
                End If
            End If
        ElseIf lxprot = 6 Then '<------Version desactivada 1.4.0
            Dim cnx As New Merchant_TheFactoryHka
            Dim resp = Split(nanswerGet, "|")
            If resp(0) = "201" Then
                Status = 1
                ' This layout's amount is taken as is from field 15, with no separator handling,
                ' so its Double conversion depends fully on the current culture.
                Dim montov = resp(15)
                Montoret = montov
                Fecha = resp(14) '
                Referencia = resp(10)
                Cedrecept = "0"
                Remitente = resp(19) & " " & resp(20)
                mjTexto = ""
                Hora = resp(13)
                If ImprimirSioNO = True Then
                End If
            End If
        ElseIf lxprot = 7 Then '<------Version desactivada 1.4.0
            Dim ra As New Merchan_LatinPagos
            Dim resp = Split(nanswerGet, "|")
            If resp(0) = "201" Then
                Status = 1
                If nsubfuncion = 1 Or nsubfuncion = 2 Then
                    Dim fchs = Split(resp(14) & Space(2), " ")
                    Dim fchs2 = Split(fchs(0), "/")
                    ' Unlike code 1, this layout's field 15 is used without removing separators;
                    ' the comma is simply placed before its last two characters, so "123456"
                    ' becomes "1234,56".
                    Dim montov = Left(resp(15), resp(15).Length - 2) & "," & Right(resp(15), 2)
                    Montoret = montov
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(0)), "00") & "/" & Format(Val(fchs2(1)), "00") '
                    Referencia = resp(10)
                    Cedrecept = "0"
                    Remitente = resp(27) & " " & resp(26)
                    mjTexto = ""
                    Hora = fchs(1) & fchs(2)
                ElseIf nsubfuncion = 3 Or nsubfuncion = 4 Then
                    Dim fchs2 = Split(resp(13), "/")
                    ' In this layout the amount already has a dot as decimal separator, which is
                    ' just swapped for a comma.
                    Dim montov = resp(12).Replace(".", ",")
                    Montoret = montov
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(1)), "00") & "/" & Format(Val(fchs2(0)), "00") '
                    Referencia = resp(8)
                    Cedrecept = 0
                    Remitente = resp(2) & " " & resp(10)
                    mjTexto = resp(11)
                    Hora = My.Forms.Main.lblhora.Text
                ElseIf nsubfuncion = 7 Then
                    Dim fchs2 = Split(resp(13), "/")
                    Dim montov = resp(12).Replace(".", ",")
                    Montoret = montov
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(1)), "00") & "/" & Format(Val(fchs2(0)), "00") '
                    Referencia = resp(8)
                    Cedrecept = "0"
                    Remitente = resp(14) & " " & resp(2)
                    mjTexto = ""
                    Hora = My.Forms.Main.lblhora.Text
                ElseIf nsubfuncion = 9 Or nsubfuncion = 10 Then

                    ImprimirSioNO = False
                    Dim montov = Left(resp(15), resp(15).Length - 2) & "," & Right(resp(15), 2)
                    Montoret = montov
                    Dim fchs = Split(resp(14), " ")
                    Fecha = Left(fchs(0), 10) '
                    Referencia = resp(10)
                    Cedrecept = "0"
                    Remitente = resp(3) & " " & resp(26)
                    mjTexto = ""
                    Hora = fchs(1)
                Else
                    Dim fchs = Split(resp(14) & Space(2), " ")
                    Dim fchs2 = Split(fchs(0), "/")
                    Dim montov = Left(resp(15), resp(15).Length - 2) & "," & Right(resp(15), 2)
                    Montoret = montov
                    Fecha = fchs2(2) & "/" & Format(Val(fchs2(0)), "00") & "/" & Format(Val(fchs2(1)), "00") '
                    Referencia = resp(10)
                    Cedrecept = "0"
                    Remitente = resp(27) & " " & resp(26)
                    mjTexto = ""
                    Hora = fchs(1) & fchs(2)
                End If

                If ImprimirSioNO = True Then
                    Select Case resp(1) 'Texto adicional al mensaje
                        Case ""
                        Case Else
                            ReciboAllPos("****" & resp(1) & "|")
                    End Select
                End If
            End If
        End If
        ' Any Fecha that does not parse as a date, including the empty default, is replaced by the
        ' text of the Main form's LblFecaja label. The date field is therefore never empty in the
        ' result.
        If IsDate(Fecha) = False Then Fecha = My.Forms.Main.LblFecaja.Text
        ' Eight fields in fixed order. A failed answer gives "0|0|<till date>||0|||"; a successful
        ' code 1 card answer gives something like "1|1234,56|YYYY/MM/DD|ref|0|name||time".
        ' Montoret is turned into text with the current culture.
        Respuestas = Status & "|" & Montoret & "|" & Fecha & "|" & Referencia & "|" & Cedrecept & "|" & Remitente & "|" & mjTexto & "|" & Hora
        Dim FHlog As Boolean = True
        ' FHlog is set True just above, so every call appends to "Merchan_Log" plus the date in
        ' dd-MM-yyyy plus ".txt" under RutaMain, EmpFolder and the "Errores" folder. Each entry
        ' holds lxprot, the subfunction, the raw answer and, on a new line, the parsed result.
        ' Failed answers are logged too.
        If FHlog Then GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Errores\" & "Merchan_Log" & Date.Today.Date.ToString("dd-MM-yyyy") & ".txt", lxprot & " - " & nsubfuncion & " - " & nanswerGet & " - " & vbNewLine & Respuestas)
        Return Respuestas
    End Function

End Class
