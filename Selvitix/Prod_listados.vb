''' <summary>
''' The program's fixed catalogues: payment methods and their categories, merchant gateways,
''' withholding bases, identification, contributor and legal types, countries and their data,
''' document models, banks and SMS providers. Each STR function gives the name of a code and
''' its INT/BYTE partner gives the code back from the name, so a combo box filled with the names
''' can be stored as codes.
''' </summary>
Public Class Prod_listados

    ' Payment methods of the payment screens (Pagos, PagoCtrl, Egresosmultip): 0 credit terms,
    ' 10 several methods at once, 20 nothing paid yet.
    Private Shared ReadOnly MediosPago As New Dictionary(Of Integer, String) From {
        {0, "Crédito"}, {1, "Efectivo"}, {2, "Tarjeta de Débito"}, {3, "Tarjeta de Crédito"},
        {4, "Otros"}, {5, "Divisas"}, {6, "Cheque"}, {7, "Saldo a Favor"}, {8, "Retención"},
        {9, "Pago Móvil"}, {10, "Mixto"}, {12, "Pagos Internacionales"}, {20, "Sin Pago"}}

    ' Categories of the configured payment methods (ConfMediosPagos, MediosPagosAdd): 10 foreign
    ' currency, 11 several methods, 20 the placeholder of an undefined category.
    Private Shared ReadOnly CategoriasPago As New Dictionary(Of Integer, String) From {
        {0, "Crédito"}, {1, "Efectivo"}, {2, "Tarjeta de Débito"}, {3, "Tarjeta de Crédito"},
        {4, "Transferencias y Depósitos"}, {5, "Saldo a Favor"}, {6, "Criptomonedas"},
        {7, "Documentos"}, {8, "Aplicación de Crédito"}, {9, "Pasarela Integrada"},
        {10, "Divisas"}, {11, "Mixto"}, {12, "Caja Chica"}, {20, "No definido"}}

    ' Merchant gateways, numbered as MchSePotocols dispatches them (lxprot).
    Private Shared ReadOnly Pasarelas() As String = {"Ninguna", "Instapago", "Megasoft", "Novared", "GTS Api", "Sitef", "The Factory HKA", "LatinPagos"}

    ' What a document withholding is worked out on (MediosPagosAdd.PreparaCalculosDocs).
    Private Shared ReadOnly TiposReten() As String = {"No definido", "Sobre Impuestos", "Sobre Base Imponible", "Monto Libre"}

    Private Shared ReadOnly BancosVzla() As String = {"0102 Banco de Venezuela", "0104 Venezolano de Crédito", "0105 Mercantil", "0108 Provincial", "0114 Bancaribe", "0115 Exterior", "0128 Caroní", "0134 Banesco", "0137 Sofitasa", "0138 Plaza", "0151 BFC Fondo Común", "0156 100% Banco", "0157 Del Sur", "0163 Tesoro", "0166 Agrícola de Venezuela", "0168 Bancrecer", "0169 Mi Banco", "0171 Activo", "0172 Bancamiga", "0174 Banplus", "0175 Bicentenario", "0177 Banfanb", "0191 Nacional de Crédito"}
    Private Shared ReadOnly BancosAmerica() As String = {"0001 Bank of America", "0002 Chase", "0003 Wells Fargo", "0004 Citibank"}

    Private Shared ReadOnly ProveedoresSMS() As String = {"No Determinado", "Mensajería HTTP"}

    ' Invoice models printed by Facturacion without a fiscal printer.
    Private Shared ReadOnly FormasLibres() As String = {"Forma Libre Ticket A", "Forma Libre Ticket B", "Ticket Extendido SF 40 Car", "Ticket Extendido SF 30 Car", "Ticket Doble SF 40 Car", "Ticket Doble SF 30 Car", "Forma Libre Carta", "Forma Libre Reducida", "Forma Libre Reducida Vertical Doble", "Forma Libre Horizontal Doble", "Forma Libre Sencilla", "Forma Libre Sencilla 1", "Forma Libre Sencilla 2", "Forma Libre Sencilla 3", "Forma Libre Sencilla 4", "Forma Libre Sencilla 5", "Forma Libre Estilo 1", "Forma Libre Estilo 2", "Forma Libre Custom"}
    ' The fiscal printers Fiscales drives (Venezuela only).
    Private Shared ReadOnly ImpresorasFiscales() As String = {"Impresora Fiscal BIXOLON SRP-280", "Impresora Fiscal BIXOLON SRP-350", "Impresora Fiscal BIXOLON SRP-812", "Impresora Fiscal ACLAS PP9", "Impresora Fiscal ACLAS PP9 PLUS", "Impresora Fiscal OKI", "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1140", "Impresora Fiscal Dascom Tally 1125_OLD", "Impresora Fiscal Dascom DT230", "Impresora Fiscal Custom Kube", "Impresora Fiscal HKA 112", "Impresora Fiscal HKA 80", "Impresora Fiscal HKA 20", "Impresora Fiscal Pantum 3100DL", "Impresora Fiscal STAR HSP7000", "Impresora Fiscal PNP PFII 220", "Impresora Fiscal pnpd DT01", "Impresora Fiscal PNP PFII 300", "Impresora Fiscal Rigazsa", "Impresora Fiscal Bematech MP-2100", "Impresora Fiscal Bematech MP-4000", "Impresora Fiscal Solux SX-MP-4200", "Impresora Fiscal Vmax 280", "Impresora Fiscal Vmax 580", "Impresora Fiscal Vmax ISC-880", "Impresora Fiscal Vmax Toshiba 6145", "Impresora Fiscal Vmax 801", "Impresora Fiscal Vmax 300", "Impresora Fiscal Vmax 223/224", "Impresora Fiscal Vmax 223/224 OLD", "Impresora Fiscal Sewoo SLK-TS400FP", "Impresora Fiscal Sewoo SLK-T212FP", "Impresora Fiscal Devtech DTP-80I", "Impresora Fiscal AEG R1"}
    ' Delivery-order and dispatch-guide models (Facturacion.NTEMake, GuiaDespachos).
    Private Shared ReadOnly FormasOrden() As String = {"Ticket", "Ticket Mini", "Ticket SF 40", "Ticket SF 30"}
    ' Digital invoice services by country, as FctDigital names them after "Factura Digital ".
    Private Shared ReadOnly DigitalesVzla() As String = {"Novus", "TheFHKA_VE", "Smart", "Unidigital", "CG", "Serdimpre"}
    Private Shared ReadOnly DigitalesCol() As String = {"E-mision"}

    ' Countries: numeric code, name, customer word, tax, short and long currency symbol, tax id,
    ' three- and two-letter code, invoice title, taxable base word, date format, the amount text
    ' the regional setting must give, and whether decimals take a point.
    Private Shared ReadOnly Paises()() As String = {
        New String() {"862", "Venezuela", "Cliente", "IVA", "Bs", "Bolívares", "RIF", "VEN", "VE", "Factura", "Base Imponible", "dd/MM/yyyy", "1500,15", "0"},
        New String() {"170", "Colombia", "Cliente", "IVA", "COP", "Pesos", "NIT", "COL", "CO", "Factura de Venta", "Base Gravable", "dd/MM/yyyy", "1500,15", "0"},
        New String() {"32", "Argentina", "Cliente", "IVA", "ARS", "Pesos", "CUIT", "ARG", "AR", "Factura", "Neto Gravado", "dd/MM/yyyy", "1500,15", "0"},
        New String() {"218", "Ecuador", "Cliente", "IVA", "USD", "Dólares", "RUC", "ECU", "EC", "Factura", "Base Imponible", "dd/MM/yyyy", "1500.15", "1"},
        New String() {"214", "República Dominicana", "Cliente", "ITBIS", "RD$", "Pesos", "RNC", "DOM", "DO", "Factura", "Base Imponible", "dd/MM/yyyy", "1500.15", "1"}}

    Friend Function DevMedioPagoSTR(ByVal ncode As Integer) As String
        If MediosPago.ContainsKey(ncode) Then Return MediosPago(ncode)
        Return ""
    End Function

    ''' <summary>
    ''' Unknown text gives 20, the code of nothing paid.
    ''' </summary>
    Friend Function DevMedioPagoINT(ByVal nname As String) As Integer
        For Each par In MediosPago
            If par.Value = nname Then Return par.Key
        Next
        Return 20
    End Function

    Friend Function DevCategoriaMedioPagoSTR(ByVal ncode As Integer) As String
        If CategoriasPago.ContainsKey(ncode) Then Return CategoriasPago(ncode)
        Return ""
    End Function

    ''' <summary>
    ''' Unknown text gives 20, the undefined category.
    ''' </summary>
    Friend Function DevCategoriaMedioPagoBYTE(ByVal nname As String) As Byte
        For Each par In CategoriasPago
            If par.Value = nname Then Return CByte(par.Key)
        Next
        Return 20
    End Function

    Friend Function DevMerchanProvidersSTR(ByVal ncode As Integer) As String
        If ncode >= 0 And ncode <= UBound(Pasarelas) Then Return Pasarelas(ncode)
        Return ""
    End Function

    Friend Function DevMerchanProvidersINT(ByVal nname As String) As Byte
        Dim i As Integer = Array.IndexOf(Pasarelas, nname)
        If i < 0 Then i = 0
        Return CByte(i)
    End Function

    ''' <summary>
    ''' Adds the gateways after whatever the combo holds (ConfMediosPagos puts an empty item first).
    ''' </summary>
    Friend Sub MerchantServ_list_integred(ByVal oblo As Object)
        For i As Integer = 1 To UBound(Pasarelas)
            oblo.Items.Add(Pasarelas(i))
        Next
    End Sub

    Friend Sub MerchantServ_list_BanksVzla(ByVal oblo As Object)
        LlenarLista(oblo, BancosVzla)
    End Sub

    Friend Sub MerchantServ_list_BanksAmerica(ByVal oblo As Object)
        LlenarLista(oblo, BancosAmerica)
    End Sub

    ''' <summary>
    ''' The name of the bank whose four-digit code is ncode, as printed on a card ticket.
    ''' </summary>
    Friend Function DevOperadorBanciorSTR(ByVal ncode As Integer) As String
        For Each banco As String In BancosVzla
            If Val(Strings.Left(banco, 4)) = ncode Then Return Mid(banco, 6)
        Next
        Return ""
    End Function

    Friend Function DevTiporetenSTR(ByVal ncode As Integer) As String
        If ncode >= 0 And ncode <= UBound(TiposReten) Then Return TiposReten(ncode)
        Return TiposReten(0)
    End Function

    Friend Function DevTiporetenByte(ByVal nname As String) As Byte
        Dim i As Integer = Array.IndexOf(TiposReten, nname)
        If i < 0 Then i = 0
        Return CByte(i)
    End Function

    Friend Sub SMS_list_integred(ByVal oblo As Object)
        LlenarLista(oblo, ProveedoresSMS)
    End Sub

    Friend Function DevSMSProvidersSTR(ByVal ncode As Integer) As String
        If ncode >= 0 And ncode <= UBound(ProveedoresSMS) Then Return ProveedoresSMS(ncode)
        Return ""
    End Function

    ' Identification, contributor and legal types: the lists the customer screen (Clientes)
    ' offers for the country in use; the stored code is the position in the list.
    Private Function ListaIdentifica() As String()
        If MyCodeCountry = 170 Or MyCodeCountry = 218 Then
            ' The same order as Datas_COL.Listar_Identificacion fills the customer's combo.
            Return New String() {"Registro Civil", "Tarjeta de Identidad", "Cédula de Ciudadanía", "Tarjeta de Extranjería", "Cédula de Extranjería", "NIT", "Pasaporte", "Documento de Identificación Extranjero", "NIT de otro país", "NUIP"}
        ElseIf MyCodeCountry = 32 Then
            Return New String() {IDpais.ToString}
        End If
        Return New String() {IDpais.ToString, "Cédula", "Pasaporte"}
    End Function

    Private Function ListaContribuye() As String()
        If MyCodeCountry = 170 Or MyCodeCountry = 218 Then
            Return New String() {"Simplificado", "Común"}
        ElseIf MyCodeCountry = 32 Then
            Return New String() {"I = Responsable Inscripto", "N = No Responsable", "M = Monotributista", "E = Exento", "F = Consumidor Final", "T = Monotributista Social", "P = Monotributo Trabajador Independiente Promovido", "U = No Categorizado"}
        End If
        Return New String() {"No Aplica"}
    End Function

    Private Shared ReadOnly ListaJuridico() As String = {"Persona Natural", "Persona Jurídica"}

    ''' <summary>
    ''' A code outside the list gives its first entry, and unknown text gives 0.
    ''' </summary>
    Private Shared Function DevDeLista(ByVal lista() As String, ByVal ncode As Integer) As String
        If ncode >= 0 And ncode <= UBound(lista) Then Return lista(ncode)
        Return lista(0)
    End Function

    Private Shared Function DevPosicion(ByVal lista() As String, ByVal nname As String) As Integer
        Dim i As Integer = Array.IndexOf(lista, nname)
        If i < 0 Then i = 0
        Return i
    End Function

    Friend Function DevIdentificaSTR(ByVal ncode As Integer) As String
        Return DevDeLista(ListaIdentifica(), ncode)
    End Function

    Friend Function DevIdentificaINT(ByVal nname As String) As Integer
        Return DevPosicion(ListaIdentifica(), nname)
    End Function

    Friend Function DevContribuyeSTR(ByVal ncode As Integer) As String
        Return DevDeLista(ListaContribuye(), ncode)
    End Function

    Friend Function DevContribuyeINT(ByVal nname As String) As Integer
        Return DevPosicion(ListaContribuye(), nname)
    End Function

    Friend Function DevJuridicoSTR(ByVal ncode As Integer) As String
        Return DevDeLista(ListaJuridico, ncode)
    End Function

    Friend Function DevjuridicoINT(ByVal nname As String) As Integer
        Return DevPosicion(ListaJuridico, nname)
    End Function

    Friend Sub Country_list_integred(ByVal oblo As Object)
        oblo.Items.Clear()
        For Each pais In Paises
            oblo.Items.Add(pais(1))
        Next
    End Sub

    ''' <summary>
    ''' The numeric code of a country name. An unknown name gives 862, the program's default
    ''' country.
    ''' </summary>
    Friend Function Dev_Code_Countries_IntegratedINT(ByVal nname As String) As Integer
        For Each pais In Paises
            If String.Compare(pais(1), Trim(nname), True) = 0 Then Return CInt(pais(0))
        Next
        Return 862
    End Function

    ''' <summary>
    ''' The data of a country by its numeric code; an unknown code gives Venezuela's.
    ''' </summary>
    Friend Function Dev_Data_Integrated_Countries(ByVal ncode As Integer) As DataCountryIntegred
        Dim p() As String = Paises(0)
        For Each pais In Paises
            If CInt(pais(0)) = ncode Then p = pais
        Next
        Return New DataCountryIntegred(p(0), p(1), p(2), p(3), p(4), p(5), p(6), p(7), p(8), p(9), p(10), p(11), p(12), p(13) = "1")
    End Function

    ''' <summary>
    ''' Looks a country up by one of its fields and gives another: field 0 is the two-letter
    ''' code, 1 the name and 2 the numeric code. "" when nothing matches.
    ''' </summary>
    Friend Function DevDatosEspCountry(ByVal nvalor As String, ByVal ncampoBusca As Integer, ByVal ncampoDevuelve As Integer) As String
        Dim campos() As Integer = {8, 1, 0}
        For Each pais In Paises
            If pais(campos(ncampoBusca)) = nvalor Then Return pais(campos(ncampoDevuelve))
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Invoice models for a country: the free forms, then Venezuela's fiscal printers, then the
    ''' country's digital invoice services.
    ''' </summary>
    Friend Sub Dev_printerInvoice_integred(ByVal oblo As Object, ByVal ncountry As Integer)
        LlenarLista(oblo, FormasLibres)
        If ncountry = 862 Then
            For Each modelo As String In ImpresorasFiscales
                oblo.Items.Add(modelo)
            Next
        End If
        AgregarDigitales(oblo, ncountry)
    End Sub

    Friend Sub Dev_OrdenEntrega_integred(ByVal oblo As Object, ByVal ncountry As Integer)
        LlenarLista(oblo, FormasOrden)
        AgregarDigitales(oblo, ncountry)
    End Sub

    Friend Sub Dev_GuiaDespacho_integred(ByVal oblo As Object, ByVal ncountry As Integer)
        Dev_OrdenEntrega_integred(oblo, ncountry)
    End Sub

    ''' <summary>
    ''' Models of the remote invoice copy: the free forms only.
    ''' </summary>
    Friend Sub Dev_CopiaRetomaInvoice(ByVal oblo As Object)
        LlenarLista(oblo, FormasLibres)
    End Sub

    Friend Sub Dev_HuellaDigitalIntegreted(ByVal oblo As Object)
        LlenarLista(oblo, New String() {"No Definido", "Digital Persona"})
    End Sub

    Private Shared Sub AgregarDigitales(ByVal oblo As Object, ByVal ncountry As Integer)
        Dim lista() As String = New String() {}
        If ncountry = 862 Then lista = DigitalesVzla
        If ncountry = 170 Then lista = DigitalesCol
        For Each servicio As String In lista
            oblo.Items.Add("Factura Digital " & servicio)
        Next
    End Sub

    Private Shared Sub LlenarLista(ByVal oblo As Object, ByVal lista() As String)
        oblo.Items.Clear()
        For Each item As String In lista
            oblo.Items.Add(item)
        Next
    End Sub
End Class
