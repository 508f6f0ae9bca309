Imports MySql.Data.MySqlClient

Partial Module ModMain

    ' The payment and customer catalogues live in Prod_listados; these give the forms that call
    ' them without an instance the same lists.
    Private ReadOnly Listados As New Prod_listados

    Friend Function DevMedioPagoSTR(ByVal ncode As Integer) As String
        Return Listados.DevMedioPagoSTR(ncode)
    End Function

    Friend Function DevMedioPagoINT(ByVal nname As String) As Integer
        Return Listados.DevMedioPagoINT(nname)
    End Function

    Friend Function DevCategoriaMedioPagoSTR(ByVal ncode As Integer) As String
        Return Listados.DevCategoriaMedioPagoSTR(ncode)
    End Function

    Friend Function DevCategoriaMedioPagoBYTE(ByVal nname As String) As Byte
        Return Listados.DevCategoriaMedioPagoBYTE(nname)
    End Function

    Friend Function DevIdentificaSTR(ByVal ncode As Integer) As String
        Return Listados.DevIdentificaSTR(ncode)
    End Function

    Friend Function DevJuridicoSTR(ByVal ncode As Integer) As String
        Return Listados.DevJuridicoSTR(ncode)
    End Function

    Friend Function DevContribuyeSTR(ByVal ncode As Integer) As String
        Return Listados.DevContribuyeSTR(ncode)
    End Function

    Private ReadOnly DocsCompraGastos() As String = {"Factura", "Nota de Crédito", "Otros", "Recibo", "Nota de Débito", "Nota de Entrega"}

    ''' <summary>
    ''' Document types of purchases and expenses: 0 invoice, 1 credit note and 4 debit note go to
    ''' the purchase book; 2 other and 3 receipt carry no tax; 5 delivery note.
    ''' </summary>
    Friend Function TipoDocCompraGastosSTR(ByVal ntipo As Integer) As String
        If ntipo >= 0 And ntipo <= UBound(DocsCompraGastos) Then Return DocsCompraGastos(ntipo)
        Return ""
    End Function

    ''' <summary>
    ''' An unknown type name gives 3, a receipt.
    ''' </summary>
    Friend Function TipoDocCompraGastosINT(ByVal nname As String) As Integer
        Dim i As Integer = Array.IndexOf(DocsCompraGastos, nname)
        If i < 0 Then i = 3
        Return i
    End Function

    ' Sales document codes by their number in docventas (dv_freenow), deudacustomerlist and
    ' deudasupplierlist (ltipodoc): FCT 0, NCD 1 (the one that subtracts), NDB 2, NTE 3.
    Private ReadOnly DocsOficiales() As String = {"FCT", "NCD", "NDB", "NTE"}

    Friend Function DevTipoDocsOficialSTR(ByVal ntipo As Integer) As String
        If ntipo >= 0 And ntipo <= UBound(DocsOficiales) Then Return DocsOficiales(ntipo)
        Return ""
    End Function

    ''' <summary>
    ''' An unknown code, such as a withholding row's RET-IVA, gives 255: no official document, so
    ''' the callers reach their own branches for it.
    ''' </summary>
    Friend Function DevTipoDocsOficialByte(ByVal ncode As String) As Byte
        Dim i As Integer = Array.IndexOf(DocsOficiales, UCase(Trim(ncode)))
        If i < 0 Then i = 255
        Return CByte(i)
    End Function

    ''' <summary>
    ''' The document number the payments of a document are kept under (ispagos): the sales
    ''' documents as above, then COB 4 for collections and ADP 5 for supplier payments.
    ''' </summary>
    Friend Function DevTipoDocumentoSoloPagosByte(ByVal ncode As String) As Byte
        Select Case UCase(Trim(ncode))
            Case "COB" : Return 4
            Case "ADP" : Return 5
            Case Else : Return DevTipoDocsOficialByte(ncode)
        End Select
    End Function

    ''' <summary>
    ''' The debt document number of a purchase or expense type: credit note 1, debit note 2,
    ''' delivery note 3, and 0 for the invoice and the rest.
    ''' </summary>
    Friend Function ConvertTipoDocForDeuda(ByVal ntipo As Integer) As Byte
        Select Case ntipo
            Case 1 : Return 1
            Case 4 : Return 2
            Case 5 : Return 3
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' A seller as the seller lists show it, "id-name"; "" when the id is not in vendedores or
    ''' the database cannot be reached.
    ''' </summary>
    Friend Function RellenarVendedorSTR(ByVal nid As Integer) As String
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""
        Try
            Dim Comando As New MySqlCommand("select vidvende, vnombre from vendedores where vidvende=@id", CoN)
            Comando.Parameters.AddWithValue("@id", nid)
            Dim vendedor As String = ""
            Using lector As MySqlDataReader = Comando.ExecuteReader()
                If lector.Read() Then vendedor = lector("vidvende").ToString & "-" & lector("vnombre").ToString
            End Using
            CN_Close(CoN)
            Return vendedor
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Stock locations: 0 is the local stock, 1 to 10 the deposits, as the transfer and
    ''' adjustment lists name them.
    ''' </summary>
    Friend Function DevGlobalUbicationSTR(ByVal nubica As Integer) As String
        If nubica >= 1 And nubica <= 10 Then Return "Deposito " & nubica
        Return "Existencia Local"
    End Function

    ''' <summary>
    ''' An unknown name gives 0, the local stock.
    ''' </summary>
    Friend Function DevGlobalUbicationINT(ByVal nname As String) As Integer
        For nubica As Integer = 1 To 10
            If String.Compare(DevGlobalUbicationSTR(nubica), Trim(nname), True) = 0 Then Return nubica
        Next
        Return 0
    End Function

    ''' <summary>
    ''' A customer's tax id as the fiscal printers take it: capitals, without dashes, dots or
    ''' spaces. "j-12.345.678-9" gives "J123456789".
    ''' </summary>
    Friend Function ToFixRiCustomer(ByVal cii As String) As String
        Return UCase(cii).Replace("-", "").Replace(".", "").Replace(" ", "")
    End Function
End Module
