' Drives a fiscal printer through the two entry points of AEG_COM_FISCAL.dll by building small
' JSON texts, each with a "cmd" name and a "data" payload. Every text is passed to
' bEnviar_Mensaje, and the printer's answer is read back with bLeer_Respuesta and judged by
' AdministraResultAEG. Apart from Fis_MediosdePagos, each method makes one such send-then-read
' exchange, returns False at once if the send fails, and turns any exception into False. Invoice
' commands have credit-note counterparts whose names carry NC, and the affected-document helpers
' switch to ND names when ndonde is 2. Money and quantities go out as implied-decimal integers,
' made by removing the dot and comma from My_Formati's text.
Imports System.Text
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class FiscalPrinters_Aeg

    '    #############################  Comunication Printer Dll Functions   ##################################   

    Public Declare Function bLeer_Respuesta Lib "AEG_COM_FISCAL.dll" (ByVal pstrRtaComando As StringBuilder, ByVal strSize As Integer) As Boolean
    ''' <summary>
    ''' Sends one command text to the printer and returns False when the DLL could not deliver it.
    ''' Every Fis_ method checks this result before reading any reply.
    ''' </summary>
    Public Declare Function bEnviar_Mensaje Lib "AEG_COM_FISCAL.dll" (ByVal strComandos As String) As Boolean

    '    #############################  Misselanious functions to assist comand function   ##################################   

    Private Function Fis_MediosdePagos(ByVal ndonde As Byte, ByVal condicionPago As Boolean, ByVal TotalDoc As Double, ByVal MontosPagados() As Double, ByVal ElIGTF As Double) As Boolean 'imprime los metodos de pago
        Dim resulsOfPayw As Object = False
        ' When condicionPago is True, the individual amounts are ignored and the whole TotalDoc is
        ' sent once under method code 9.
        If condicionPago = True Then
            Dim vuelto As Byte = 9
            If Fis_PayWyAll(ndonde, vuelto, TotalDoc) = True Then
                resulsOfPayw = True
            End If
        Else
            ' TotalPayw sums every amount whose Fis_PayWyAll call returned False. At the end, that
            ' sum decides whether the closing call is made.
            Dim TotalPayw, nuevoMont As Double
            TotalPayw = 0
            ' The IGTF amount is reported first, under code 11, before any payment slot.
            If ElIGTF > 0.0 Then
                Dim eltot As Byte = 11
                If Fis_PayWyAll(ndonde, eltot, ElIGTF) = False Then
                    TotalPayw += ElIGTF
                End If
            End If
            ' Slots 0 to 3 map directly to codes 1 to 4; slots 5, 7 and 8 map to codes 6, 7 and 8.
            If MontosPagados(0) > 0.0 Then ' Efectivo BS
                Dim nmet As Byte = 1
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(0)) = False Then
                    TotalPayw += MontosPagados(0)
                End If
            End If
            If MontosPagados(1) > 0.0 Then
                Dim nmet As Byte = 2
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(1)) = False Then
                    TotalPayw += MontosPagados(1)
                End If
            End If
            If MontosPagados(2) > 0.0 Then
                Dim nmet As Byte = 3
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(2)) = False Then
                    TotalPayw += MontosPagados(2)
                End If
            End If
            If MontosPagados(3) > 0.0 Then
                Dim nmet As Byte = 4
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(3)) = False Then
                    TotalPayw += MontosPagados(3)
                End If
            End If
            ' Slot 4 has the IGTF taken out before it is sent. For example, 50.00 paid with an
            ' IGTF of 1.50 is sent as 48.50 under code 5. If the IGTF is equal to or larger than
            ' the slot, nuevoMont is not positive and nothing is sent for it.
            If MontosPagados(4) > 0.0 Then
                nuevoMont = MontosPagados(4)
                If ElIGTF > 0.0 Then
                    nuevoMont = My_Formati(MontosPagados(4) - ElIGTF, DecTot, 0)
                End If
                If nuevoMont > 0.0 Then
                    Dim nmet As Byte = 5
                    If Fis_PayWyAll(ndonde, nmet, nuevoMont) = False Then
                        TotalPayw += nuevoMont
                    End If
                End If
            End If
            If MontosPagados(5) > 0.0 Then
                Dim nmet As Byte = 6
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(5)) = False Then
                    TotalPayw += MontosPagados(5)
                End If
            End If
            ' Slot 6 shares code 5 with slots 4 and 10, so the printer receives up to three
            ' separate code-5 payments.
            If MontosPagados(6) > 0.0 Then
                Dim nmet As Byte = 5
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(6)) = False Then
                    TotalPayw += MontosPagados(6)
                End If
            End If
            If MontosPagados(7) > 0.0 Then
                Dim nmet As Byte = 7
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(7)) = False Then
                    TotalPayw += MontosPagados(7)
                End If
            End If
            If MontosPagados(8) > 0.0 Then
                Dim nmet As Byte = 8
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(8)) = False Then
                    TotalPayw += MontosPagados(8)
                End If
            End If

            ' Slot 9 shares code 8 with slot 8.
            If MontosPagados(9) > 0.0 Then ' Baticash USD
                Dim nmet As Byte = 8
                If Fis_PayWyAll(ndonde, nmet, MontosPagados(9)) = False Then
                    TotalPayw += MontosPagados(9)
                End If
            End If
            ' Same IGTF subtraction as slot 4, of the part that slot 4 did not take, also sent as
            ' method code 5.
            If MontosPagados(10) > 0.0 Then ' Tarjeta USD
                nuevoMont = MontosPagados(10)
                ' The leftover IGTF is only subtracted here when slot 4 did not fully absorb it.
                ' For example, slot 4 = 1.00, IGTF = 1.50 and slot 10 = 40.00 send 39.50. With
                ' slot 4 at 0, slot 10 loses the whole IGTF, and with slot 4 above the IGTF, slot
                ' 10 is sent unchanged.
                If ElIGTF > 0.0 AndAlso Not (MontosPagados(4) > ElIGTF) Then
                    nuevoMont = My_Formati(MontosPagados(10) - (ElIGTF - MontosPagados(4)), DecTot, 0)
                End If
                If nuevoMont > 0.0 Then
                    Dim nmet As Byte = 5
                    If Fis_PayWyAll(ndonde, nmet, nuevoMont) = False Then
                        TotalPayw += nuevoMont
                    End If
                End If

            End If
            ' With nothing accumulated, the method reports success without a further printer call.
            ' Otherwise the result depends only on the closing call below.
            If TotalPayw > 0.0 Then
                ' The accumulated sum is sent negated under code 1. For example, amounts of 10.00
                ' and 5.00 whose calls both returned False produce one call with -15.00.
                If Fis_PayWyAll(ndonde, 1, -TotalPayw) = True Then ' para auto cerrar el documento
                    resulsOfPayw = True
                End If
            Else
                resulsOfPayw = True
            End If
        End If

        Return resulsOfPayw
    End Function
    ''' <summary>
    ''' Sends the number of the document being affected by a credit (NC) or debit (ND) note.
    ''' </summary>
    Private Function Fis_DocAfected(ByVal ndonde As Byte, ByVal Parametrofected As String) As Boolean 'Caso NC
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            Dim vcreacion As String = "nroFacNC"
            ' ndonde = 2 selects the debit-note command. Any other value keeps the credit-note
            ' one.
            If ndonde = 2 Then
                vcreacion = "nroFacND"
            End If
            ' Unlike the date, serial and RIF helpers, the value goes in without quotes, so
            ' Parametrofected must already be a valid JSON literal such as a plain number.
            Dim ndFisico As String = "{""cmd"":""" & vcreacion & """,""data"":" & Parametrofected & "}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            ' The answer buffer starts with room for 256 characters, and that capacity is the size
            ' the DLL is told it may fill.
            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                ' When the read fails, result stays False, so a delivered command with no readable
                ' answer still counts as a failure.
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the date of the affected document, quoted as a JSON string. The text is passed through
    ''' without reformatting, so the caller supplies whatever format the printer expects.
    ''' </summary>
    Private Function Fis_DateDocAfected(ByVal ndonde As Byte, ByVal Parametrofected As String) As Boolean 'Caso NC
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            Dim vcreacion As String = "fechFacNC"
            If ndonde = 2 Then
                vcreacion = "fechFacND"
            End If
            Dim ndFisico As String = "{""cmd"":""" & vcreacion & """,""data"":""" & Parametrofected & """}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the serial of the printer that issued the affected document, as a quoted string, using
    ''' the same NC/ND switch as the other affected-document helpers.
    ''' </summary>
    Private Function Fis_DocSerialPrinterAfected(ByVal ndonde As Byte, ByVal Parametrofected As String) As Boolean 'Caso NC
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            Dim vcreacion As String = "conSerNC"
            If ndonde = 2 Then
                vcreacion = "conSerND"
            End If
            Dim ndFisico As String = "{""cmd"":""" & vcreacion & """,""data"":""" & Parametrofected & """}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the customer RIF/CI of the affected document.
    ''' </summary>
    Private Function Fis_RifDocAfected(ByVal ndonde As Byte, ByVal Parametrofected As String) As Boolean 'Caso NC
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            Dim vcreacion As String = "rifCiNC"
            If ndonde = 2 Then
                vcreacion = "rifCiND"
            End If
            ' Hyphens are removed before quoting, so "J-1234-5" goes out as "J12345".
            Dim ndFisico As String = "{""cmd"":""" & vcreacion & """,""data"":""" & Parametrofected.Replace("-", "") & """}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the customer name and the additional lines for a credit or debit note. The lines are
    ''' built the same way as in Fis_Fct_OpenDoc, but without the payment-condition and boxes lines.
    ''' </summary>
    Private Function Fis_RazSocialDocAfected(ByVal ndonde As Byte, ByVal nombreCliente As String, ByVal dirCliente As String, ByVal tili As String, ByVal nVendedor As String, ByVal nOperador As String, ByVal npedido As String) As Boolean 'Caso NC
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            Dim MostrandoCliente, totCliente, totChoferLInea As Object
            MostrandoCliente = ""
            totCliente = ""
            Dim vcreacion As String = "razSocNC"
            If ndonde = 2 Then
                vcreacion = "razSocND"
            End If
            ' Names longer than 45 characters get a second razSoc element holding characters 46 to
            ' 93. The first element still carries the full name as given.
            If nombreCliente <> "" Then
                If nombreCliente.Length > 45 Then
                    MostrandoCliente = ",""" & Mid(ReemP(nombreCliente), 46, 48) & """" 'continuacion del nombre de cliente
                End If
            End If
            ' ReemP is applied before the length check, so the 38-character split is measured on
            ' the processed address.
            dirCliente = ReemP(dirCliente)
            If dirCliente <> "" Then
                If dirCliente.Length > 38 Then
                    ' The leading quote-comma-quote closes the first address element and opens a
                    ' new one. A 50-character address therefore yields "Direccion:" plus
                    ' characters 1-38, then a separate line with characters 39-50.
                    totCliente = """,""" & Mid(ReemP(dirCliente), 39, 48) 'continuacion de la direccion
                End If
            End If
            totChoferLInea = ""
            ' The seller line is added last and only when a seller name is given.
            If nVendedor <> "" Then
                totChoferLInea = ",""Vendedor: " & ReemP(nVendedor) & """"
            End If
            dirCliente = ReemP(dirCliente)
            ' LineAd order: address (one or two lines), telephone, npedido exactly as given,
            ' operator, then the optional seller.
            Dim ndFisico As String = "{""cmd"":""" & vcreacion & """,""data"": {""razSoc"":[""" & ReemP(nombreCliente) & """" & MostrandoCliente & _
                    "],""LineAd""" & ":[""" & "Direccion:" & Left(dirCliente, 38) & totCliente & """," & """" & "Telefono: " & ReemP(tili) & """,""" & npedido & """,""" & "Operador: " & ReemP(nOperador) & """" & totChoferLInea & "]}}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function

    '    #############################  fiscal functions  ##################################

    Private Function Fis_Fct_Header() As Boolean 'cabecera 1.- nombre, 2.-Rif, 3.- Direccion, 4.- Telefono, 5.- Mensaje auxiliar
        Try
            Dim result As Boolean = False
            ' Header fields, in order: company name, RIF, address, phone and the message shared by
            ' all fiscal documents. The RIF is the only one sent without ReemP.
            Dim encabezadoFct() As String = {NombreEmpresa.ToString, RifEmpresa.ToString, DirEmpresa.ToString, TelEmpresa.ToString, MensajeInAlldocsFiscales.ToString}
            Dim SendResultsCommand As Boolean

            ' The address alone also goes through nx.CleanStringForUTF8, after ReemP.
            Dim ndFisico As String = "{""cmd"": ""encF"",""data"": [" & """" & ReemP(encabezadoFct(0)) & """," & """" & encabezadoFct(1) & """," & """" & nx.CleanStringForUTF8(ReemP(encabezadoFct(2))) & """," & """" & ReemP(encabezadoFct(3)) & """," & """" & ReemP(encabezadoFct(4)) & """" & "]}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If
            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens an invoice by sending the customer block (cliF). It uses the same name and address
    ''' splitting as Fis_RazSocialDocAfected, plus optional payment-condition and boxes lines.
    ''' </summary>
    Private Function Fis_Fct_OpenDoc(ByVal rifCliente As String, ByVal nombreCliente As String, ByVal dirCliente As String, ByVal tili As String, ByVal nVendedor As String, ByVal nOperador As String, ByVal npedido As String, ByVal nmetodo As String, ByVal ncajasybultos As String) As Boolean 'Apertura de documento 
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            Dim MostrandoCliente, totCliente, totChoferLInea, totOperadorLinea As Object
            MostrandoCliente = ""
            totCliente = ""
            If nombreCliente <> "" Then
                If nombreCliente.Length > 45 Then
                    MostrandoCliente = ",""" & Mid(ReemP(nombreCliente), 46, 48) & """" 'continuacion del nombre de cliente
                End If
            End If
            dirCliente = ReemP(dirCliente)
            If dirCliente <> "" Then
                If dirCliente.Length > 38 Then
                    totCliente = """,""" & Mid(ReemP(dirCliente), 39, 48) 'continuacion de la direccion
                End If
            End If
            totChoferLInea = ""
            If nVendedor <> "" Then
                totChoferLInea = ",""Vendedor: " & ReemP(nVendedor) & """"
            End If
            totOperadorLinea = ""
            ' The boxes-and-packages line is appended after the seller line, so it is always the
            ' last LineAd entry when present.
            If ncajasybultos <> "" Then
                totOperadorLinea = ",""Cajas y Bultos: " & ReemP(ncajasybultos) & """"
            End If
            ' The RIF loses hyphens and tabs, and the name loses tabs, before ReemP. A stray tab
            ' inside these fields would otherwise reach the printer text.
            Dim ndFisico As String = "{""cmd"":""cliF"",""data"": {""rifCI"":""" & ReemP(rifCliente.Replace("-", "").Replace(vbTab, "")) & _
            """,""razSoc"":[""" & ReemP(nombreCliente.Replace(vbTab, "")) & """" & MostrandoCliente & _
                    "],""LineAd""" & ":[""" & "Direccion:" & Left(dirCliente, 38) & totCliente & """," & """" & "Telefono: " & ReemP(tili) & """,""" & npedido & """,""" & "Condicion: " & ReemP(nmetodo) & """,""" & "Operador: " & ReemP(nOperador) & """" & totChoferLInea & totOperadorLinea & "]}}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends one invoice line with tax code ntax, unit price, quantity and a description wrapped
    ''' over up to three fields.
    ''' </summary>
    Private Function Fis_Fct_SendItem(ByVal itemDescribe As String, ByVal ntax As Byte, ByVal nprecio As Double, ByVal ncant As Double) As Boolean
        Try
            Dim result As Boolean = False
            '*******************************CODE**********************************************************
            Dim SendResultsCommand As Boolean
            itemDescribe = ReemP(itemDescribe)
            '***********Price And Quantity Process***************************

            Dim cantS, precioS As String
            ' The price becomes an implied-decimal integer with DecTot decimals. For example, a
            ' formatted "12.50" is sent as 1250.
            precioS = My_Formati(nprecio, DecTot, 0)
            precioS = precioS.Replace(".", "").Replace(",", "")
            ' Below 1, the leading character of the digit string is dropped. A formatted "0.75"
            ' becomes "075", then 75.
            If nprecio < 1 Then
                precioS = precioS.Substring(1, precioS.Length - 1)
            End If
            ' Quantity always uses three implied decimals: "2.000" is sent as 2000, and "0.500"
            ' becomes 500 after the leading character is dropped.
            cantS = My_Formati(ncant, 3, 0)
            cantS = cantS.Replace(".", "").Replace(",", "")
            If ncant < 1 Then
                cantS = cantS.Substring(1, cantS.Length - 1)
            End If

            ' The first description field holds 39 characters, or 60 when the quantity is exactly
            ' 1.
            Dim Lggd As Byte = 39
            If ncant = 1 Then
                Lggd = 60
            End If

            '****************product Details Format*************************
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))

            Dim obs As String
            obs = ""
            ' Overflow moves into des02 (the next 60 characters) and, when Fis3 is True, into
            ' des03 (60 more). With quantity 2 and 130 characters, des01 holds 1-39, des02 40-99
            ' and des03 100-130. Text past Lggd + 120 is not sent.
            If itemDescribe.Length > Lggd Then
                obs = ",""des02"":""" & Mid(itemDescribe, Lggd + 1, 60) & """"
                Dim indS As Short = Lggd + 60
                If itemDescribe.Length > indS And Fis3 Then
                    obs = obs & ",""des03"":""" & Mid(itemDescribe, indS + 1, 60) & """"
                End If
            End If
            ' Price and quantity are written as bare JSON numbers; only the description fields are
            ' quoted.
            Dim ndFisico As String = "{""cmd"":""proF"",""data"":{""imp"":" & ntax & ",""pre"":" & precioS & ",""cant"":" & cantS & ",""des01"":""" & Left(itemDescribe, Lggd) & """" & obs & "}}"

            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result

            '*******************************End Code******************************************************
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies a discount or surcharge to the last invoice item. nTipeDesc = 1 selects the amount
    ''' form ("Mo"), any other value the percentage form ("Po"), and nRecargo switches from des to
    ''' Rec.
    ''' </summary>
    Private Function Fis_Fct_DescRecByItem(ByVal nTipeDesc As Byte, ByVal nRecargo As Boolean, ByVal nMOnto As Double) As Boolean
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            ' The value gets the same dot-and-comma removal as prices, but no leading-character
            ' trimming for values below 1.
            Dim DescVal As String = My_Formati(nMOnto, DecTot, 0)
            DescVal = DescVal.Replace(".", "")
            DescVal = DescVal.Replace(",", "")
            Dim TipoFunDesc As String = "desPoF"
            If nTipeDesc = 1 Then : TipoFunDesc = "desMoF"
            End If
            If nRecargo = True Then
                TipoFunDesc = "RecPoF"
                If nTipeDesc = 1 Then : TipoFunDesc = "RecMoF"
                End If
            End If
            Dim ndFisico As String = "{""cmd"":""" & TipoFunDesc & """,""data"":" & DescVal & "}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints one free comment line (comPoF) inside the invoice. The text goes through
    ''' CleanStringForUTF8 and then ReemP.
    ''' </summary>
    Private Function Fis_Fct_SendExtraItem(ByVal itemDescribe As String) As Boolean
        Try

            Dim result As Boolean = False
            '*******************************CODE**********************************************************
            Dim SendResultsCommand As Boolean
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))
            Dim ndFisico As String = "{""cmd"":""comPoF"",""data"":[""" & itemDescribe & """]}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result
            '*******************************End Code******************************************************
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the three footer lines together as one pieTiF array, each cleaned the same way as
    ''' comment lines.
    ''' </summary>
    Private Function Fis_Fct_SendFooterInvoice(ByVal itemDescribe3 As String, ByVal itemDescribe4 As String, ByVal itemDescribe5 As String) As Boolean
        Try
            '*******************************CODE**********************************************************
            Dim SendResultsCommand As Boolean
            Dim result As Boolean = False

            itemDescribe3 = ReemP(nx.CleanStringForUTF8(itemDescribe3))
            itemDescribe4 = ReemP(nx.CleanStringForUTF8(itemDescribe4))
            itemDescribe5 = ReemP(nx.CleanStringForUTF8(itemDescribe5))
            Dim ndFisico As String = "{""cmd"":""pieTiF"",""data"":[""" & itemDescribe3 & """,""" & itemDescribe4 & """,""" & itemDescribe5 & """]}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result
            '*******************************End Code******************************************************
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the subtotal command with adjustment type ndescoRec and amount nmontoDesoRec as an
    ''' implied-decimal integer.
    ''' </summary>
    Private Function Fis_Fct_SubTotalDctoRec(ByVal ndescoRec As Byte, ByVal nmontoDesoRec As Double) As Boolean
        Try
            '*******************************CODE**********************************************************
            Dim SendResultsCommand As Boolean
            Dim result As Boolean = False
            Dim mo As String = My_Formati(nmontoDesoRec, DecTot, 0)
            mo = mo.Replace(".", "").Replace(",", "")
            ' A zero amount is sent as the literal 0 with the type forced to 1, whatever type the
            ' caller passed.
            If nmontoDesoRec = 0 Then
                mo = "0"
                ndescoRec = 1
            End If
            ' The type goes in "data" and the amount in a separate "valor" key, both unquoted.
            Dim ndFisico As String = "{""cmd"":""subToF"",""data"":" & ndescoRec & ",""valor"":" & mo & "}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result

            '*******************************End Code******************************************************
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the invoice with endFac and a fixed data value of 1. Success depends only on the
    ''' printer's answer.
    ''' </summary>
    Private Function Fis_Fct_CloseDoc() As Boolean
        Try
            '*******************************CODE**********************************************************
            Dim SendResultsCommand As Boolean
            Dim result As Boolean = False
            Dim ndFisico As String = "{""cmd"":""endFac"",""data"":1}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result

            '*******************************End Code******************************************************
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same five header fields and cleaning as Fis_Fct_Header, sent under the credit-note header
    ''' command encNC.
    ''' </summary>
    Private Function Fis_Ncd_Header() As Boolean 'cabecera 1.- nombre, 2.-Rif, 3.- Direccion, 4.- Telefono, 5.- Mensaje auxiliar
        Try
            Dim result As Boolean = False
            Dim encabezadoFct() As String = {NombreEmpresa.ToString, RifEmpresa.ToString, DirEmpresa.ToString, TelEmpresa.ToString, MensajeInAlldocsFiscales.ToString}
            Dim SendResultsCommand As Boolean

            Dim ndFisico As String = "{""cmd"": ""encNC"",""data"": [" & """" & ReemP(encabezadoFct(0)) & """," & """" & encabezadoFct(1) & """," & """" & nx.CleanStringForUTF8(ReemP(encabezadoFct(2))) & """," & """" & ReemP(encabezadoFct(3)) & """," & """" & ReemP(encabezadoFct(4)) & """" & "]}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Credit-note counterpart of Fis_Fct_SendItem. Formatting, description wrapping and the Fis3
    ''' rule match it exactly; only the command name is prodNC.
    ''' </summary>
    Private Function Fis_Ncd_SendItem(ByVal itemDescribe As String, ByVal ntax As Byte, ByVal nprecio As Double, ByVal ncant As Double) As Boolean
        Try
            Dim result As Boolean = False
            '*******************************CODE**********************************************************
            Dim SendResultsCommand As Boolean
            itemDescribe = ReemP(itemDescribe)
            '***********Price And Quantity Process***************************

            Dim cantS, precioS As String
            precioS = My_Formati(nprecio, DecTot, 0)
            precioS = precioS.Replace(".", "").Replace(",", "")
            If nprecio < 1 Then
                precioS = precioS.Substring(1, precioS.Length - 1)
            End If
            cantS = My_Formati(ncant, 3, 0)
            cantS = cantS.Replace(".", "").Replace(",", "")
            If ncant < 1 Then
                cantS = cantS.Substring(1, cantS.Length - 1)
            End If

            Dim Lggd As Byte = 39
            If ncant = 1 Then
                Lggd = 60
            End If

            '****************product Details Format*************************
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))

            Dim obs As String
            obs = ""
            If itemDescribe.Length > Lggd Then
                obs = ",""des02"":""" & Mid(itemDescribe, Lggd + 1, 60) & """"
                Dim indS As Short = Lggd + 60
                If itemDescribe.Length > indS And Fis3 Then
                    obs = obs & ",""des03"":""" & Mid(itemDescribe, indS + 1, 60) & """"
                End If
            End If
            Dim ndFisico As String = "{""cmd"":""prodNC"",""data"":{""imp"":" & ntax & ",""pre"":" & precioS & ",""cant"":" & cantS & ",""des01"":""" & Left(itemDescribe, Lggd) & """" & obs & "}}"

            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result

            '*******************************End Code******************************************************
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Credit-note counterpart of Fis_Fct_DescRecByItem, choosing among desPoNC, desMoNC, RecPoNC
    ''' and RecMoNC by the same two flags.
    ''' </summary>
    Private Function Fis_Ncd_DescRecByItem(ByVal nTipeDesc As Byte, ByVal nRecargo As Boolean, ByVal nMOnto As Double) As Boolean
        Try
            Dim result As Boolean = False
            Dim SendResultsCommand As Boolean
            Dim DescVal As String = My_Formati(nMOnto, DecTot, 0)
            DescVal = DescVal.Replace(".", "")
            DescVal = DescVal.Replace(",", "")
            Dim TipoFunDesc As String = "desPoNC"
            If nTipeDesc = 1 Then : TipoFunDesc = "desMoNC"
            End If
            If nRecargo = True Then
                TipoFunDesc = "RecPoNC"
                If nTipeDesc = 1 Then : TipoFunDesc = "RecMoNC"
                End If
            End If
            Dim ndFisico As String = "{""cmd"":""" & TipoFunDesc & """,""data"":" & DescVal & "}"
            SendResultsCommand = bEnviar_Mensaje(ndFisico)
            If SendResultsCommand = False Then
                Return False
            End If

            Dim nResultOfPrint As New StringBuilder(256)
            SendResultsCommand = bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity)
            If SendResultsCommand = True Then
                result = AdministraResultAEG(nResultOfPrint.ToString)
            End If

            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
