' Sends fiscal documents to a remote invoicing web service as hand-built JSON: invoices and notes,
' withholding receipts, cancellations and e-mail resends, plus a connectivity check. The sending
' operations first load the private fields (bearer token, issuer RIF, branch data, base URL and
' send flags) from a local configuration file through AbrirConfLocal when NovaToken is empty. They
' then pick an endpoint with ObtenerIPaction, post through PostComProcesar and read the reply with
' AdministraResultadoCL, which leaves its parsed answer in LocalAnswer for the caller to return at
' once. ProcesaInvoice also reserves a document number before posting and releases it when the
' service rejects the document.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class FctDig_smart


    ''' <summary>
    ''' Issuer tax id taken from configuration field 1; it is sent as "rif" in every JSON body built
    ''' here.
    ''' </summary>
    Private RifEmisor As String
    ''' <summary>
    ''' Configuration field 0, sent as the Bearer token. Callers compare it with "" to decide
    ''' whether to load the configuration. An unset String equals "" in Visual Basic, so the first
    ''' call loads it, and a load that stops at the field-count check leaves it empty so the next
    ''' call tries again.
    ''' </summary>
    Private NovaToken As String
    ''' <summary>
    ''' Set to 1 when configuration field 3 equals "Enviar Email al cliente", otherwise 0; invoices
    ''' and withholdings send it as "sendmail".
    ''' </summary>
    Private EnviarEmailconFct As Byte
    ''' <summary>
    ''' Set to 1 when configuration field 5 equals "Enviar SMS al cliente"; only then does
    ''' ProcesaInvoice add the "sendsms" member.
    ''' </summary>
    Private EnviarSmsconFct As Byte
    Private ItemsDeatails As Boolean
    ''' <summary>
    ''' Branch name and address come from configuration fields 2 and 18; ProcesaInvoice cuts them to
    ''' 10 and 500 characters.
    ''' </summary>
    Private nombreSucursal As String
    Private direccSucursal As String
    ''' <summary>
    ''' Base URL from configuration field 19. ObtenerIPaction appends the action name directly, so
    ''' the value must end where an action path can follow, for example with a slash.
    ''' </summary>
    Private UrlLink As String
    ''' <summary>
    ''' Only GetLinkDefault returns this value; the requests in this class are built from UrlLink.
    ''' </summary>
    Private LlinkkDefault As String = "https://bck-test.factura-smart.com/"
    ''' <summary>
    ''' Parsed reply written by AdministraResultadoCL. Callers read it right after that call, so any
    ''' later call to AdministraResultadoCL overwrites it.
    ''' </summary>
    Private LocalAnswer As String = ""

    ''' <summary>
    ''' Sends a GET to the bare base URL (action 3 adds no path). It returns True only when the
    ''' status is 200 and the body equals one of the two exact texts below; any other body or status
    ''' shows the warning box and returns False. An exception from GetResponse or from reading
    ''' returns False with no message. WebRequest.Create runs before the Try, so an exception it
    ''' raises goes to the caller.
    ''' </summary>
    Friend Function CheckConecction() As Boolean
        If NovaToken = "" Then AbrirConfLocal()
        Dim laadress As String = ObtenerIPaction(3)
        Dim postData As New StringBuilder
        postData.Clear()
        Dim request As WebRequest = WebRequest.Create(laadress) 'CREAMOS EL REQUEST PARA HACER EL POST
        request.Method = "GET"
        request.ContentType = "application/x-www-form-urlencoded"
        Dim Exito As Boolean = False
        Dim MensajeError As String = "No hay conexión con la plataforma de Smart, verifique su conexión a internet o comuniquese con el proveedor del servicio"
        Dim fail As Byte = 1
        Try 'INTENTAMOS FACTURAR
            Dim response As WebResponse = request.GetResponse()
            Dim respCode As Integer = CType(response, HttpWebResponse).StatusCode
            If respCode = 200 Then ' 200 RESULTADO OK DEL WEBSERVICE
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader2 As New StreamReader(dataStream)
                Dim responseFromServer As String = reader2.ReadToEnd()
                ' The comparison is exact and case-sensitive, so a trailing space or newline in
                ' the body counts as no connection.
                If responseFromServer = "API Trabajando OK!" Or responseFromServer = "SMART - Derechos Reservados - 2023" Then
                    Exito = True
                    fail = 0
                End If
            End If
            response.Close()
            If fail = 1 Then
                MessageBox.Show(MensajeError, "Error en respuesta de la plataforma", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return Exito
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Cancels a document on the service. It sends the type code, NroControl as "numerodocumento",
    ''' the observation and the issuer RIF to the "anulacion" action. It returns "201|" or "199|"
    ''' followed by LocalAnswer.
    ''' </summary>
    Friend Function AnularInvoice(Idtipoc As Short, NroFactura As String, NroControl As String, Observaciones As String) As String
        Dim Mensaje1 As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        If NovaToken = "" Then AbrirConfLocal()
        Dim Fatalerro As Byte = 1
        Dim Ndocumento As String = NroControl

        ' This type mapping matches ProcesaInvoice: 1 to 3, 2 to 2, 3 to 4 and 4 to 5. Every
        ' other value is sent as 1.
        Dim Ntipodoc As Byte = 1
        If Idtipoc = 1 Then
            Ntipodoc = 3
        ElseIf Idtipoc = 2 Then
            Ntipodoc = 2
        ElseIf Idtipoc = 3 Then
            Ntipodoc = 4
        ElseIf Idtipoc = 4 Then
            Ntipodoc = 5
        Else
            Ntipodoc = 1
        End If
        Dim Mensaje11 As String = "199|Error no Identificado"
        Dim postData As New StringBuilder
        postData.Clear()
        ' The type code goes out quoted; for example, Idtipoc 1 gives "idtipodocumento":"3".
        postData.Append("{" & Chr(34) & "idtipodocumento" & Chr(34) & ":" & Chr(34) & Ntipodoc & Chr(34) & "," & Chr(34) & "numerodocumento" & Chr(34) & ":" & Chr(34) & Ndocumento & Chr(34) & "," & Chr(34) & "observacion" & Chr(34) & ":" & Chr(34) & Observaciones & Chr(34) & "," & Chr(34) & "rif" & Chr(34) & ":" & Chr(34) & RifEmisor & Chr(34) & "}")
        Dim ipaction As String = ObtenerIPaction(1)
        Dim responseFromServer As String = PostComProcesar(ipaction, postData.ToString, "Bearer " + NovaToken)

        ' On success "201|" comes before a LocalAnswer that starts with true. On failure "199|"
        ' comes before a LocalAnswer that already starts with "199|", so callers receive
        ' "199|199|...".
        If AdministraResultadoCL(responseFromServer) = True Then
            Mensaje11 = "201|" + LocalAnswer
        Else
            Mensaje11 = "199|" + LocalAnswer
        End If
        Return Mensaje11
    End Function


    ''' <summary>
    ''' Asks the service to send document NroControl to emailstr. It posts the number, RIF and
    ''' address to the "email" action and returns the same "201|" or "199|" plus LocalAnswer shape
    ''' as AnularInvoice.
    ''' </summary>
    Friend Function EnviarEmailInvoice(NroControl As String, emailstr As String) As String
        Dim Mensaje As String = "199|Error no Identificado"
        If NovaToken = "" Then AbrirConfLocal()
        Dim postData As New StringBuilder
        postData.Clear()
        postData.Append("{" & Chr(34) & "numerodocumento" & Chr(34) & ":" & Chr(34) & NroControl & Chr(34) & "," & Chr(34) & "rif" & Chr(34) & ":" & Chr(34) & RifEmisor & Chr(34) & "," + Chr(34) + "email" + Chr(34) + ":" + Chr(34) + emailstr + Chr(34) + "}")
        Dim ipaction As String = ObtenerIPaction(2)
        Dim responseFromServer As String = PostComProcesar(ipaction, postData.ToString, "Bearer " + NovaToken)
        If AdministraResultadoCL(responseFromServer) = True Then
            Mensaje = "201|" + LocalAnswer
        Else
            Mensaje = "199|" + LocalAnswer
        End If
        Return Mensaje
    End Function


    ''' <summary>
    ''' Turns a PostComProcesar result ("code|body") into a pipe-separated LocalAnswer of nine
    ''' fields. It returns True only when the code is 201 and the value of the first body member is
    ''' true. The body is not parsed as JSON: braces are removed, the text is cut at commas and each
    ''' piece is cut at colons. Each field is therefore the value at a fixed position, and a comma
    ''' or colon inside a value shifts the pieces.
    ''' </summary>
    Friend Function AdministraResultadoCL(errltexto As String) As Boolean
        ' Default for empty input: return False with this placeholder answer.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then Return False
        ' Appending "|" ensures arrayl(1) exists even when the input has no pipe. Only the body
        ' text up to its first "|" is used.
        Dim arrayl() As String = Split(errltexto & "|", "|") ' decodificar el codigo de respuesta y mensaje, si existe
        ' The eight extra commas give larrayl at least nine pieces, so indexes 0 to 7 below stay
        ' in range. For example, 201|{"success":true,"message":"ok"} gives larrayl(0) =
        ' "success":true and larrayl(1) = "message":"ok", quotes included.
        Dim larrayl() As String = Split(Replace(Replace(arrayl(1) & StrDup(8, ","), "{", ""), "}", ""), ",")
        Dim fatal As Boolean = True
        If arrayl(0) = "201" Then 'existe un resultado positivo, verificar si la respuesta dice success true
            ' DevStrSecond with 1 takes the text after the first colon, and removing the quotes
            ' leaves true.
            Dim preanswer = Replace(DevStrSecond(larrayl(0), 1), Chr(34), "")
            If preanswer = "true" Then 'Accion realizada Satisfactoriamente con el servidor
                ' The answer is true, then pieces 1 to 7 without quotes, then a fixed 0. Piece 2
                ' takes the text after its second colon, not its first.
                LocalAnswer = preanswer & "|" & Replace(DevStrSecond(larrayl(1), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(2), 2), Chr(34), "") + "|" & Replace(DevStrSecond(larrayl(3), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(4), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(5), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(6), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(7), 1), Chr(34), "") & "|0"
                fatal = False : Return True
            End If
        End If
        If fatal Then
            ' Failures use the same layout with 199 in the first position, and piece 0 is dropped.
            LocalAnswer = "199|" & Replace(DevStrSecond(larrayl(1), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(2), 2), Chr(34), "") + "|" & Replace(DevStrSecond(larrayl(3), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(4), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(5), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(6), 1), Chr(34), "") & "|" & Replace(DevStrSecond(larrayl(7), 1), Chr(34), "") & "|0"
            ' The box shows piece 3 with the word message, the quotes and the colons removed. For
            ' example, "message":"invalid" is shown as Error followed by two spaces and invalid.
            ' When PostComProcesar returned an exception result, the pieces come from the
            ' exception text cut at commas.
            MsgBox("Error " & Replace(Replace(Replace(larrayl(3), "message", ""), Chr(34), ""), ":", " "), MsgBoxStyle.Exclamation, "Resultado con Errores") : Return False
        Else
        End If
    End Function

    Friend Function GetLinkDefault() As String
        Return LlinkkDefault
    End Function


    ''' <summary>
    ''' Reads the whole configuration file below RutaMain and EmpFolder and returns its lines joined
    ''' with no separator, so line breaks in the saved text disappear. A missing file or any read
    ''' error returns "". It uses file number 1, as Save_ConfDfacture does.
    ''' </summary>
    Function OpenConfDfacture() As String
        Dim RutaTmp
        RutaTmp = RutaMain.ToString & EmpFolder & "Servicios\confSmartL_Key.dll"
        Try
            If My.Computer.FileSystem.FileExists(RutaTmp) = False Then Return ("")
            Dim strArray As String = ""
            FileOpen(1, RutaTmp, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(1)
                strArray = strArray + LineInput(1)
            Loop
            FileClose(1)
            Return (strArray)
        Catch ex As Exception
            ' Closing file 1 here releases the handle when the error happened after FileOpen.
            FileClose(1)
            Return ("")
        End Try
    End Function


    ''' <summary>
    ''' Overwrites the configuration file with toprint plus a line end and returns False on any I/O
    ''' error. AbrirConfLocal reads this text back as fields joined by "||" and reads up to index
    ''' 19, so twenty fields are needed.
    ''' </summary>
    Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim RutaTmp
        RutaTmp = RutaMain.ToString & EmpFolder & "Servicios\confSmartL_Key.dll"
        Try
            FileOpen(1, RutaTmp, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the labels and fills the four combo boxes of the Fact_digi_config form. The first three
    ''' combos hold the exact texts that AbrirConfLocal compares with configuration fields 3 to 5.
    ''' Renaming an item here without changing that comparison turns the option off.
    ''' </summary>
    Friend Sub ListarConfOptions()
        Fact_digi_config.Lbldet1.Text = "Token Empresarial"
        Fact_digi_config.Lbldet2.Text = IDpais.ToString + " Empresarial"
        Fact_digi_config.Lbldet3.Text = "Nombre Sucursal"
        Fact_digi_config.Lbldet3Ext.Text = "Dirección Sucursal"
        Fact_digi_config.Lbldet4Ext.Text = "URL del Servicio"
        Fact_digi_config.Lbldet4.Text = "Opciones de Envío Email"
        Fact_digi_config.CmbM1.Items.Clear()
        Fact_digi_config.CmbM1.Items.Add("Enviar Email al cliente")
        Fact_digi_config.CmbM1.Items.Add("No Enviar Email al cliente")
        Fact_digi_config.Lbldet5.Text = "Detalle de Items"
        Fact_digi_config.CmbM2.Items.Clear()
        Fact_digi_config.CmbM2.Items.Add("Enviar Items del documento")
        Fact_digi_config.CmbM2.Items.Add("No Enviar Items del documento")
        Fact_digi_config.Lbldet6.Text = "Opciones de Envío SMS"
        Fact_digi_config.CmbM3.Items.Clear()
        Fact_digi_config.CmbM3.Items.Add("Enviar SMS al cliente")
        Fact_digi_config.CmbM3.Items.Add("No Enviar SMS al cliente")
        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()
        Fact_digi_config.Lbldet7.Text = "Retenciones de Impuestos"
        Fact_digi_config.CmbM4.Items.Clear()
        Fact_digi_config.CmbM4.Items.Add("Aplicar Retenciones de Impuestos")
        Fact_digi_config.CmbM4.Items.Add("No Aplicar Retenciones de Impuestos")
    End Sub


    ''' <summary>
    ''' Returns the nint-th colon-separated piece of alm. The appended ":" makes index 1 exist, so
    ''' text without a colon returns "" for nint 1. An index past the end also returns "" through
    ''' the Catch. For example, ("x:y:z", 2) gives z.
    ''' </summary>
    Friend Function DevStrSecond(alm As String, ByVal nint As Integer) As String
        Dim arrayl() As String = Split(alm & ":", ":")
        Try
            Return arrayl(nint)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Builds the endpoint as UrlLink plus an action name: 1 gives anulacion, 2 email, 3 nothing
    ''' (the base URL itself), 4 retencion, and 0 or any other value facturacion. For example, with
    ''' a base ending in a slash, option 2 ends in /email.
    ''' </summary>
    Private Function ObtenerIPaction(ByVal Noption As Byte) As String
        Dim laaction = "facturacion"
        Select Case Noption
            Case 1
                laaction = "anulacion"
            Case 2
                laaction = "email"
            Case 3

                laaction = ""
            Case 4
                laaction = "retencion"
            Case Else

                laaction = "facturacion"
        End Select
        Return UrlLink + laaction
    End Function


    ''' <summary>
    ''' Posts paramSTR as UTF-8 JSON, with an optional Authorization header, and returns
    ''' "code|body". A 200 reply is reported as 201, the success code that AdministraResultadoCL and
    ''' the callers test for; other statuses that do not raise keep their own number.
    ''' </summary>
    Private Function PostComProcesar(laadressStr As String, paramSTR As String, TokenBearer As String) As String
        Dim laadress As String = laadressStr
        Dim request As WebRequest = WebRequest.Create(laadress) 'CREAMOS EL REQUEST PARA HACER EL POST
        request.Method = "POST"
        request.ContentType = "application/json"
        ' An empty argument sends no header. The callers here always pass "Bearer " plus the
        ' token, so the header is sent even when the token is empty.
        If TokenBearer <> "" Then
            request.Headers.Add("Authorization", TokenBearer)
        End If
        Dim encoding As New System.Text.UTF8Encoding()
        Dim byteArray As Byte() = encoding.GetBytes(paramSTR)
        Try 'INTENTAMOS FACTURAR
            Using dataStream As Stream = request.GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
            End Using
            ' GetResponse raises WebException for error statuses. Those, like network failures,
            ' come back from the Catch as "199|" plus the Err number and description, without the
            ' reply body.
            Dim response As WebResponse = request.GetResponse()
            Dim respuesta As String = "Ninguna"
            Dim respCode As Integer = CType(response, HttpWebResponse).StatusCode
            Dim reader As StreamReader = New StreamReader(response.GetResponseStream())
            Dim result As String = reader.ReadToEnd()
            response.Close()
            respuesta = result
            If respCode = 200 Then
                Return ("201" & "|" & result)
            Else
                Return (respCode & "|" & result)
            End If
        Catch ex As Exception 'HA OCURRIDO UNA EXCEPCION, UNA MUESTRA SUS DATOS
            Return ("199" + "|" + Err().Number & " " & Err().Description)
        End Try
    End Function


    ''' <summary>
    ''' Loads the configuration by splitting OpenConfDfacture on "||". Fewer than nine fields
    ''' returns False with nothing assigned. Fields 0 to 5, 18 and 19 are read. When 18 or 19 is
    ''' missing, the out-of-range error goes to the Catch, which returns False after fields 0 to 2
    ''' were already assigned.
    ''' </summary>
    Function AbrirConfLocal() As Boolean
        Try
            Dim ladta() As String = Split(OpenConfDfacture, "||")
            If UBound(ladta) < 8 Then Return False
            NovaToken = ladta(0)
            RifEmisor = ladta(1)
            nombreSucursal = ladta(2)
            direccSucursal = ladta(18)
            UrlLink = ladta(19)
            ' Options are stored as the visible combo texts, and each flag is set only on an exact
            ' match. Any other text, including the "No ..." items, gives 0 or False.
            EnviarEmailconFct = 0 : If ladta(3) = "Enviar Email al cliente" Then EnviarEmailconFct = 1
            ItemsDeatails = False : If ladta(4) = "Enviar Items del documento" Then ItemsDeatails = True
            EnviarSmsconFct = 0 : If ladta(5) = "Enviar SMS al cliente" Then EnviarSmsconFct = 1
            Return True
        Catch ex As Exception
            FileClose(1)
            Return (False)
        End Try
    End Function


    ''' <summary>
    ''' Maps the first letter of a RIF or cédula to the number sent as idtipocedulacliente: V 1, P
    ''' 2, J 3, E 4, G 5, C 6, and 1 for anything else. Dashes, dots and spaces are removed first.
    ''' The match is case-sensitive, so a lowercase letter falls to 1. For example, "J-1234.5678"
    ''' becomes "J12345678" and gives 3; "" becomes "0" and gives 1.
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ndato As String) As Byte
        Dim rif = ndato ' rif o ci temporal
        Dim copiafacilfatura = ndato
        If copiafacilfatura = "" Then copiafacilfatura = "0"
        copiafacilfatura = Replace(copiafacilfatura, "-", "")
        copiafacilfatura = Replace(copiafacilfatura, ".", "")
        copiafacilfatura = Trim(copiafacilfatura)
        copiafacilfatura = Replace(copiafacilfatura, " ", "")
        Dim NTipoCedula As Byte = 1
        ' Reached only when the input held nothing but dashes, dots and spaces.
        If copiafacilfatura = "" Then
            Return 1
        End If
        Select Case Left(copiafacilfatura, 1)
            Case "V"
                NTipoCedula = 1
            Case "P"
                NTipoCedula = 2
            Case "J"
                NTipoCedula = 3
            Case "E"
                NTipoCedula = 4
            Case "G"
                NTipoCedula = 5
            Case "C"
                NTipoCedula = 6
            Case Else
                NTipoCedula = 1
        End Select
        Return NTipoCedula
    End Function


    ''' <summary>
    ''' Builds a withholding receipt and posts it to the "retencion" action: a header with issuer,
    ''' supplier, totals and fiscal period, then one "cuerporetencion" entry per grid row. Type
    ''' codes and amounts are written as unquoted JSON numbers here, while ProcesaInvoice quotes
    ''' them. It returns "201|" or "199|" followed by LocalAnswer.
    ''' </summary>
    Friend Function ProcesarRetencion(IdtipoRetencion As Byte, TotalMontoGlobalDoc As Double, TotalExentoDoc As Double, TotalPercibidoDoc As Double,
                       TotalBaseImpoDoc As Double, TotalTaxDoc As Double, TotalTaxRetenidoDoc As Double,
                       Cii As String, nameProveedor As String, Ndireccione As String, Ntelef As String, Nemail As String, NroComprobanteReten As String, FechaEmite As String,
                       FechaComprobante As String, MesFiscal As String, AnnioFiscal As String, NtasaCambio As Double, Obji As Object) As String

        Dim Mensaje1 As String = "Error de proceso de facturación al recuperar el numero de Documento"
        If NovaToken = "" Then AbrirConfLocal()
        Dim NTipoCedula As Byte = GetTipoCedulaCustomer(Cii)
        Dim RifificfX As String = Cii
        ' Drops the first character when it is not a digit and keeps the rest as it is, so "V123"
        ' becomes "123" and "J-123" becomes "-123". The letter travels separately as the code from
        ' GetTipoCedulaCustomer.
        If RifificfX <> "" AndAlso Not IsNumeric(RifificfX.Substring(0, 1)) Then RifificfX = RifificfX.Substring(1, RifificfX.Length - 1)
        Dim NcommcliX As String = ""
        Dim TipoTasa As String = ""
        ' An empty phone is sent as "0".
        If Ntelef = "" Then Ntelef = "0"

        Dim Mensaje11 As String = "199|Error no Identificado"

        Dim Ntipodoc As Byte
        ' Any value other than 0 sends type 1. The row loop tests for exactly 1, so values of 2
        ' and above use the second row layout.
        If IdtipoRetencion = 0 Then
            Ntipodoc = 2 'Retencion de Iva
        Else
            Ntipodoc = 1 ' Retencion de ISLR
        End If
        Dim nroComprobanteRetencionX = NroComprobanteReten
        ' A numeric receipt number becomes AnnioFiscal, then Dev_NumeroMes(MesFiscal), then the
        ' number padded to eight digits; "57" ends in 00000057. A non-numeric number is sent
        ' unchanged.
        If IsNumeric(NroComprobanteReten) Then nroComprobanteRetencionX = AnnioFiscal & Dev_NumeroMes(MesFiscal) & Format(Val(NroComprobanteReten), "00000000")

        Dim postData As New StringBuilder
        postData.Clear()
        ' The header sends exento as TotalExentoDoc plus TotalPercibidoDoc, fechaemision from
        ' FechaComprobante, fechaentrega from FechaEmite, and the month in upper case. The text
        ' ends with the opening bracket of the rows array, which the two appends after the loop
        ' close.
        postData.Append("{" + Chr(34) + "rif" + Chr(34) + ":" + Chr(34) + RifEmisor + Chr(34) + "," + Chr(34) + "numerocomprobante" + Chr(34) + ":" + Chr(34) + nroComprobanteRetencionX + Chr(34) + "," +
                        Chr(34) + "nombrecliente" + Chr(34) + ":" + Chr(34) + JsonTexto(nameProveedor) + Chr(34) + "," + Chr(34) + "rifcedulacliente" + Chr(34) + ":" + Chr(34) + RifificfX + Chr(34) + "," +
                        Chr(34) + "emailcliente" + Chr(34) + ":" + Chr(34) + Nemail + Chr(34) + "," +
                        Chr(34) + "idtipocedulacliente" + Chr(34) + ":" & NTipoCedula & "," + Chr(34) + "idtipocomprobante" + Chr(34) + ":" & Ntipodoc & "," + Chr(34) + "direccioncliente" + Chr(34) + ":" + Chr(34) + JsonTexto(Ndireccione) + Chr(34) + "," + Chr(34) +
                        "telefonocliente" + Chr(34) + ":" + Chr(34) + Ntelef + Chr(34) + "," + Chr(34) + "total" + Chr(34) + ":" + PrepararMontosDBLparaDB(TotalMontoGlobalDoc) + "," + Chr(34) + "exento" + Chr(34) + ":" + PrepararMontosDBLparaDB(TotalExentoDoc + TotalPercibidoDoc) + "," + Chr(34) + "base" + Chr(34) + ":" + PrepararMontosDBLparaDB(TotalBaseImpoDoc) + "," +
                        Chr(34) + "impuesto" + Chr(34) + ":" + PrepararMontosDBLparaDB(TotalTaxDoc) + "," + Chr(34) + "montoretenido" + Chr(34) + ":" + PrepararMontosDBLparaDB(TotalTaxRetenidoDoc) + "," + Chr(34) + "sendmail" + Chr(34) + ":" + Chr(34) & EnviarEmailconFct & Chr(34) + "," + Chr(34) + "fechaemision" + Chr(34) + ":" + Chr(34) + FechaFormatedYMD(FechaComprobante) + Chr(34) + "," +
                        Chr(34) + "fechaentrega" + Chr(34) + ":" + Chr(34) + FechaFormatedYMD(FechaEmite) + Chr(34) + "," + Chr(34) + "mesfiscal" + Chr(34) + ":" + Chr(34) + MesFiscal.ToUpper + Chr(34) + "," + Chr(34) + "anniofiscal" + Chr(34) + ":" + Chr(34) +
                        AnnioFiscal + Chr(34) + "," +
                        Chr(34) + "cuerporetencion" + Chr(34) + ": [")

        ' Obji must be a DataGridView, because the assignment converts it and raises when it is
        ' not. Cells are read by column index, so the grid's column order is part of this method's
        ' contract.
        Dim dgv1 As DataGridView = Obji
        For i = 0 To dgv1.Rows.Count - 1
            ' A comma goes before every row but the first, which keeps the array valid for any row
            ' count, including zero.
            If i > 0 Then postData.Append(",")
            ' Layout for type 1: column 24 total, 8 base, 25 sustraendo, 9 percentage, 10 amount
            ' withheld, 3 date, 4 invoice number, 5 control number, 6 code and 7 description.
            ' Exento, alicuota and impuesto are sent as 0.
            If IdtipoRetencion = 1 Then
                Dim NtotalSumRowX As Double = dgv1.Item(24, i).Value()
                Dim Nexen As Double = 0
                Dim Npercibid As Double = 0
                Dim Nbaseimpo As Double = dgv1.Item(8, i).Value
                Dim Nsustrae As Double = dgv1.Item(25, i).Value ' si se aplica
                Dim Ntaxpertage As Double = 0
                Dim Ntax As Double = 0
                Dim porctretentax As Double = dgv1.Item(9, i).Value
                Dim NtaxdeductMontoRecalculadoTAX As Double = dgv1.Item(10, i).Value

                postData.Append("{" + Chr(34) + "codigo" + Chr(34) + ":" + Chr(34) & dgv1.Item(6, i).Value & Chr(34) + "," + Chr(34) + "descripcion" + Chr(34) + ":" + Chr(34) & dgv1.Item(7, i).Value & Chr(34) + "," +
                              Chr(34) + "numerocontrol" + Chr(34) + ":" + Chr(34) & dgv1.Item(5, i).Value & Chr(34) + "," +
                              Chr(34) + "numerofactura" + Chr(34) + ":" + Chr(34) & dgv1.Item(4, i).Value & Chr(34) + "," +
                              Chr(34) + "numerocredito" + Chr(34) + ":" + Chr(34) + "" + Chr(34) + "," +
                              Chr(34) + "numerodebito" + Chr(34) + ":" + Chr(34) + "" + Chr(34) + "," +
                              Chr(34) + "relacionado" + Chr(34) + ":" + Chr(34) + "" + Chr(34) + "," +
                              Chr(34) + "fecha" + Chr(34) + ":" + Chr(34) + FechaFormatedYMD(dgv1.Item(3, i).Value) + Chr(34) + "," +
                              Chr(34) + "total" + Chr(34) + ":" + PrepararMontosDBLparaDB(NtotalSumRowX) + "," +
                              Chr(34) + "exento" + Chr(34) + ":" + PrepararMontosDBLparaDB(Nexen) + "," +
                              Chr(34) + "base" + Chr(34) + ":" + PrepararMontosDBLparaDB(Nbaseimpo) + "," +
                              Chr(34) + "sustraendopn" + Chr(34) + ":" + PrepararMontosDBLparaDB(Nsustrae) + "," +
                              Chr(34) + "alicuota" + Chr(34) + ":" + PrepararMontosDBLparaDB(Ntaxpertage) + "," +
                              Chr(34) + "impuesto" + Chr(34) + ":" + PrepararMontosDBLparaDB(Ntax) + "," +
                              Chr(34) + "porcentaje" + Chr(34) + ":" + PrepararMontosDBLparaDB(porctretentax) + "," +
                              Chr(34) + "montoretenido" + Chr(34) + ":" + PrepararMontosDBLparaDB(NtaxdeductMontoRecalculadoTAX) & "}")
            Else
                ' Layout for every other type: column 9 total, 10 exento, 11 base, 12 alicuota, 13
                ' impuesto, 14 percentage, 15 amount withheld, 2 date and 7 control number.
                ' Sustraendo is sent as 0 and the description is fixed.
                Dim NtotalSumRowX As Double = dgv1.Item(9, i).Value
                Dim NBaseImpoAplicada As Double = dgv1.Item(10, i).Value
                Dim Ntortotate1 As Double = 0
                Dim Nbaseandality1 As Double = dgv1.Item(11, i).Value
                Dim Nsustraendoperativo As Double = 0
                Dim Ntaxpertage1 As Double = dgv1.Item(12, i).Value
                Dim Ntax1 As Double = dgv1.Item(13, i).Value
                Dim Ntax1percbida1 As Double = dgv1.Item(14, i).Value
                Dim NTribMontoDedu1 As Double = dgv1.Item(15, i).Value

                Dim NcodigoIVa As String = ""
                Dim NcodigoIslR As String = ""
                Dim NAnulacion As String = ""
                ' Column 4 decides which number field receives column 6: "03" fills numerocredito,
                ' "02" fills numerodebito, and anything else fills numerofactura. The other two
                ' are sent empty.
                If dgv1.Item(4, i).Value = "03" Then
                    NcodigoIslR = dgv1.Item(6, i).Value
                ElseIf dgv1.Item(4, i).Value = "02" Then
                    NAnulacion = dgv1.Item(6, i).Value
                Else
                    NcodigoIVa = dgv1.Item(6, i).Value
                End If
                postData.Append("{" + Chr(34) + "codigo" + Chr(34) + ":" + Chr(34) + "" + Chr(34) + "," + Chr(34) + "descripcion" + Chr(34) + ":" + Chr(34) + "Retención" & " a Documento" + Chr(34) + "," +
                              Chr(34) + "numerocontrol" + Chr(34) + ":" + Chr(34) & dgv1.Item(7, i).Value & Chr(34) + "," +
                              Chr(34) + "numerofactura" + Chr(34) + ":" + Chr(34) + NcodigoIVa + Chr(34) + "," +
                              Chr(34) + "numerocredito" + Chr(34) + ":" + Chr(34) + NcodigoIslR + Chr(34) + "," +
                              Chr(34) + "numerodebito" + Chr(34) + ":" + Chr(34) + NAnulacion + Chr(34) + "," +
                              Chr(34) + "relacionado" + Chr(34) + ":" + Chr(34) + "" + Chr(34) + "," +
                              Chr(34) + "fecha" + Chr(34) + ":" + Chr(34) + FechaFormatedYMD(dgv1.Item(2, i).Value) + Chr(34) + "," +
                              Chr(34) + "total" + Chr(34) + ":" + PrepararMontosDBLparaDB(NtotalSumRowX) + "," +
                              Chr(34) + "exento" + Chr(34) + ":" + PrepararMontosDBLparaDB(NBaseImpoAplicada) + "," +
                              Chr(34) + "base" + Chr(34) + ":" + PrepararMontosDBLparaDB(Nbaseandality1) + "," +
                              Chr(34) + "sustraendopn" + Chr(34) + ":" + PrepararMontosDBLparaDB(Nsustraendoperativo) + "," +
                              Chr(34) + "alicuota" + Chr(34) + ":" + PrepararMontosDBLparaDB(Ntaxpertage1) + "," +
                              Chr(34) + "impuesto" + Chr(34) + ":" + PrepararMontosDBLparaDB(Ntax1) + "," +
                              Chr(34) + "porcentaje" + Chr(34) + ":" + PrepararMontosDBLparaDB(Ntax1percbida1) + "," +
                              Chr(34) + "montoretenido" + Chr(34) + ":" + PrepararMontosDBLparaDB(NTribMontoDedu1) & "}")
            End If
        Next
        postData.Append("]") 'cierra los items
        postData.Append("}")
        Dim postDtasmds As String = ""
        If EnviarSmsconFct = 1 Then postDtasmds = Chr(34) + "sendsms" + Chr(34) + ":" + Chr(34) & EnviarSmsconFct & Chr(34) + ","
        Dim ipaction As String = ObtenerIPaction(4)
        Dim responseFromServer As String = PostComProcesar(ipaction, postData.ToString, "Bearer " + NovaToken)
        If AdministraResultadoCL(responseFromServer) = True Then
            Mensaje11 = "201|" + LocalAnswer
        Else
            Mensaje11 = "199|" + LocalAnswer
        End If
        Return Mensaje11
    End Function

    ''' <summary>
    ''' Issues a new invoice or note. It reserves the next number for the document kind, builds the
    ''' payment lines and item lines, computes the tax totals and posts the document to the
    ''' "facturacion" action. When the service rejects it, the reserved number is released. It
    ''' returns a 199 text for a reprint request, Mensaje1 with no code prefix when no number can be
    ''' reserved, and otherwise "201|" or "199|" plus LocalAnswer.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String,
                                   det_Pago As String, Nserie As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double,
                                   Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double,
                                   Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String,
                                   Nemail As String, clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String,
                                   vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String,
                                   Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double,
                                   TaxAmountThirds() As Double, NroCtrlDev As String,
                                   NmontoIGTF As Double, NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String
        ' Any Nrft other than "0" returns here, so everything below works with a newly reserved
        ' number.
        If Nrft <> "0" Then Return ("199|Reimpresión No valida para este documento")
        Dim Mensaje1 As String = "Error de proceso de facturación al recuperar el numero de Documento"
        If NovaToken = "" Then AbrirConfLocal()
        Dim NTipoCedula As Byte = GetTipoCedulaCustomer(cii)
        Dim RifificfX As String = cii
        ' Same first-letter removal as in ProcesarRetencion.
        If RifificfX <> "" AndAlso Not IsNumeric(RifificfX.Substring(0, 1)) Then RifificfX = RifificfX.Substring(1, RifificfX.Length - 1)
        Dim NcommcliX As String = ""
        Dim TipoTasa As String = ""

        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim vendedorX As String = ""
        ' The seller text is "Vend: " plus the name, cut to 30 characters, so at most 24
        ' characters of the name remain. A name of two characters or fewer adds nothing.
        If vendedor.Length > 2 Then
            vendedorX = Left("Vend: " + vendedor, 30)
        End If

        Dim Ntipodoc As Byte = 1
        Dim NroControl As String
        Dim tipoNCND As String = ""

        ' Idtipoc selects the document code and the counter letter: 1 gives code 3 and b, 2 gives
        ' 2 and c, 3 gives 4 and q, 4 gives 5 and d, and anything else gives 1 and a. The rollback
        ' after posting uses the same letters, so both places must change together. The counter
        ' variables are not declared in this class.
        If Idtipoc = 1 Then
            Ntipodoc = 3
            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("b"c)
                ' Only types 1 and 2 carry NroCtrlDev as "relacionado"; the other types send it
                ' empty.
                tipoNCND = NroCtrlDev
                If NCreditoGeneral = 0 Then Return Mensaje1
            Else
                NCreditoGeneral = Nrft
            End If
            NroControl = NCreditoGeneral
        ElseIf Idtipoc = 2 Then
            Ntipodoc = 2
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c"c)
                tipoNCND = NroCtrlDev
                If NDebitogeneral = 0 Then Return Mensaje1
            Else
                NDebitogeneral = Nrft
            End If
            NroControl = NDebitogeneral
        ElseIf Idtipoc = 3 Then
            Ntipodoc = 4
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("q"c)
                If NNotadeEntrega = 0 Then Return Mensaje1
            Else
                NNotadeEntrega = Nrft
            End If
            NroControl = NNotadeEntrega
        ElseIf Idtipoc = 4 Then
            Ntipodoc = 5
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d"c)
                If NGuiaDespacho = 0 Then Return Mensaje1
            Else
                NGuiaDespacho = Nrft
            End If
            NroControl = NGuiaDespacho
        Else
            Ntipodoc = 1 'factura
            If Nrft = "0" Then
                NFacturaGeneral = (AumentarNumbers("a"c))
                If NFacturaGeneral = "0" Then Return Mensaje1
            Else
                NFacturaGeneral = Nrft
            End If
            NroControl = NFacturaGeneral
        End If
        ' A numeric number is padded to eight digits, so 123 becomes 00000123.
        If IsNumeric(NroControl) Then NroControl = Format(Val(NroControl), "00000000")
        Dim ToMultiplicarCent As Integer = 2
        Dim tipoMonedaX As Integer = 1

        ' A currency equal to Monex1 or Monex2 sends tipomoneda 2 or 3 and rounds the subtotal to
        ' 4 decimals. Any other currency sends 1 and rounds to 2 decimals.
        If NtipoMOnedaX = Monex1.ToString Then
            tipoMonedaX = 2
            ToMultiplicarCent = 4
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            tipoMonedaX = 3
            ToMultiplicarCent = 4
        End If
        ' For currency type 1 the observation also carries the ColetillaTasaCambioFiscal text for
        ' the combined own and third-party total. The separator is added only when there is no
        ' seller text. Visual Basic has no escape sequences, so it goes out as the literal
        ' characters shown.
        If tipoMonedaX = 1 Then
            Dim Nseparador As String = "\r -&gt;"
            If vendedorX <> "" Then Nseparador = ""
            vendedorX = vendedorX & Nseparador & ColetillaTasaCambioFiscal(MontoTotalPropio + MontoTotalThirds, 0)
        End If

        Dim Mensaje11 As String = "199|Error no Identificado"
        Dim ValorIncremento As Double = 3.00
        ' The IGTF amount is NmontoIGTF times 3 percent, so a base of 200 gives 6. ValorIncremento
        ' is also sent as tasaigtf.
        Dim Monto_IGTF As Double = NmontoIGTF * ValorIncremento / 100
        'Organizar el encabezado
        Dim postData As New StringBuilder
        Dim bodyInvoice As New StringBuilder
        Dim FormasPago As New StringBuilder
        bodyInvoice.Length = 0
        FormasPago.Length = 0
        Dim RecargoExtra As New StringBuilder
        RecargoExtra.Length = 0

        Dim xlistadoprods As New Prod_listados
        Dim TotalDevoluciones As Double = 0
        Dim FormaPagirSet As Boolean = False
        ' Cond_pago sends one category-0 line for MontoTotalPropio. Otherwise each MontosPagados
        ' slot above zero adds one line. Slots map to categories 0 to 1, 1 to 2, 2 to 3, 3 to 4, 4
        ' to 10, 5 to 6, 6 to 5, 7 to 7, 9 to 4 and 10 to 10; slot 8 is never sent. Both arrays
        ' need at least eleven entries.
        If Cond_pago Then 'chekea que hay efectivo para el pago
            ' FormaPagirSet records whether a line was already written, so a comma comes before
            ' every line but the first.
            If FormaPagirSet = True Then FormasPago.Append(",")
            FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(0) + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontoTotalPropio) & Chr(34) & "}")
            FormaPagirSet = True
        Else '  Forma de pago Detallada
            If MontosPagados(0) > 0 Then 'chekea que hay efectivo para el pago
                If FormaPagirSet = True Then FormasPago.Append(",")
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(1) + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(0)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(1) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                ' A detail longer than one character is added in parentheses; detail "1234"
                ' appends " (1234)" to the category text.
                If MontosPagadosDet(1).Length > 1 Then NNumberador = " (" & MontosPagadosDet(1) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(2) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(1)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(2) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(2).Length > 1 Then NNumberador = " (" & MontosPagadosDet(2) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(3) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(2)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(3) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(3).Length > 1 Then NNumberador = " (" & MontosPagadosDet(3) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(4) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(3)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(4) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(4).Length > 1 Then NNumberador = " (" & MontosPagadosDet(4) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(10) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(4)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(5) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(5).Length > 1 Then NNumberador = " (" & MontosPagadosDet(5) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(6) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(5)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(6) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(6).Length > 1 Then NNumberador = " (" & MontosPagadosDet(6) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(5) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(6)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(7) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(7).Length > 1 Then NNumberador = " (" & MontosPagadosDet(7) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(7) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(7)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(9) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(9).Length > 1 Then NNumberador = " (" & MontosPagadosDet(9) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(4) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(9)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
            If MontosPagados(10) > 0 Then
                If FormaPagirSet = True Then FormasPago.Append(",")
                Dim NNumberador = ""
                If MontosPagadosDet(10).Length > 1 Then NNumberador = " (" & MontosPagadosDet(10) & ")"
                FormasPago.Append("{" + Chr(34) + "forma" + Chr(34) + ":" + Chr(34) + xlistadoprods.DevCategoriaMedioPagoSTR(10) + NNumberador + Chr(34) + "," + Chr(34) + "valor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(MontosPagados(10)) + Chr(34) & "}")
                FormaPagirSet = True
            End If
        End If
        ' With this constant fixed at "0", the comparisons with 3 and 7 below are false. Every row
        ' therefore takes its discount from column 16 and builds the serial comment.
        Const NTipoPagoDescuento As String = "0"
        Dim dgv1 As DataGridView = Obji
        ' Per row, column 0 is the quantity, 3 the price, 5 the tax code, 16 the discount percent,
        ' 1 the code and 2 the description; columns 7, 10, 18 and 19 feed the comment.
        For i = 0 To dgv1.Rows.Count - 1
            If i > 0 Then bodyInvoice.Append(",")

            Dim nctrubutacionx As Double = DevTaxNowValorDbl(dgv1.Item(5, i).Value())
            Dim tasadibcuto As Double = 0
            If NTipoPagoDescuento = 3 Or NTipoPagoDescuento = 7 Then '#descuento por venezolano pasaporte
                tasadibcuto = 0
            Else
                If IsNumeric(dgv1.Item(16, i).Value()) Then tasadibcuto = dgv1.Item(16, i).Value
            End If
            Dim Cantx As Double = My_Formati(dgv1.Item(0, i).Value(), 3)
            Dim NPricex As Double = My_Formati(dgv1.Item(3, i).Value(), DecTot)
            ' Example with values that need no rounding: quantity 2, price 50 and discount 10 give
            ' 100, then 10, then 90. With prdes 5 and prRec 0 the line amount becomes 85.5. The
            ' descuento sent is 10 + 4.5 − 0 = 14.5, and a rate of 16 gives an impuesto of 13.68.
            Dim NTotalSinRed As Double = My_Formati(NPricex * Cantx, DecTot)
            Dim NdescuentoAplicadoItem As Double = My_Formati(NTotalSinRed * tasadibcuto / 100, DecTot)
            Dim NTotMenosDEsc As Double = My_Formati(NTotalSinRed - NdescuentoAplicadoItem, DecTot) ' monto sin iva

            Dim NDescuentoIncondicional As Double = My_Formati(NTotMenosDEsc * prdes / 100, DecTot)
            Dim NRecargoXItems As Double = My_Formati(NTotMenosDEsc * prRec / 100, DecTot)
            NTotMenosDEsc = My_Formati(NTotMenosDEsc - NDescuentoIncondicional + NRecargoXItems, DecTot)

            Dim Ntaxtamont As Double = My_Formati((NdescuentoAplicadoItem + NDescuentoIncondicional) - NRecargoXItems, DecTot)
            ' Only the general discount is accumulated here, and it is subtracted from Nsubtotal
            ' to form the header subtotal.
            TotalDevoluciones += NDescuentoIncondicional
            Dim Nivamount As Double = 0

            ' A rate of zero or less sends exento "true" and a tax of 0.
            Dim tasaeximida As String = "true"
            If nctrubutacionx > 0 Then
                Nivamount = My_Formati((NTotMenosDEsc * nctrubutacionx / 100), DecTot)
                tasaeximida = "false"
            End If
            Dim NserialsExtra = ""

            If NTipoPagoDescuento = 3 Or NTipoPagoDescuento = 7 Then '#descuento por venezolano pasaporte
            Else
                ' The lot text needs Fis7 and both columns 18 and 19 filled, and gives "Lote # "
                ' plus those two values joined by a dash. Fis2 adds column 7.
                If Fis7 And dgv1.Item(18, i).Value() <> "" And dgv1.Item(19, i).Value() <> "" Then
                    Dim NserialX As String = "Lote # " & dgv1.Item(18, i).Value() & "-" & dgv1.Item(19, i).Value()
                    NserialsExtra = NserialsExtra & NserialX & " - "
                End If
                If Fis2 And dgv1.Item(7, i).Value <> Nothing Then NserialsExtra &= dgv1.Item(7, i).Value & " - "
                ' Column 10 holds serials separated by "#", and every piece except the last is
                ' written, so "A1#B2#" gives "S/N: A1/ S/N: B2/ ". This is skipped when
                ' PREPARAsERIAL is True.
                If Trim(dgv1.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim paserial() As String = Split(dgv1.Item(10, i).Value, "#")
                    For nn = LBound(paserial) To UBound(paserial) - 1
                        NserialsExtra = NserialsExtra & "S/N: " & paserial(nn) & "/ "
                    Next
                End If
            End If
            ' Price, tax, discount and amount pass through LTmonedaCH with the exchange rate and
            ' currency. All values are written as quoted strings.
            bodyInvoice.Append("{" + Chr(34) + "codigo" + Chr(34) + ":" + Chr(34) + ReemP(dgv1.Item(1, i).Value()) + Chr(34) + "," +
                                Chr(34) + "descripcion" + Chr(34) + ":" + Chr(34) + ReemP(dgv1.Item(2, i).Value()) + Chr(34) + "," + Chr(34) + "comentario" + Chr(34) + ":" + Chr(34) + NserialsExtra + Chr(34) + "," +
                                Chr(34) + "precio" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NPricex, NtipoMOnedaX)) + Chr(34) + "," +
                                Chr(34) + "cantidad" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(Cantx) + Chr(34) + "," +
                                Chr(34) + "tasa" + Chr(34) + ":" + Chr(34) & nctrubutacionx & Chr(34) + "," +
                                Chr(34) + "impuesto" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Nivamount, NtipoMOnedaX)) + Chr(34) + "," +
                                Chr(34) + "descuento" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Ntaxtamont, NtipoMOnedaX)) + Chr(34) + "," +
                                Chr(34) + "exento" + Chr(34) + ":" + Chr(34) + tasaeximida & Chr(34) + "," +
                                Chr(34) + "monto" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NTotMenosDEsc, NtipoMOnedaX)) + Chr(34) & "}")
        Next
        'sersvicios extras
        If NTipoPagoDescuento = 3 Or NTipoPagoDescuento = 7 Then '#descuento por venezolano pasaporte
            ' Adds one exempt service line for Tot_Recargo with quantity 1 and zero tax, joined to
            ' the items with a comma.
            If Tot_Recargo > 0 Then
                RecargoExtra.Append("{" + Chr(34) + "codigo" + Chr(34) + ":" + Chr(34) + "servicio" + Chr(34) + "," + Chr(34) + "descripcion" + Chr(34) + ":" + Chr(34) + ReemP("SERVICIO " & prRec & " ") + Chr(34) + "," + Chr(34) + "comentario" + Chr(34) + ":" + Chr(34) + "Servicios Restaurantes" + Chr(34) + "," +
                                    Chr(34) + "precio" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Tot_Recargo, NtipoMOnedaX)) + Chr(34) + "," + Chr(34) + "cantidad" + Chr(34) + ":" + Chr(34) + "1" + Chr(34) + "," +
                                    Chr(34) + "tasa" + Chr(34) + ":" + Chr(34) + "0.00" + Chr(34) + "," +
                                    Chr(34) + "impuesto" + Chr(34) + ":" + Chr(34) + "0.00" + Chr(34) + "," +
                                    Chr(34) + "descuento" + Chr(34) + ":" + Chr(34) + "0.00" + Chr(34) + "," +
                                    Chr(34) + "exento" + Chr(34) + ":" + Chr(34) + "true" & Chr(34) + "," +
                                    Chr(34) + "monto" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Tot_Recargo, NtipoMOnedaX)) + Chr(34) & "}")
                bodyInvoice.Append("," & RecargoExtra.ToString())
            End If
        End If
        Dim postDtasmds As String = ""
        ' The sendsms member and its trailing comma are spliced in just before "relacionado", so
        ' the member is absent unless the SMS flag is 1.
        If EnviarSmsconFct = 1 Then postDtasmds = Chr(34) + "sendsms" + Chr(34) + ":" + Chr(34) & EnviarSmsconFct & Chr(34) + ","

        'Calculo del total
        Dim TotalBases = BasesImpo(0) + BasesImpo(1) + BasesImpo(2)
        ' Bases 0 to 2 are taxed at Iva1, Iva2 and Iva3, and bases 3 and 4 are exempt. For
        ' example, bases of 100, 0 and 0, an exempt 20, Iva1 of 16 and an IGTF base of 50 give a
        ' tax of 16, an IGTF of 1.5 and a total of 137.5. BasesImpo needs at least five entries.
        Dim ImporteTotal_Gr1 As Double = BasesImpo(0) * Iva1 / 100
        Dim ImporteTotal_Gr2 As Double = BasesImpo(1) * Iva2 / 100
        Dim ImporteTotal_Gr3 As Double = BasesImpo(2) * Iva3 / 100

        Dim basesexentas As Double = BasesImpo(4) + BasesImpo(3)
        Dim TotallDoc As Double = basesexentas + TotalBases + ImporteTotal_Gr1 + ImporteTotal_Gr2 + ImporteTotal_Gr3 + Monto_IGTF

        ' Clears the builder before writing the header. trackingid carries PedNum, and the
        ' subtotal is Nsubtotal minus TotalDevoluciones.
        postData.Length = 0
        postData.Append("{" + Chr(34) + "rif" + Chr(34) + ":" + Chr(34) + RifEmisor + Chr(34) + "," + Chr(34) + "trackingid" + Chr(34) + ":" + Chr(34) & PedNum & Chr(34) + "," + Chr(34) + "nombrecliente" + Chr(34) + ":" + Chr(34) + JsonTexto(clinti) + Chr(34) + "," + Chr(34) + "rifcedulacliente" + Chr(34) + ":" + Chr(34) + RifificfX + Chr(34) + "," +
                        Chr(34) + "emailcliente" + Chr(34) + ":" + Chr(34) + Nemail + Chr(34) + "," + Chr(34) + "idtipocedulacliente" + Chr(34) + ":" + Chr(34) & NTipoCedula & Chr(34) + "," + Chr(34) + "idtipodocumento" + Chr(34) + ":" + Chr(34) & Ntipodoc & Chr(34) + "," + Chr(34) + "direccioncliente" + Chr(34) + ":" + Chr(34) + JsonTexto(Ndireccione) + Chr(34) + "," + Chr(34) +
                        "telefonocliente" + Chr(34) + ":" + Chr(34) + Ntelefcliente + Chr(34) + "," + Chr(34) + "subtotal" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(ntasaCambioMoneda, Nsubtotal - TotalDevoluciones, NtipoMOnedaX), ToMultiplicarCent)) + Chr(34) + "," +
                        Chr(34) + "exento" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, basesexentas, NtipoMOnedaX)) + Chr(34) + "," + Chr(34) + "tasag" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(Iva1) + Chr(34) + "," +
                        Chr(34) + "baseg" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) + Chr(34) + "," + Chr(34) + "impuestog" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, ImporteTotal_Gr1, NtipoMOnedaX)) + Chr(34) + "," +
                        Chr(34) + "tasar" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(Iva2) + Chr(34) + "," + Chr(34) + "baser" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) + Chr(34) + "," +
                        Chr(34) + "impuestor" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, ImporteTotal_Gr2, NtipoMOnedaX)) + Chr(34) + "," + Chr(34) + "tasaa" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(Iva3) + Chr(34) + "," +
                        Chr(34) + "basea" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) + Chr(34) + "," + Chr(34) + "impuestoa" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, ImporteTotal_Gr3, NtipoMOnedaX)) + Chr(34) + ",")
        Dim tasaigtfx = PrepararMontosDBLparaDB(ValorIncremento)
        ' numerointerno carries the padded NroControl. The items and payments built above become
        ' the "cuerpofactura" and "formasdepago" arrays that close the document.
        postData.Append(Chr(34) + "tasaigtf" + Chr(34) + ":" + Chr(34) + tasaigtfx + Chr(34) + "," + Chr(34) + "baseigtf" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) + Chr(34) + "," +
                        Chr(34) + "impuestoigtf" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Monto_IGTF, NtipoMOnedaX)) + Chr(34) + "," + Chr(34) + "total" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TotallDoc, NtipoMOnedaX)) + Chr(34) + "," + Chr(34) + "sendmail" + Chr(34) + ":" + Chr(34) & EnviarEmailconFct & Chr(34) + "," +
                        postDtasmds + Chr(34) + "relacionado" + Chr(34) + ":" + Chr(34) + tipoNCND + Chr(34) + "," + Chr(34) + "sucursal" + Chr(34) + ":" + Chr(34) + Left(nombreSucursal, 10) & Chr(34) + "," + Chr(34) + "direccionsucursal" + Chr(34) + ":" + Chr(34) + Left(direccSucursal, 500) & Chr(34) + "," + Chr(34) + "numerointerno" + Chr(34) + ":" + Chr(34) + NroControl + Chr(34) + "," +
                        Chr(34) + "tasacambio" + Chr(34) + ":" + Chr(34) + PrepararMontosDBLparaDB(My_Formati(ntasaCambioMoneda, 4)) + Chr(34) + "," + Chr(34) + "tipomoneda" + Chr(34) + ":" + Chr(34) & tipoMonedaX & Chr(34) + "," + Chr(34) + "observacion" + Chr(34) + ":" + Chr(34) + vendedorX & Chr(34) + "," + Chr(34) + "cuerpofactura" + Chr(34) + ":" + "[" + bodyInvoice.ToString + "]," +
                        Chr(34) + "formasdepago" + Chr(34) + ":" + "[" + FormasPago.ToString + "]}")


        Dim ipaction As String = ObtenerIPaction(0)
        Dim responseFromServer As String = PostComProcesar(ipaction, postData.ToString, "Bearer " + NovaToken)
        ' On rejection the reserved number is released with the letter matching Idtipoc, the same
        ' letter used to reserve it. The Nrft test is always true here because of the guard at the
        ' top.
        If AdministraResultadoCL(responseFromServer) = True Then
            Mensaje11 = "201|" + LocalAnswer
        Else
            Mensaje11 = "199|" + LocalAnswer
            If Idtipoc = 1 Then
                If Nrft = "0" Then DisminuirNumbers("b"c)
            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then DisminuirNumbers("c"c)
            ElseIf Idtipoc = 3 Then
                If Nrft = "0" Then DisminuirNumbers("q"c)
            ElseIf Idtipoc = 4 Then
                If Nrft = "0" Then DisminuirNumbers("d"c)
            Else
                If Nrft = "0" Then DisminuirNumbers("a"c)
            End If
        End If
        Return Mensaje11
    End Function

End Class
