' Connects the sales documents to a remote electronic-invoicing web service. It reads credentials
' and options from a local configuration file, keeps a bearer token in memory and in a second
' local file, builds JSON request bodies by string concatenation and posts them over HTTP.
' Invoices, notes and guides each take a number from a counter before sending and give it back
' when the service rejects the document. Most request methods first load the configuration when
' UrlLink is empty and call ObtenerTokenValid when no token is cached. Replies travel as
' "code|body" strings from PostComProcesar to AdministraResultadoLoc or
' AdministraResultadoRetencion, which leave a pipe-separated summary in LocalAnswer for the caller
' to prefix with 201 or 199.
Imports System.IO

Public Class FctDig_Serdimpre
    Private RifEmisor As String = RifEmpresa.ToString
    ''' <summary>
    ''' Bearer token shared by the request methods. An empty string means no token is loaded yet,
    ''' and that is what makes ObtenerTokenValid read the token file and, if needed, log in again.
    ''' </summary>
    Private KeyTokenTemp As String
    ''' <summary>
    ''' Expiry text of the cached token, as returned by the login reply and stored in the token
    ''' file. ValidodoXfecha converts it with the current culture, so a value that cannot be
    ''' converted counts as expired.
    ''' </summary>
    Private DateExpireToken As String
    Private SucursalName As String
    ''' <summary>
    ''' Login user and password, from fields 0 and 1 of the configuration record. ObtenerTokenValid
    ''' reloads the configuration whenever the user is still empty.
    ''' </summary>
    Private UserHerePlatform As String
    Private PassHerePlatform As String
    Private strongIdTemp As String
    Private strongIdSeries As String
    Private plantillaIdTemp As String
    Private plantillaId As String
    ''' <summary>
    ''' Set by AbrirConfLocal from configuration field 3: 1 when the saved choice equals the e-mail
    ''' option text offered by ListarConfOptions, otherwise 0.
    ''' </summary>
    Private EnviarEmailconFct As Byte
    Private EnviarSmsconFct As Byte
    ''' <summary>
    ''' Set by AbrirConfLocal from configuration field 4: True only when the saved choice equals the
    ''' items option text offered by ListarConfOptions.
    ''' </summary>
    Private ItemsDeatails As Boolean
    ''' <summary>
    ''' Base address from configuration field 19. Each endpoint path used here is appended directly
    ''' to it, so the stored value has to end with a slash.
    ''' </summary>
    Private UrlLink As String
    ''' <summary>
    ''' Only handed out by GetLinkDefault; the request methods build their addresses from UrlLink
    ''' instead.
    ''' </summary>
    Dim llinkkDefault As String = "https://d3xdtest.serdimpre.com/"
    ''' <summary>
    ''' Pipe-separated summary written by AdministraResultadoLoc or AdministraResultadoRetencion and
    ''' read by the caller right after that call. Two document submissions must therefore not run
    ''' interleaved on one instance.
    ''' </summary>
    Private LocalAnswer As String = ""

    ''' <summary>
    ''' A True result means either a cached token whose expiry is still in the future or a
    ''' successful fresh login; no other request is made to the service.
    ''' </summary>
    Friend Function CheckConnectionion() As Boolean
        Return ObtenerTokenValid()
    End Function

    ''' <summary>
    ''' Returns "201|body" when the HTTP status is 200, "code|body" for any other status that still
    ''' produces a response, and an empty string when anything throws. WebRequest raises a
    ''' WebException for error statuses such as 401 or 500, so those come back as "" rather than
    ''' with their code.
    ''' </summary>
    Friend Function GETComProcesar(laadressStr As String, TokenBearer As String) As String
        Try
            Dim adressStr As String = laadressStr
            Dim sbL1 As New System.Text.StringBuilder
            sbL1.Clear()
            Dim request As Net.WebRequest = Net.WebRequest.Create(adressStr)
            request.Method = "GET"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            'Getting Response 
            Dim response As Net.WebResponse = request.GetResponse()
            Dim Rspta_S As String = ""
            ' StatusCode is an enumeration, so converting it to Integer gives the numeric code,
            ' for example 200 or 204.
            Dim statusCode As Integer = CType(response, System.Net.HttpWebResponse).StatusCode
            Dim reader As New IO.StreamReader(response.GetResponseStream)
            Dim json As String = reader.ReadToEnd()
            response.Close()
            ' A genuine 201 reply also gets the prefix 201 through the Else branch, so callers
            ' treat 200 and 201 alike as success.
            If statusCode = 200 Then
                Rspta_S = "201|" & json
            Else
                Rspta_S = statusCode & "|" & json
            End If
            Return Rspta_S
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Fetches the service's control summary with a GET and shows its "response" value in a message
    ''' box. Returns True only when the reply has prefix 201 and its JSON has "success" true; a
    ''' parse or conversion failure returns False through the Catch.
    ''' </summary>
    Private Function ObtenerCorrelativos() As Boolean
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        Dim ValueRead = False
        Dim ParamAnsw As String = "199|Error no Identificado"
        Dim sbL1 As New System.Text.StringBuilder
        sbL1.Clear()
        ' A token is requested only when none is cached; a cached token is sent without rechecking
        ' its expiry here.
        If KeyTokenTemp = "" Then
            ObtenerTokenValid()
        End If
        Dim adressStr As String = UrlLink & "API/ResumenControles"
        Dim ResultadoGet = GETComProcesar(adressStr, KeyTokenTemp)


        '.{"success":true,"message":null,"response":"Operación Exitosa"}
        Dim vecAR62() As String = Split(ResultadoGet & "|", "|")

        Try
            If vecAR62(0) = "201" Then
                Dim jsonTexto As String = vecAR62(1)
                Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
                Dim jsonConvert As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonTexto)
                Dim IsSuccess As Boolean = False
                If jsonConvert.ContainsKey("success") Then
                    ' JavaScriptSerializer returns JSON booleans boxed as Object; a value that
                    ' cannot convert to Boolean throws here and the Catch returns False.
                    IsSuccess = jsonConvert("success")
                End If
                If IsSuccess Then
                    Dim ResultadoInternoSTR As String = "No Determinados aun"
                    If jsonConvert.ContainsKey("response") Then
                        ResultadoInternoSTR = jsonConvert("response")
                    End If
                    MsgBox("Correlativos y Datos: " & ResultadoInternoSTR, MsgBoxStyle.Information, "Respuesta Satisfactoria")
                    ValueRead = True

                End If
            End If
            Return ValueRead
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function CheckCorrelativos() As Boolean
        Return ObtenerCorrelativos()
    End Function

    Friend Function GetLinkDefault() As String
        Return llinkkDefault
    End Function
    ''' <summary>
    ''' Returns the whole configuration file below RutaMain and EmpFolder with its lines joined and
    ''' no separator, so line breaks vanish and AbrirConfLocal sees one "||"-separated record. A
    ''' missing file or any read error gives an empty string.
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim RutanewComppp = RutaMain.ToString & EmpFolder & "Servicios\confSerdinpre_Key.dll"
        Try
            If My.Computer.FileSystem.FileExists(RutanewComppp) = False Then
                Return ""
            End If
            Dim XDRes_infor As String = ""
            ' File number 1 is also used by Save_ConfDfacture and Save_TokenLokal; it must be
            ' closed before another of these opens it, which is why both the normal and the Catch
            ' path call FileClose(1).
            FileOpen(1, RutanewComppp, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(1)
                XDRes_infor = XDRes_infor & LineInput(1)
            Loop
            FileClose(1)
            Return XDRes_infor
        Catch ex As Exception
            FileClose(1)
            Return ""

        End Try
    End Function
    ''' <summary>
    ''' Replaces the configuration file with toprint plus the line break PrintLine adds;
    ''' OpenConfDfacture drops that break again when it joins lines. Any IO error, such as a missing
    ''' Servicios folder, returns False.
    ''' </summary>
    Public Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim RutanewComppp = RutaMain.ToString & EmpFolder & "Servicios\confSerdinpre_Key.dll"
        Try
            FileOpen(1, RutanewComppp, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Labels the shared configuration form for this service. The combo texts added here are the
    ''' exact strings AbrirConfLocal compares with fields 3 and 4 of the saved record, so changing
    ''' either side alone switches both options off.
    ''' </summary>
    Friend Sub ListarConfOptions()
        Fact_digi_config.Lbldet1.Text = "Usuario"
        Fact_digi_config.Lbldet2.Text = "Contraseña"

        Fact_digi_config.Lbldet3.Text = "Nombre Sucursal"
        Fact_digi_config.Lbldet3Ext.Text = ""
        Fact_digi_config.Lbldet4Ext.Text = "URL del Servicio"
        Fact_digi_config.Lbldet4.Text = "Opciones de Envío Email"
        Fact_digi_config.CmbM1.Items.Clear()
        Fact_digi_config.CmbM1.Items.Add("Enviar Email al cliente")
        Fact_digi_config.CmbM1.Items.Add("No Enviar Email al cliente")
        Fact_digi_config.Lbldet5.Text = "Detalle de Items"
        Fact_digi_config.CmbM2.Items.Clear()
        Fact_digi_config.CmbM2.Items.Add("Enviar Items del documento")
        Fact_digi_config.CmbM2.Items.Add("No Enviar Items del documento")

    End Sub

    Friend Function AnularInvoice(ByVal NroControl As String) As String
        Dim Resultado = "Error de proceso de facturaçión al recuperar el numero de Documento"
        If KeyTokenTemp = "" Then
            AbrirConfLocal()
        End If
        Dim ParamAnsw As String = "199|Error no Identificado"
        Dim sbL1 As New System.Text.StringBuilder
        sbL1.Clear()
        ' NroControl is placed into the JSON text without escaping, so it must not contain a quote
        ' or a backslash.
        sbL1.Append("{""Control"":""" & NroControl & """}")
        Dim adressStr As String = ""
        Dim ResultadoPost As String = PostComProcesar(adressStr, sbL1.ToString, KeyTokenTemp)
        ' The result has the same shape as the document-emission methods: "201|" or "199|"
        ' followed by LocalAnswer.
        If AdministraResultadoLoc(ResultadoPost) Then
            ParamAnsw = "201|" & LocalAnswer
        Else
            ParamAnsw = "199|" & LocalAnswer
        End If
        Return ParamAnsw
    End Function

    ''' <summary>
    ''' Asks the service to notify a document by e-mail and returns "message|true" or
    ''' "message|false", with the flag after the text, unlike the "code|text" replies of the other
    ''' methods. Success means the last string in response.information equals the queueing message
    ''' exactly; any other text, a missing list or a parse error gives false.
    ''' </summary>
    Friend Function EnviarEmailInvoice(ByVal ntipodoc As String, ByVal nnumber As String, ByVal emailstr As String) As String
        Dim ParamAnsw As String = "199|Error no Identificado"
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If KeyTokenTemp = "" Then
            ObtenerTokenValid()
        End If
        ' Internal type codes map to the service's: "NCD" to "NC", "NDB" to "ND", and every other
        ' value, an unknown one included, to "FA".
        Dim tdoc As String = "FA"
        If ntipodoc = "NCD" Then
            tdoc = "NC"
        ElseIf ntipodoc = "NDB" Then
            tdoc = "ND"
        End If
        Dim sbL1 As New System.Text.StringBuilder
        sbL1.Clear()
        ' nnumber goes in unquoted as a JSON number, so it must be numeric text; emailstr becomes
        ' a one-element array, so several addresses in it are sent as one string.
        sbL1.Append("{""serie"":""0"",""documenttype"":""" & tdoc & """,""number"":" & nnumber & ",""emails"":[""" & emailstr & """]}")
        Dim adressStr As String = UrlLink & "documents/notified"
        Dim ResultadoPost As String = PostComProcesar(adressStr, sbL1.ToString, KeyTokenTemp)
        '.{"success":true,"message":null,"response":{"information":["Documento encolado para notificación"]}}
        Dim vecAR62() As String = Split(ResultadoPost & "|", "|")

        Dim ValorOpt = ""
        Try
            If vecAR62(0) = "201" Then
                Dim jsonTexto As String = vecAR62(1)
                Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
                Dim jsonConvert As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonTexto)
                Dim InformacTAg As ArrayList
                Dim RespuestaTag As Dictionary(Of String, Object) = Nothing
                If jsonConvert.ContainsKey("response") Then
                    RespuestaTag = TryCast(jsonConvert("response"), Dictionary(Of String, Object))
                End If
                If RespuestaTag IsNot Nothing AndAlso RespuestaTag.ContainsKey("information") Then
                    InformacTAg = RespuestaTag("information")
                    ' Each entry of the ArrayList is converted to String and only the last one
                    ' remains in ValorOpt, so a reply with several messages is judged by its final
                    ' entry.
                    For Each meses As String In InformacTAg
                        ValorOpt = meses
                    Next
                End If
            End If
            Dim destinoRetorno = "Error el anviar correo|false"
            If ValorOpt = "Documento encolado para notificación" Then
                destinoRetorno = ValorOpt & "|true"
            End If
            Return destinoRetorno
        Catch ex As Exception
            Return "Error el enviar correo|false"
        End Try

    End Function

    ''' <summary>
    ''' Turns a "code|body" reply into a Boolean and leaves the details in LocalAnswer. With prefix
    ''' 201 and "status" true it returns True and LocalAnswer becomes
    ''' "true|null|nroControl||nroDocumento|documentoTipo": control 2492, document 15 and type FA
    ''' give "true|null|2492||15|FA". With "status" false the service message is shown and stored;
    ''' any other prefix, such as 199 from a failed POST, shows a generic error. Deserialize errors
    ''' are not caught here and reach the caller.
    ''' </summary>
    Friend Function AdministraResultadoLoc(ByVal errltexto As String) As Boolean
        ' Default summary, kept only when errltexto is empty; every other path overwrites it.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        Dim ValueRead = False
        If errltexto = "" Then
            Return False
        End If
        Dim vecAR As String()
        Dim vecAR1 As String()
        ' The extra pipe guarantees vecAR(1) exists, so a bare "199" still yields vecAR(1) = "".
        vecAR = Split(errltexto & "|", "|")
        vecAR1 = Split(Replace(Replace((vecAR(1) & StrDup(8, ",")), "{", ""), "}", ""), ",")

        Dim VervbTest As Boolean = True
        If (vecAR(0) = "201") Then
            Dim jsonTexto As String = vecAR(1)
            Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
            Dim jsonConvert As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonTexto)
            '{"status":true,"message":null,"resultado":{"boletaId":8756,"nroControl":2492,"namePlantilla":"SandboxFA"}}
            Dim IsSuccess As Boolean = False
            If jsonConvert.ContainsKey("status") Then
                ' A missing "status" key counts as failure; the "success" key read by the login
                ' and summary calls is not consulted here.
                IsSuccess = jsonConvert("status")
            End If

            Dim ResultadoInternoSTR As Dictionary(Of String, Object) = Nothing
            Dim CodedePlantilla = ""
            Dim nrocontrolf = ""
            Dim IsPrintedANd = "false"
            Dim ParaAntentica = ""
            Dim ValorQRAntent = ""
            Dim tipoDoc = ""

            If IsSuccess Then
                If jsonConvert.ContainsKey("resultado") Then
                    ResultadoInternoSTR = TryCast(jsonConvert("resultado"), Dictionary(Of String, Object))
                End If
                ' Each of the three keys is optional: a missing one leaves its field in
                ' LocalAnswer empty, and ToString accepts numbers as well as strings.
                If ResultadoInternoSTR IsNot Nothing Then
                    If ResultadoInternoSTR.ContainsKey("nroDocumento") Then
                        CodedePlantilla = ResultadoInternoSTR("nroDocumento").ToString
                    End If
                    If ResultadoInternoSTR.ContainsKey("nroControl") Then
                        nrocontrolf = ResultadoInternoSTR("nroControl").ToString

                    End If
                    If ResultadoInternoSTR.ContainsKey("documentoTipo") Then
                        tipoDoc = ResultadoInternoSTR("documentoTipo").ToString

                    End If

                End If
                ' Success is reported even when "resultado" is missing or is not an object; the
                ' fields after "null" are then empty.
                IsPrintedANd = "true"
                LocalAnswer = IsPrintedANd & "|null|" & nrocontrolf & "|" & ValorQRAntent & "|" & CodedePlantilla & "|" & tipoDoc
                Return True
            End If
            Dim ErrorMsgSTR As String = ""
            If jsonConvert.ContainsKey("message") Then
                ErrorMsgSTR = jsonConvert("message")
            End If
            ' The message box blocks until dismissed; afterwards LocalAnswer carries the same
            ' message in its third field, as in "false||message|||0".
            MsgBox(ErrorMsgSTR, MsgBoxStyle.Exclamation, "Error al procesar Documento")

            LocalAnswer = IsPrintedANd & "|" & ParaAntentica & "|" & ErrorMsgSTR & "|" & ValorQRAntent & "|" & ValorQRAntent & "|" & "0"
            Return False
        Else
            If VervbTest Then
                ' True concatenates as the text "True", so this summary reads
                ' "false||True|error|sucesos|0"; the raw reply, for example the "199|..." text
                ' from PostComProcesar, is not kept.
                LocalAnswer = "false||" & True & "|" & "error|" & "sucesos" & "|" & "0"

                MsgBox("Error ", MsgBoxStyle.Exclamation, "Resultado con Errores")
                Return False
            Else

            End If
        End If

        Return ValueRead
    End Function


    ''' <summary>
    ''' Parses withholding replies with the same rules and the same LocalAnswer layout as
    ''' AdministraResultadoLoc. ProcesarRetencion calls this one, so a change to the reply format
    ''' has to be made in both methods.
    ''' </summary>
    Friend Function AdministraResultadoRetencion(ByVal errltexto As String) As Boolean
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        Dim ValueRead = False
        If errltexto = "" Then
            Return False
        End If
        Dim vecAR As String()
        Dim vecAR1 As String()
        vecAR = Split(errltexto & "|", "|")
        vecAR1 = Split(Replace(Replace((vecAR(1) & StrDup(8, ",")), "{", ""), "}", ""), ",")

        Dim VervbTest As Boolean = True
        If (vecAR(0) = "201") Then
            Dim jsonTexto As String = vecAR(1)
            Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
            Dim jsonConvert As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonTexto)
            '{"status":true,"message":null,"resultado":{"boletaId":8756,"nroControl":2492,"namePlantilla":"SandboxFA"}}
            Dim IsSuccess As Boolean = False
            If jsonConvert.ContainsKey("status") Then
                IsSuccess = jsonConvert("status")
            End If

            Dim ResultadoInternoSTR As Dictionary(Of String, Object) = Nothing
            Dim CodedePlantilla = ""
            Dim nrocontrolf = ""
            Dim IsPrintedANd = "false"
            Dim ParaAntentica = ""
            Dim ValorQRAntent = ""
            Dim tipoDoc = ""

            If IsSuccess Then
                If jsonConvert.ContainsKey("resultado") Then
                    ResultadoInternoSTR = TryCast(jsonConvert("resultado"), Dictionary(Of String, Object))
                End If
                If ResultadoInternoSTR IsNot Nothing Then
                    If ResultadoInternoSTR.ContainsKey("nroDocumento") Then
                        CodedePlantilla = ResultadoInternoSTR("nroDocumento").ToString
                    End If
                    If ResultadoInternoSTR.ContainsKey("nroControl") Then
                        nrocontrolf = ResultadoInternoSTR("nroControl").ToString

                    End If
                    If ResultadoInternoSTR.ContainsKey("documentoTipo") Then
                        tipoDoc = ResultadoInternoSTR("documentoTipo").ToString

                    End If

                End If
                IsPrintedANd = "true"
                LocalAnswer = IsPrintedANd & "|null|" & nrocontrolf & "|" & ValorQRAntent & "|" & CodedePlantilla & "|" & tipoDoc
                Return True
            End If
            Dim ErrorMsgSTR As String = ""
            If jsonConvert.ContainsKey("message") Then
                ErrorMsgSTR = jsonConvert("message")
            End If
            MsgBox(ErrorMsgSTR, MsgBoxStyle.Exclamation, "Error al procesar Documento")

            LocalAnswer = IsPrintedANd & "|" & ParaAntentica & "|" & ErrorMsgSTR & "|" & ValorQRAntent & "|" & ValorQRAntent & "|" & "0"
            Return False
        Else
            If VervbTest Then
                LocalAnswer = "false||" & True & "|" & "error|" & "sucesos" & "|" & "0"

                MsgBox("Error ", MsgBoxStyle.Exclamation, "Resultado con Errores")
                Return False
            Else

            End If
        End If

        Return ValueRead
    End Function
    ''' <summary>
    ''' Posts paramSTR as UTF-8 JSON with a bearer header. Returns "201|body" for status 200,
    ''' "code|body" for other statuses that produce a response, and "199|number description" when
    ''' anything throws, including the WebException raised for error statuses. An empty TokenBearer
    ''' still sends the header, as "Bearer " with nothing after it.
    ''' </summary>
    Private Function PostComProcesar(laadressStr As String, paramSTR As String, TokenBearer As String) As String
        Try
            Dim adressStr As String = laadressStr
            'Implementing Rest 
            Dim request As Net.WebRequest = Net.WebRequest.Create(adressStr)

            request.Method = "POST"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            Dim postData As String = New String(paramSTR)
            Dim encoding As New System.Text.UTF8Encoding
            ' The body is sent as UTF-8 bytes, so accented text takes more bytes than characters;
            ' the Using block closes the request stream before GetResponse, which WebRequest
            ' requires before it completes the request.
            Dim byteData() As Byte = encoding.GetBytes(postData)
            'Getting Stream object 
            Using newStream As IO.Stream = request.GetRequestStream()
                'Writing Byte of Data inside the Stream 
                newStream.Write(byteData, 0, byteData.Length)
            End Using
            'Getting Response 
            Dim response As Net.WebResponse = request.GetResponse()
            Dim Rspta_S As String = ""
            Dim statusCode As Integer = CType(response, System.Net.HttpWebResponse).StatusCode
            Dim reader As New IO.StreamReader(response.GetResponseStream)

            Dim json As String = reader.ReadToEnd()
            response.Close()
            If statusCode = 200 Then
                Rspta_S = "201|" & json
            Else
                Rspta_S = statusCode & "|" & json
            End If
            Return Rspta_S
        Catch ex As Exception
            ' The 401 test matches the exact localized framework message. When it matches on a
            ' request that carries a token, a new token is fetched, but this request is not
            ' repeated, so the caller still receives 199.
            If TokenBearer <> "" AndAlso Err.Description = "Error en el servidor remoto: (401) No autorizado." Then
                ObtenerTokenValid()
            End If
            ' Err.Number and Err.Description describe the exception just caught; the caller's
            ' parser treats any 199 prefix as a generic failure and does not keep this text.
            Return "199|" & Err.Number & " " & (Err.Description)
        End Try

    End Function
    ''' <summary>
    ''' Splits the joined configuration on "||" and copies fields into the instance: 0 user, 1
    ''' password, 2 series, 3 and 4 the two combo choices, 17 branch name, 19 base address. Fewer
    ''' than nine fields returns False with nothing set. With nine to nineteen fields the read of
    ''' field 17 or 19 throws partway, leaving the earlier fields set, and the method returns False.
    ''' A missing or empty file gives one field and returns False.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            Dim ResultadooO As String = OpenConfDfacture()
            Dim VecCaru() As String = Split(ResultadooO, "||")
            If UBound(VecCaru) < 8 Then
                Return False
            End If
            UserHerePlatform = VecCaru(0)
            PassHerePlatform = VecCaru(1)
            ' Val keeps only a leading number and the result is stored back as text, so "007"
            ' becomes "7" and "A12" becomes "0".
            strongIdSeries = Val(VecCaru(2))
            SucursalName = VecCaru(17)
            UrlLink = VecCaru(19)

            EnviarEmailconFct = 0
            ' Exact comparison with the combo texts from ListarConfOptions; any other value, an
            ' empty field included, means the option is off.
            If VecCaru(3) = "Enviar Email al cliente" Then
                EnviarEmailconFct = 1
            End If
            ItemsDeatails = False
            If VecCaru(4) = "Enviar Items del documento" Then
                ItemsDeatails = True
            End If

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the identity-type letter from the first character: "J123456789" gives "J", a value
    ''' starting with a digit such as "12345678" gives "V", and an empty string gives "". Any other
    ''' first character, a space or hyphen included, is returned as it is.
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ByVal ndato As String) As String
        Dim CHarSTR As String = Microsoft.VisualBasic.Left(ndato, 1)
        If IsNumeric(CHarSTR) Then
            CHarSTR = "V"
        End If
        Return CHarSTR
    End Function

    ''' <summary>
    ''' Returns True without a network call when a token is cached and its expiry lies in the
    ''' future; otherwise it logs in with the configured user and password and stores the new token
    ''' in memory and in the token file. The configuration is loaded before the login because the
    ''' address is built from UrlLink. A reply that is not 201, lacks "success" true or cannot be
    ''' parsed returns False, and the previous token stays in KeyTokenTemp.
    ''' </summary>
    Private Function ObtenerTokenValid() As Boolean
        ' The token file is read only while memory holds no token, so once loaded, the file is not
        ' read again by this instance.
        If KeyTokenTemp = "" Then
            Open_TokenLokal()
        End If
        Dim ValueRead As Boolean = False

        If KeyTokenTemp <> "" Then
            If ValidodoXfecha(DateExpireToken) = True Then
                ValueRead = True
            Else
                ValueRead = False
            End If
        End If

        If UserHerePlatform = "" Then
            AbrirConfLocal()
        End If
        If ValueRead Then
            Return True
        End If
        Dim armemail As New Correo
        Dim sbL1 As New System.Text.StringBuilder
        sbL1.Clear()
        sbL1.Append("{""Usuario"":""" & UserHerePlatform & """,""Clave"":""" & PassHerePlatform & """}")
        Dim adressStr As String = UrlLink & "API/Autenticacion"
        ' The empty bearer argument matters: PostComProcesar only calls back into this method on a
        ' 401 when a token was passed, so a rejected login cannot recurse.
        Dim ResultadoPost As String = PostComProcesar(adressStr, sbL1.ToString, "")
        Dim vecAR62() As String = Split(ResultadoPost & "|", "|")


        Dim VervbTest As Boolean = False
        Try
            If vecAR62(0) = "201" Then
                Dim jsonTexto As String = vecAR62(1).Trim
                Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
                Dim jsonConvert As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonTexto)
                Dim IsSuccess As Boolean = False
                If jsonConvert.ContainsKey("success") Then
                    IsSuccess = jsonConvert("success")
                End If
                If IsSuccess Then
                    ' If "success" is true but "token" is missing, KeyTokenTemp keeps its previous
                    ' value and that value is saved together with the new expiry.
                    If jsonConvert.ContainsKey("token") Then
                        KeyTokenTemp = jsonConvert("token")
                    End If
                    DateExpireToken = ""
                    If jsonConvert.ContainsKey("expiry_Time") Then
                        DateExpireToken = jsonConvert("expiry_Time")
                    End If

                    ' Only the token and expiry are persisted; the last two fields of the token
                    ' line are written empty.
                    Save_TokenLokal(KeyTokenTemp, DateExpireToken, "", "")
                    VervbTest = True
                End If
            End If
            Return VervbTest
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Writes one line "N|token|expiry|id|template" under RutaLocal, replacing earlier content;
    ''' Open_TokenLokal reads fields 1 and 2 back. A token or expiry containing a pipe would shift
    ''' those fields when read.
    ''' </summary>
    Private Function Save_TokenLokal(ByVal toprint As String, ByVal Ndatel As String, ByVal NnombreStrongID As String, ByVal NamePLantilla As String) As Boolean
        Dim RutanewComppp = RutaLocal.ToString & EmpFolder & "Servicios\LocltokSerdimpre.dll"
        Try
            FileOpen(1, RutanewComppp, OpenMode.Output)
            PrintLine(1, "N|" & toprint & "|" & Ndatel & "|" & NnombreStrongID & "|" & NamePLantilla)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the token and expiry saved by Save_TokenLokal into memory without checking them;
    ''' ValidodoXfecha decides later whether they can be used. Returns False only when the file is
    ''' missing or reading fails.
    ''' </summary>
    Private Function Open_TokenLokal() As Boolean
        Dim RutanewComppp = RutaLocal.ToString & EmpFolder & "Servicios\LocltokSerdimpre.dll"
        '  N TOKEN|DATE|IDstrong
        If My.Computer.FileSystem.FileExists(RutanewComppp) = False Then
            Return False
        End If
        Try
            Dim lectura As IO.StreamReader
            Dim linea As String = ""
            Dim limpia As String = ""
            lectura = New IO.StreamReader(RutanewComppp, System.Text.Encoding.UTF8)
            Do
                linea = lectura.ReadLine  'Leer una linea entera
                If linea IsNot Nothing Then
                    limpia = limpia & linea
                End If
            Loop While linea IsNot Nothing
            lectura.Close() 'Cerrar el StreamReader
            lectura.Dispose()
            ' Lines are joined without separators and two pipes are appended so indexes 1 and 2
            ' always exist: an empty file gives an empty token and expiry, while "N|abc|x||" gives
            ' token "abc" and expiry "x".
            Dim vecARs() As String = Split(limpia & StrDup(2, "|"), "|")
            KeyTokenTemp = vecARs(1)
            DateExpireToken = vecARs(2)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Counts the text as valid only when it converts to a DateTime strictly later than the local
    ''' clock; empty or unconvertible text, or an expiry equal to now, returns False. For an expiry
    ''' one hour ahead, Compare(now, expiry) is negative and the result is True. The implicit
    ''' conversion follows the current culture.
    ''' </summary>
    Public Function ValidodoXfecha(ByVal ndatel As String) As Boolean
        Dim ValuRead = True
        Dim datexpir As DateTime
        If ndatel = "" Then
            Return False
        End If
        Try
            datexpir = ndatel
            Dim NowDte As DateTime = DateTime.Now
            Dim DiaComp As Integer = DateTime.Compare(NowDte, datexpir)
            If DiaComp < 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Routes by Idtipoc: 3 and 4 go to ProcesaGuiaDespacho, every other value to
    ''' ProcesaDocInvoice, and either reply is returned unchanged. For guides the parameters are
    ''' reused by position: vendedor, Transporte, CajasBul and MensajeNuevo become origin name,
    ''' origin address, destination name and destination address, and the reason is fixed text. The
    ''' third-party client name and ID are not passed to guides.
    ''' </summary>
    Friend Function ProcesaInvoice(ByVal Idtipoc As Int16, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Nserie As String,
     ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
     ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String,
   ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String,
   ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String, ByVal PedNum As Integer,
   ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NroCtrlDev As String,
   ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ByVal ntasaCambioMoneda As Double) As String

        Dim ResultadoInfo As String = ""
        If Idtipoc = 3 Or Idtipoc = 4 Then
            Dim VendedorSTR As String = vendedor
            Dim TransporteSTR As String = Transporte
            Dim CajasBulSTR As String = CajasBul
            Dim ConceptoSTR As String = MensajeNuevo
            Dim MotivoT As String = "Tralado entre Ubicaciones"
            ResultadoInfo = ProcesaGuiaDespacho(Idtipoc, Nrft, NrofctAfectada, det_Pago, Nserie,
                Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec,
                Tot_Recargo, Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail,
                FechaEmite, FechaVence, VendedorSTR, TransporteSTR, CajasBulSTR, ConceptoSTR, MotivoT, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum,
                BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)

        Else
            ResultadoInfo = ProcesaDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Nserie,
                Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec,
                Tot_Recargo, Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail,
                clintiTerceros, ciiTerceros, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum,
                BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)
        End If
        Return ResultadoInfo
    End Function

    ''' <summary>
    ''' Builds a withholding voucher from supplier data and one grid row per withheld document,
    ''' posts it to API/EmitirDocumento and returns "201|" or "199|" followed by LocalAnswer from
    ''' AdministraResultadoRetencion. An empty e-mail is refused before any file or network access.
    ''' No document counter is taken, so nothing is given back on failure.
    ''' </summary>
    Friend Function ProcesarRetencion(ByVal IdtipoRetencion As Byte, ByVal TotalMontoGlobalDoc As Double, ByVal TotalExentoDoc As Double,
        ByVal TotalPercibidoDoc As Double, ByVal TotalBaseImpoDoc As Double, ByVal TotalTaxDoc As Double, ByVal TotalTaxRetenidoDoc As Double,
        ByVal Cii As String, ByVal nameProveedor As String, ByVal Ndireccione As String, ByVal Ntelef As String, ByVal Nemail As String,
        ByVal NroComprobanteReten As String, ByVal FechaEmite As String, ByVal FechaComprobante As String, ByVal MesFiscal As String,
        ByVal AnnioFiscal As String, ByVal NtasaCambio As Double, ByVal Obji As Object) As String
        Dim ParamAnsw As String = "199|Error no Identificado"

        If Nemail = "" Then
            Return "199|Es necesario un correo válido"
        End If
        Dim Resultado = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim JsonSTR As String = ""
        Dim Procesado As String = ""
        Dim tdoc = "1" 'Nombre de documento usado
        Dim Nserie As String = ""
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If KeyTokenTemp = "" Then
            ObtenerTokenValid()
        End If


        ' The voucher date comes from FechaEmite and the clock from the main form's hour label;
        ' both are converted with the current culture, and a value that does not convert throws
        ' out of this method. The T in the format string is copied literally.
        Dim fechaEmite1 As DateTime = FechaEmite
        Dim horalocal1 As DateTime = Main.lblhora.Text
        Dim nuevaFecha As DateTime = New DateTime(fechaEmite1.Year, fechaEmite1.Month, fechaEmite1.Day,
            horalocal1.Hour, horalocal1.Minute, horalocal1.Second)
        Dim stringFECH1 As String = nuevaFecha.ToString("yyyy-MM-ddTHH:mm:ss")


        '{
        'fechaComprobante: "2025-02-11T12:25:52.382Z",
        'numComprobante: "string",
        'razonSocialSujeto: "string",
        'typeIdSujeto: "string",
        'identificationSujeto: "string",
        'direccionSujeto: "string",
        'telefonoSujeto: "string",
        'correoSujeto: "string",
        'responsable: "2025-02-11T12:25:52.382Z",
        'tipo: "1",
        'serie: "string",
        'uniTributaria: 4304,
        'documentosRetenidos: [
        '{"fecha":"2025-2-11T12:7:12.651","numControl":"string","numDocumento":"string","numDocumentoAfectado":"string","tipo":"1","totalBaseDocumento":1,"totalIvaDocumento":1,"base":1,"totalDoc":1,"detailsAlicuotaDocumentos":[{"base":1,"iva":1,"tipoAlicuota":1,"total":1} ],"detailsCodeIslrDocumentos":[{"codigo":1,"baseISLR":1,"porcentaje":1,"retenido":1,"sustraendo":1,"sujeto":1} ],"exento":1,"porcentajeIvaRetenido":1,"montoIvaRetenido":1} ],
        'sustraendoJuridico: true }
        Dim CodTypeID = GetTipoCedulaCustomer(Cii)
        Dim strRifCli = Cii
        ' A leading letter is stripped here and sent separately as typeIdSujeto: "J123456789"
        ' becomes type "J" and number "123456789", while "123456789" keeps all digits with type
        ' "V".
        If strRifCli <> "" AndAlso Not IsNumeric(strRifCli.Substring(0, 1)) Then
            strRifCli = strRifCli.Substring(1, (strRifCli.Length - 1))
        End If
        Dim TipoSTR As String = "1"
        Dim sbPostLoc As New System.Text.StringBuilder
        sbPostLoc.Clear()

        ' Text values are concatenated into the JSON without escaping, so names, addresses and
        ' e-mails must not contain quotes. responsable gets the same date string as
        ' fechaComprobante, and uniTributaria is sent as a quoted string.
        sbPostLoc.Append("{""fechaComprobante"":""" & stringFECH1 & """,""numComprobante"":""" & NroComprobanteReten & """,""razonSocialSujeto"":""" _
            & nameProveedor & """,""typeIdSujeto"":""" & CodTypeID & """,""identificationSujeto"":""" & strRifCli & """,""direccionSujeto"":""" & Ndireccione _
            & """,""telefonoSujeto"":""" & Ntelef & """,""correoSujeto"":""" & Nemail & """,""responsable"":""" & stringFECH1 & """,""tipo"":""" & TipoSTR _
            & """,""serie"":""" & "" & """,""uniTributaria"":""" & PrepararMontosDBLparaDB(Unidadtributaria) & """,""documentosRetenidos"": [")
        Dim principal1GRid As DataGridView = Obji


        ' A comma is added before every row after the first, so the array entries stay separated.
        For FilCodI As Integer = 0 To (principal1GRid.Rows.Count - 1)
            If FilCodI > 0 Then
                sbPostLoc.Append(",")
            End If
            If IdtipoRetencion = 1 Then
                Dim baseRetenido As Double = principal1GRid.Item(24, FilCodI).Value
                Dim totalBaseDocumentoDbl As Double = 0
                Dim totalIvaDocumentoDbl As Double = 0
                Dim ibasePercepcionDbl As Double = principal1GRid.Item(8, FilCodI).Value  'Base Percepción
                Dim ttotaRetencionDbl As Double = principal1GRid.Item(25, FilCodI).Value  'Tot. Retención
                Dim baseRetenidoDbL As Double = 0
                Dim sustraendoISRDbl As Double = 0
                Dim MontoBase As Double = principal1GRid.Item(9, FilCodI).Value
                Dim MontoExento As Double = principal1GRid.Item(10, FilCodI).Value
                Dim fechaDoc As DateTime = principal1GRid.Item(2, FilCodI).Value
                Dim horalocal As DateTime = TimeOfDay
                Dim nuevaFechaDoc As DateTime = New DateTime(fechaDoc.Year, fechaDoc.Month, fechaDoc.Day, horalocal.Hour, horalocal.Minute, horalocal.Second)

                Dim stringFECH As String = nuevaFechaDoc.ToString("yyyy-MM-ddTHH:mm:ss")
            Else
                Dim MontoBase As Double = principal1GRid.Item(9, FilCodI).Value
                Dim MontoExento As Double = principal1GRid.Item(10, FilCodI).Value
                Dim tasaRetencion As Double = 0
                Dim montRetenido As Double = principal1GRid.Item(11, FilCodI).Value
                Dim totalRow As Double = 0
                Dim cuogddd As Double = principal1GRid.Item(12, FilCodI).Value
                Dim totIva As Double = principal1GRid.Item(13, FilCodI).Value
                Dim IvaRetenido As Double = principal1GRid.Item(14, FilCodI).Value
                Dim IvaPercibido As Double = principal1GRid.Item(15, FilCodI).Value
                Dim TipoOpera = "1"
                '1	Factura	Factura	2	Creditos	Debitos
                '2	Factura de Servicios	Factura de Servicios	2	Creditos	Debitos
                '3	Nota de Débito	NCD	2	Pagos	Creditos
                If principal1GRid.Item(4, FilCodI).Value = "03" Then
                    TipoOpera = "2"
                ElseIf principal1GRid.Item(4, FilCodI).Value = "02" Then
                    TipoOpera = "3"
                End If
                Dim fechaDoc As DateTime = principal1GRid.Item(2, FilCodI).Value
                ' Each row's clock comes from TimeOfDay, the system time, combined with the row
                ' date in column 2, so row times need not match the header time taken from the
                ' hour label.
                Dim horalocal As DateTime = TimeOfDay
                Dim nuevaFechaDoc As DateTime = New DateTime(fechaDoc.Year, fechaDoc.Month, fechaDoc.Day, horalocal.Hour, horalocal.Minute, horalocal.Second)
                Dim stringFECH As String = nuevaFechaDoc.ToString("yyyy-MM-ddTHH:mm:ss")

                ' Column 5 gives numControl, column 8 numDocumentoAfectado, column 9 totalDoc,
                ' column 10 exento and column 13 totalIvaDocumento; amounts go through
                ' PrepararMontosDBLparaDB and are written as bare JSON numbers.
                sbPostLoc.Append("{""fecha"":""" & stringFECH & """,""numControl"":""" & principal1GRid.Item(5, FilCodI).Value & """,""numDocumento"":""" & principal1GRid.Item(4, FilCodI).Value &
                                 """,""numDocumentoAfectado"":""" & principal1GRid.Item(8, FilCodI).Value & """,""tipo"":""" & TipoOpera &
                                 """,""totalBaseDocumento"":" & PrepararMontosDBLparaDB(montRetenido) & ",""totalIvaDocumento"":" & PrepararMontosDBLparaDB(totIva) &
                                 ",""base"":" & PrepararMontosDBLparaDB(montRetenido) & ",""totalDoc"":" & PrepararMontosDBLparaDB(MontoBase) & ",""detailsAlicuotaDocumentos"": [")
                sbPostLoc.Append("{""base"":" & PrepararMontosDBLparaDB(montRetenido) & ",""iva"":" & PrepararMontosDBLparaDB(montRetenido) & ",""tipoAlicuota"":" & PrepararMontosDBLparaDB(montRetenido) &
                                 ",""total"":" & PrepararMontosDBLparaDB(montRetenido) & "} ],")
                sbPostLoc.Append("""detailsCodeIslrDocumentos"":[{""codigo"":" & PrepararMontosDBLparaDB(montRetenido) & ",""baseISLR"":" & PrepararMontosDBLparaDB(montRetenido) &
                                 ",""porcentaje"":" & PrepararMontosDBLparaDB(montRetenido) & ",""retenido"":" & PrepararMontosDBLparaDB(montRetenido) & ",""sustraendo"":" & PrepararMontosDBLparaDB(montRetenido) &
                                 ",""sujeto"":" & PrepararMontosDBLparaDB(montRetenido) & "} ],")
                sbPostLoc.Append("""exento"":" & PrepararMontosDBLparaDB(MontoExento) & ",""porcentajeIvaRetenido"":" & PrepararMontosDBLparaDB(montRetenido) &
                                 ",""montoIvaRetenido"":" & PrepararMontosDBLparaDB(montRetenido) & "}")
            End If
        Next
        ' Closes the documentosRetenidos array and the root object; sustraendoJuridico is always
        ' sent as true.
        sbPostLoc.Append("],""sustraendoJuridico"":true}")

        Dim adressStr As String = UrlLink & "API/EmitirDocumento"
        Dim ResultadoPost As String = PostComProcesar(adressStr, sbPostLoc.ToString, KeyTokenTemp)
        If AdministraResultadoRetencion(ResultadoPost) Then
            ParamAnsw = "201|" & LocalAnswer
        Else
            ParamAnsw = "199|" & LocalAnswer
        End If
        Return ParamAnsw
    End Function
    ''' <summary>
    ''' Sends a delivery note or dispatch guide, both as document type "GD", carrying quantities and
    ''' descriptions only: every money field in header and lines is 0 and the exchange rate is 1. It
    ''' takes the next number from counter "d", posts to documents/createandapprove and returns
    ''' "201|" or "199|" plus LocalAnswer.
    ''' </summary>
    Friend Function ProcesaGuiaDespacho(ByVal Idtipoc As Int16, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Nserie As String,
     ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
     ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String,
   ByVal FechaEmite As String, ByVal FechaVence As String, ByVal norigen As String, ByVal norigenAddress As String, ByVal ndestino As String, ByVal ndestinoAddress As String, ByVal nMotivo As String,
   ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String, ByVal PedNum As Integer,
   ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NroCtrlDev As String,
   ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ByVal ntasaCambioMoneda As Double) As String
        ' Only new documents are sent: any Nrft other than "0" returns at once, before the counter
        ' is touched.
        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If

        If Nemail = "" Then
            Return "199|Es necesario un correo válido"
        End If
        Dim Resultado = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim JsonSTR As String = ""
        Dim Procesado As String = ""

        ' An empty phone number is sent as "0".
        If Ntelefcliente = "" Then
            Ntelefcliente = "0"
        End If
        Dim tdoc = "FA" 'Nombre de documento usado

        Dim NnewNumber As String = ""
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If KeyTokenTemp = "" Then
            ObtenerTokenValid()
        End If

        Dim Respuesta_Internat = ""
        If Idtipoc = 3 Then
            tdoc = "GD" ' NOTADEENTREGA
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("d")
                ' A zero from AumentarNumbers aborts with Resultado, which carries no "199|"
                ' prefix, unlike the other early returns.
                If NNotadeEntrega = 0 Then
                    Return Resultado
                End If
            Else
                NNotadeEntrega = Nrft
            End If
            NnewNumber = NNotadeEntrega

        Else 'Guia de despacho
            tdoc = "GD"
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d")
                If NGuiaDespacho = 0 Then
                    Return Resultado
                End If
            Else
                NGuiaDespacho = Nrft
            End If
            NnewNumber = NGuiaDespacho
        End If
        Dim SimbolMoneda As String = "VES"
        Dim DecimalesMoneda As Integer = 2
        Dim BandeMonesx As Integer = 1
        ' The currency code sent is the first three characters of Monex1 or Monex2 when
        ' NtipoMOnedaX matches one of them, and VES otherwise.
        If NtipoMOnedaX = Monex1.ToString Then
            BandeMonesx = 2
            DecimalesMoneda = 4
            SimbolMoneda = Microsoft.VisualBasic.Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            BandeMonesx = 3
            DecimalesMoneda = 4
            SimbolMoneda = Microsoft.VisualBasic.Left(Monex2.ToString, 3)
        End If
        Dim Respuesta_Internaw = "199|Error no Identificado"
        Dim ResultadoInfo As String = ""
        Dim tasaImpuesto As Double = 3
        Dim MontoFICAL As Double = ((NmontoIGTF * tasaImpuesto / 100))
        Dim strFatura As New System.Text.StringBuilder
        Dim vecdet As New System.Text.StringBuilder
        Dim Strfin1 As New System.Text.StringBuilder
        vecdet.Length = 0
        Strfin1.Length = 0

        Dim ArticulosL1 As New Prod_listados
        Dim Principal1GRid As DataGridView = Obji
        For FilCodI As Integer = 0 To (Principal1GRid.Rows.Count - 1)
            If FilCodI > 0 Then
                vecdet.Append(",")
            End If

            Dim Tax_PerceL1 As Double = DevTaxNowValorDbl(Principal1GRid.Item(5, FilCodI).Value)
            Dim PrecioxItemBD As Double = 0
            If IsNumeric(Principal1GRid.Item(16, FilCodI).Value) Then
                PrecioxItemBD = (Principal1GRid.Item(16, FilCodI).Value)
            End If
            Dim CantItm As Double = My_Formati(Principal1GRid.Item(0, FilCodI).Value, 3)

            Dim PrecioxItem As Double = My_Formati(Principal1GRid.Item(3, FilCodI).Value, DecTot)
            Dim PrccioxCantidad As Double = My_Formati(PrecioxItem * CantItm, DecTot)
            Dim DescuentoxItm As Double = My_Formati(((PrccioxCantidad * PrecioxItemBD) / 100), DecTot)
            Dim PrecioNetoItm As Double = My_Formati((PrccioxCantidad - DescuentoxItm), DecTot)
            Dim montdescuentoAplicado As Double = My_Formati((PrecioNetoItm * prdes / 100), DecTot)
            Dim montrecargoAplicado As Double = My_Formati((PrecioNetoItm * prRec / 100), DecTot)
            PrecioNetoItm = My_Formati((PrecioNetoItm - montdescuentoAplicado + montrecargoAplicado), DecTot)
            Dim PrecioFinalItm As Double = My_Formati(DescuentoxItm + montdescuentoAplicado - montrecargoAplicado, DecTot)
            Dim TaxItmActual As Double = 0
            Dim TaxExcen As String = "true"
            If Tax_PerceL1 > 0 Then
                TaxItmActual = My_Formati((PrecioNetoItm * Tax_PerceL1 / 100), DecTot)
                TaxExcen = "false"
            End If
            Dim chechLoteSerial As String = ""
            ' The description suffix collects, in order, the two lot columns 18 and 19 when Fis7
            ' is set, column 7 when Fis2 is set, and the serial numbers from column 10. VB's And
            ' evaluates every operand, not only until the first False.
            If Fis7 And CStr(Principal1GRid.Item(18, FilCodI).Value) <> "" And CStr(Principal1GRid.Item(19, FilCodI).Value) <> "" Then
                Dim cadaux As String = "Lote # " & Principal1GRid.Item(18, FilCodI).Value & "-" & Principal1GRid.Item(19, FilCodI).Value
                chechLoteSerial = chechLoteSerial & cadaux & " - "
            End If
            If Fis2 And (Principal1GRid.Item(7, FilCodI).Value <> Nothing) Then
                chechLoteSerial = chechLoteSerial & Principal1GRid.Item(7, FilCodI).Value & " - "
            End If

            If Trim(Principal1GRid.Item(10, FilCodI).Value) <> "" And PREPARAsERIAL = False Then
                ' Serials are stored as "#"-terminated text, and the loop stops one short of the
                ' last element so the empty piece after the final "#" is skipped: "A1#B2#" gives
                ' "S/N: A1/ S/N: B2/ ". A value without a trailing "#" does not show its last
                ' serial.
                Dim vecserialA() As String = Split(Principal1GRid.Item(10, FilCodI).Value, "#")
                For bSerial = LBound(vecserialA) To UBound(vecserialA) - 1
                    chechLoteSerial = chechLoteSerial & "S/N: " & vecserialA(bSerial) & "/ "
                Next
            End If
            ' Description and code pass through ReemP; Quantity is sent as quoted text and every
            ' price field is the literal 0.
            vecdet.Append("{""Description"":""" & ReemP(Principal1GRid.Item(2, FilCodI).Value) & " " & chechLoteSerial & """,""Quantity"":""" & PrepararMontosDBLparaDB(CantItm) & """,""UnitPrice"":""" & (0) & """,""Amount"":""" & (0) & """,""TaxAmount"":""" & (0) & """,""TaxPercent"":""" & (0) & """,""IsExempt"":""" & "false" & """,""OperationCode"":""" & ReemP(Principal1GRid.Item(1, FilCodI).Value) & """,""TotalAmount"":""" & (0) & """}")

        Next
        strFatura.Length = 0
        ' The emission time is CDate(FechaEmite) formatted with the invariant culture, so a
        ' FechaEmite without a time part sends midnight. The template name is fixed text and
        ' TaxPercent carries Iva1 while all amounts are 0.
        strFatura.Append("{""SerieStrongId"":""" & strongIdTemp & """,""DocumentType"":""" & tdoc & """,""Number"":""" & NnewNumber _
                       & """,""EmissionDateAndTime"":""" & CDate(FechaEmite).ToString("yyyy-MM-dd'T'HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & """,""Name"":""" & JsonTexto(clinti) & """,""FiscalRegistry"":""" & cii _
                       & """,""Address"":""" & JsonTexto(Ndireccione) & """,""Phone"":""" & Ntelefcliente & """,""EmailTo"":""" & Nemail & """,""PaymentType"":""" & det_Pago _
                       & """,""TemplateName"":""" & "SandboxGD" & """,""Currency"":""" & (SimbolMoneda) & """,""ExemptAmount"":" & 0 & ",""TaxBase"":" & (0) _
                       & ",""TaxAmount"":" & (0) & ",""TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & ",""Total"":" & (0) _
                       & ",""ConversionCurrency"":""VES"",""ExemptAmountVES"":" & (0) & ",""TaxBaseVES"":" & (0) & ",""TaxAmountVES"":" & (0) _
                       & ",""TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & ",""TotalVES"":" & (0) & ",""GrandTotalVES"":" & (0) _
                       & ",""ExchangeRate"":" & (1) & ",""Extra"":{""OriginWarehouse"":{""Name"":""" & norigen & """,""Address"":""" & norigenAddress _
                       & """},""ReceivingWarehouse"":{""Name"":""" & ndestino & """,""Address"":""" & ndestinoAddress & """},""Reason"":""" & nMotivo _
                       & """},""Details"":[" & vecdet.ToString & "]}")

        Dim adressStr As String = UrlLink & "documents/createandapprove"
        Dim ResultadoPost As String = PostComProcesar(adressStr, strFatura.ToString, KeyTokenTemp)
        ' Both guide types took their number from counter d, so it is handed back when the
        ' service rejects the document.
        If AdministraResultadoLoc(ResultadoPost) Then
            Respuesta_Internaw = "201|" & LocalAnswer
        Else
            Respuesta_Internaw = "199|" & LocalAnswer
            If Nrft = "0" Then
                DisminuirNumbers("d")
            End If
        End If
        Return Respuesta_Internaw
    End Function
    ''' <summary>
    ''' Builds and posts an invoice, credit note, debit note or delivery note to
    ''' API/EmitirDocumento. Reprints and empty e-mails are refused first, then configuration and
    ''' token are loaded, then a counter number is taken, so a later rejection must give it back,
    ''' which the end of the method does per type. Header, buyer, totals with taxes and payments,
    ''' and one concept per grid row are appended to one StringBuilder, with amounts passed through
    ''' LTmonedaCH and PrepararMontosDBLparaDB.
    ''' </summary>
    Friend Function ProcesaDocInvoice(ByVal Idtipoc As Int16, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Nserie As String,
     ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
     ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String,
   ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String,
   ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String, ByVal PedNum As Integer,
   ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NroCtrlDev As String,
   ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ByVal ntasaCambioMoneda As Double) As String
        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If
        If Nemail = "" Then
            Return "199|Es necesario un correo válido"
        End If

        Dim Resultado = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim NnewNumber As String = ""
        Dim NroControlAsignado As String = ""

        If Ntelefcliente = "" Then
            Ntelefcliente = "0"
        End If
        '1	Factura	Factura	2	Creditos	Debitos
        '2	Factura de Servicios	Factura de Servicios	2	Creditos	Debitos
        '3	Nota de Débito	NCD	2	Pagos	Creditos
        '4	Nota de Crédito	NDB	2	Creditos	Debitos
        Dim tdoc = "1"

        Dim PrefijoDoc As String = ""
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If KeyTokenTemp = "" Then
            ObtenerTokenValid()
        End If

        ' Idtipoc picks the service type and the counter: 1 credit note (type 2, counter b, prefix
        ' NC), 2 debit note (type 3, counter c, prefix ND), 3 delivery note (type 4, counter q,
        ' prefix NE), any other value invoice (type 1, counter a, no prefix).
        If Idtipoc = 1 Then 'nota de credito
            tdoc = "2" ' nc
            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("b")
                NroControlAsignado = NroCtrlDev
                If NCreditoGeneral = 0 Then
                    Return Resultado
                End If
            Else
                NCreditoGeneral = Nrft
            End If
            ' The affected document number is padded to eight digits and prefixed with the series:
            ' "123" in series "A" becomes "A00000123"; a non-numeric value is only prefixed.
            If IsNumeric(NrofctAfectada) Then
                NrofctAfectada = Format(Val(NrofctAfectada), "00000000")
            End If
            PrefijoDoc = "NC"
            NnewNumber = NCreditoGeneral
            NrofctAfectada = Nserie & NrofctAfectada

        ElseIf Idtipoc = 2 Then 'nota de debito
            tdoc = "3" ' nd
            If Nrft = "0" Then
                Ndebitogeneral = AumentarNumbers("c")
                NroControlAsignado = NroCtrlDev
                If Ndebitogeneral = 0 Then
                    Return Resultado
                End If
            Else
                Ndebitogeneral = Nrft
            End If
            NnewNumber = Ndebitogeneral
            If IsNumeric(NrofctAfectada) Then
                NrofctAfectada = Format(Val(NrofctAfectada), "00000000")
            End If
            PrefijoDoc = "ND"
            NrofctAfectada = Nserie & NrofctAfectada
        ElseIf Idtipoc = 3 Then
            tdoc = "4" 'Nota de entrega
            If Nrft = "0" Then
                Ndebitogeneral = AumentarNumbers("q")
                NroControlAsignado = NroCtrlDev
                If Ndebitogeneral = 0 Then
                    Return Resultado
                End If
            Else
                Ndebitogeneral = Nrft
            End If
            NnewNumber = Ndebitogeneral
            PrefijoDoc = "NE"
        Else 'factura
            tdoc = "1" 'Factura
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a")
                If NFacturaGeneral = "0" Then
                    Return Resultado
                End If
            Else
                NFacturaGeneral = Nrft
            End If
            NnewNumber = NFacturaGeneral
            PrefijoDoc = ""
            ' Invoices reference no other document, so num_Doc_Afec is sent empty.
            NrofctAfectada = ""
        End If
        If IsNumeric(NnewNumber) Then
            NnewNumber = Format(Val(NnewNumber), "00000000")
        End If

        ' The final number is prefix, series and eight digits: credit note 45 in an empty series
        ' gives "NC00000045". Val turns non-numeric text into 0, giving eight zeros. The series is
        ' used here before it is defaulted to "0" further down, so num_Doc and the serie field can
        ' differ.
        NnewNumber = PrefijoDoc & Nserie & Format(Val(NnewNumber), "00000000")


        Dim SimbolMoneda As String = "VES"
        Dim DecimalesMoneda As Integer = 2
        Dim BandeMonesx As Integer = 1
        If NtipoMOnedaX = Monex1.ToString Then
            BandeMonesx = 2
            DecimalesMoneda = 4
            SimbolMoneda = Microsoft.VisualBasic.Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            BandeMonesx = 3
            DecimalesMoneda = 4
            SimbolMoneda = Microsoft.VisualBasic.Left(Monex2.ToString, 3)
        End If

        Dim Respuesta_Internaw = "199|Error no Identificado"
        Dim ResultadoInfo As String = ""
        Dim tasaImpuesto As Double = 3
        Dim MontoFICAL As Double = ((NmontoIGTF * tasaImpuesto / 100))

        Dim strFatura As New System.Text.StringBuilder
        Dim vecdet As New System.Text.StringBuilder

        strFatura.Length = 0
        vecdet.Length = 0
        Dim ArticulosL1 As New Prod_listados


        Dim ContadorL1 As Double = 0
        Dim Principal1GRid As DataGridView = Obji
        Dim TotalRowsProd As Integer = Principal1GRid.Rows.Count
        ' xTHIRDS goes into every concept's arti_Terceros, so any positive third-party total marks
        ' all lines of the document.
        Dim xTHIRDS As String = "false"  'si es ficsal de terceros
        If MontoTotalThirds > 0 Then
            xTHIRDS = "true"
            vecdet.Length = 0
            vecdet.Append("""ExemptAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(4), NtipoMOnedaX)) & ",""TaxAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmountThirds(0), NtipoMOnedaX)) & ",""TaxBaseThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(0), NtipoMOnedaX)) & ",""TaxPercentThird"":" & PrepararMontosDBLparaDB(Iva1) & ",""ExemptAmountThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(4)) & ",""TaxAmountThirdVES"":" & PrepararMontosDBLparaDB(TaxAmountThirds(0)) & ",""TaxBaseThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(0)) & ",""TaxPercentThirdVES"":" & PrepararMontosDBLparaDB(Iva1) & ",""TotalThirdVES"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalThirds, NtipoMOnedaX)) & ",""IsThird"":true,")
        End If
        Dim CodTypeID = GetTipoCedulaCustomer(cii)
        Dim strRifCli = cii
        If strRifCli <> "" AndAlso Not IsNumeric(strRifCli.Substring(0, 1)) Then
            strRifCli = strRifCli.Substring(1, (strRifCli.Length - 1))
        End If
        If Nserie = "" Then
            Nserie = "0"
        End If
        ' An empty branch name in the configuration is sent as "Matriz".
        Dim SucursalStr = SucursalName
        If SucursalStr = "" Then
            SucursalStr = "Matriz"
        End If
        Dim IsfacturTerceros = "false"
        ' factura_Terceros in the header follows the same test as xTHIRDS: true for any
        ' third-party total above zero.
        If MontoTotalThirds > 0 Then
            IsfacturTerceros = "true"
        End If
        Nemail = Nemail.Replace(";", ",")
        Dim vecED() As String = Split(Nemail, ",")
        Dim ValorX1a = ""
        Dim variGuion = ""
        If vecED.Length > 0 Then
            For ib5 = 0 To (vecED.Length - 1)
                If ib5 > 0 Then
                    variGuion = ","
                End If
                ValorX1a = ValorX1a & variGuion & """" & vecED(ib5) & """"
            Next
        End If
        Dim termPago = 1

        strFatura.Length = 0

        ' FechaEmite, FechaVence and the hour label must all convert with the current culture: a
        ' failure here throws after the counter has advanced and so skips the give-back at the end
        ' of the method.
        Dim fechaEmiteDt As DateTime = FechaEmite
        Dim fechaVenceDt As DateTime = FechaVence
        Dim horalocal As DateTime = Main.lblhora.Text
        Dim nuevaFecha As DateTime = New DateTime(fechaEmiteDt.Year, fechaEmiteDt.Month, fechaEmiteDt.Day, horalocal.Hour, horalocal.Minute, horalocal.Second)
        Dim stringFECH As String = nuevaFecha.ToString("yyyy-MM-ddTHH:mm:ss")
        Dim FechVencimiento As String = "null"
        ' Cond_pago True means credit: tipoPago becomes 0 and a due date is sent; otherwise
        ' fechaVencimiento is the JSON literal null and tipoPago stays 1. When FechaEmite and
        ' FechaVence convert to the same value, the due time is pushed one hour later, so both at
        ' 14:05:00 make the due time 15:05:00.
        If Cond_pago Then
            Dim NuevaFechaVence As New DateTime(fechaVenceDt.Year, fechaVenceDt.Month, fechaVenceDt.Day, horalocal.Hour, horalocal.Minute, horalocal.Second)
            termPago = 0
            If fechaEmiteDt = fechaVenceDt Then
                NuevaFechaVence = NuevaFechaVence.AddHours(1)

            End If
            FechVencimiento = """" & NuevaFechaVence.ToString("yyyy-MM-ddTHH:mm:ss") & """"
        End If

        ' Numbers shorter than nine characters are zero-padded: "12345" becomes "000012345". Val
        ' keeps only leading digits, so "123-45" becomes "000000123".
        If strRifCli.Length < 9 Then
            strRifCli = Format(Val(strRifCli), "000000000")
        End If
        If vendedor = "" Then
            vendedor = "No determinado"
        End If
        Dim TotalDescuentoItems As Double = 0

        strFatura.Append("{""tipo_Doc"":" & tdoc & ",""num_Doc"":""" & NnewNumber & """,""num_Doc_Afec"":""" & NrofctAfectada & """,""fechaEmision"":""" & stringFECH & """,""fechaVencimiento"":" & FechVencimiento & ",""tipoPago"":" & (termPago) & ",""serie"":""" & Nserie & """,""sucursal"":""" & SucursalStr & """,""moneda"":""" & SimbolMoneda & """,""vendedor"":""" & vendedor & """,""factura_Terceros"":" & IsfacturTerceros & ",""comprador"":{""comprador_Ctrb"":" & "false" & ",""doc_NoDomiciliado"":" & ("false") & ",""cod_Comprador"":""0"",""comprador_Tipo_ID"":""" & CodTypeID _
                   & """,""comprador_Num_ID"":""" & strRifCli & """,""razon_Social"":""" & JsonTexto(clinti) & """,""direccion"":""" & JsonTexto(Ndireccione) & """,""pais"":""" & "VEN" & """,""telefonos"": [""" & Ntelefcliente & """],""emails"": [" & ValorX1a & "]},")

        ' BasesImpo indexes 0 to 2 are taxable bases at Iva1, Iva2 and Iva3, indexes 3 and 4 are
        ' exempt. With bases 100, 0 and 0, exempt 50 and Iva1 at 16, IVA is 16 and the total 166
        ' before currency conversion.
        Dim ValueBASEL As Double = BasesImpo(0) + BasesImpo(1) + BasesImpo(2)
        Dim IvaMonto1 As Double = BasesImpo(0) * Iva1 / 100
        Dim IvaMonto2 As Double = BasesImpo(1) * Iva2 / 100
        Dim IvaMonto3 As Double = BasesImpo(2) * Iva3 / 100
        Dim MontoExentoTot As Double = BasesImpo(4) + BasesImpo(3)
        Dim total1OriLoca As Double = MontoExentoTot + ValueBASEL + IvaMonto1 + IvaMonto2 + IvaMonto3
        ' The first tax entry (cod_Impuesto 1 at Iva1) is always sent, even with a zero base;
        ' total_Letras is Num2Text of the converted total.
        strFatura.Append("""totales"": {""items_Doc"":" & TotalRowsProd & ",""monto_Gravado"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, ValueBASEL, NtipoMOnedaX)) & ",""monto_Exento"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoExentoTot, NtipoMOnedaX)) & ",""total_IVA"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, (IvaMonto1 + IvaMonto2 + IvaMonto3), NtipoMOnedaX)) & ",""total_Doc"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, (total1OriLoca), NtipoMOnedaX)) & ",""total_Letras"":""" & Num2Text(LTmonedaCH(ntasaCambioMoneda, total1OriLoca, NtipoMOnedaX)) & """,""total_Desc_Letras"":""" &
                   """,""impuestos"": [{""cod_Impuesto"":1,""tasa"":0.00,""alicuotaImp"":" & PrepararMontosDBLparaDB(Iva1) & ",""base_Imponible"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) & ",""total_Impuesto"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, IvaMonto1, NtipoMOnedaX)) & "}")
        ' The Iva2 and Iva3 entries, codes 0 and 2, are only added when their base is above zero.
        If BasesImpo(1) > 0 Then
            strFatura.Append(",{""cod_Impuesto"":0,""tasa"":0.00,""alicuotaImp"":" & PrepararMontosDBLparaDB(Iva2) & ",""base_Imponible"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) & ",""total_Impuesto"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, IvaMonto2, NtipoMOnedaX)) & "}")
        End If
        If BasesImpo(2) > 0 Then
            strFatura.Append(",{""cod_Impuesto"":2,""tasa"":0.00,""alicuotaImp"":" & PrepararMontosDBLparaDB(Iva3) & ",""base_Imponible"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) & ",""total_Impuesto"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, IvaMonto3, NtipoMOnedaX)) & "}")
        End If
        ' The IGTF entry, code 3, uses a fixed 3 percent, so a base of 200 gives 6; its tasa field
        ' carries the exchange rate passed through My_Formati with four places.
        If NmontoIGTF > 0 Then
            strFatura.Append(",{""cod_Impuesto"":" & 3 & ",""tasa"":" & (PrepararMontosDBLparaDB(My_Formati(ntasaCambioMoneda, 4))) & ",""alicuotaImp"":" & PrepararMontosDBLparaDB(My_Formati(tasaImpuesto, DecTot)) & ",""base_Imponible"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) & ",""total_Impuesto"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, My_Formati(MontoFICAL, 3), NtipoMOnedaX)) & "}")
        End If
        strFatura.Append("],")
        Dim yaentroPAGO As Boolean = False
        strFatura.Append("""pagos"": [")
        ' Payments are listed only for cash documents, with Cond_pago False; a credit document
        ' sends an empty pagos array. yaentroPAGO puts a comma before every entry after the first.
        If Cond_pago = False Then

            ' MontosPagados needs at least eleven slots. Each positive slot becomes one entry with
            ' a fixed forma code: 0 gives 0, 1 gives 4, 2 gives 5, 3 gives 3, 4 and 10 give 1 in
            ' USD at the exchange rate, 5 gives 6, 6 and 7 give 7, 9 gives 2; slot 8 is not read.
            ' Amounts are sent as quoted strings without currency conversion.
            If MontosPagados(0) > 0 Then
                If yaentroPAGO = True Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "0"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(0)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If

            If MontosPagados(1) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "4"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(1)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If

            If MontosPagados(2) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "5"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(2)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If

            If MontosPagados(3) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "3"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(3)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If

            If MontosPagados(4) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "1"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(4)) & """,""moneda"":""" & "USD" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(ntasaCambioMoneda) & """}")
                yaentroPAGO = True
            End If
            If MontosPagados(5) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "6"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(5)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If
            If MontosPagados(6) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "7"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(6)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If
            If MontosPagados(7) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "7"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(7)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If
            If MontosPagados(9) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "2"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(9)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If
            If MontosPagados(10) > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "1"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(MontosPagados(10)) & """,""moneda"":""" & "USD" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(ntasaCambioMoneda) & """}")
                yaentroPAGO = True
            End If

            ' When Mipago1 is below total1OriLoca, the difference is added as another forma 0
            ' payment in VES, so total 166 with Mipago1 at 150 adds 16. total1OriLoca is the local
            ' total before conversion.
            Dim VueltoL1 As Double = 0
            If Mipago1 < total1OriLoca Then
                VueltoL1 = total1OriLoca - Mipago1
            End If
            If VueltoL1 > 0 Then
                If yaentroPAGO Then
                    strFatura.Append(",")
                End If
                Dim TypePagoDB = "0"
                strFatura.Append("{""forma"":" & TypePagoDB & ",""monto"":""" & PrepararMontosDBLparaDB(VueltoL1) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(1) & """}")
                yaentroPAGO = True
            End If

        End If
        strFatura.Append("]")
        ' The "}," closes the totales object opened before items_Doc, so pagos sits inside
        ' totales.
        strFatura.Append("},")
        strFatura.Append("""conceptos"": [")


        ' Each concept recomputes its line price: quantity (column 0) times unit price (column 3),
        ' minus the line discount percent from column 16, then the document-wide prdes discount
        ' and prRec surcharge on that net. Ignoring My_Formati, 2 at 10 with 10% gives 20 - 2 =
        ' 18; prdes 5 takes 0.9, leaving 17.1; desc_Monto is 2 + 0.9 = 2.9; at a 16% rate IVA is
        ' 2.736 and total_Item 19.836.
        For filcodi As Integer = 0 To (Principal1GRid.Rows.Count - 1)
            If filcodi > 0 Then
                strFatura.Append(",")
            End If
            Dim PrecioxItemBD As Double = 0
            If IsNumeric(Principal1GRid.Item(16, filcodi).Value) Then
                PrecioxItemBD = (Principal1GRid.Item(16, filcodi).Value)
            End If
            Dim CantItm As Double = My_Formati(Principal1GRid.Item(0, filcodi).Value, 3)

            Dim PrecioxItem As Double = My_Formati(Principal1GRid.Item(3, filcodi).Value, DecTot)
            Dim PrccioxCantidad As Double = My_Formati(PrecioxItem * CantItm, DecTot)
            Dim DescuentoxItm As Double = My_Formati(((PrccioxCantidad * PrecioxItemBD) / 100), DecTot)
            Dim PrecioNetoItm As Double = My_Formati((PrccioxCantidad - DescuentoxItm), DecTot)
            Dim UnidadMedida As String = Principal1GRid.Item(6, filcodi).Value
            Dim montdescuentoAplicado As Double = My_Formati((PrecioNetoItm * prdes / 100), DecTot)
            Dim montrecargoAplicado As Double = My_Formati((PrecioNetoItm * prRec / 100), DecTot)
            PrecioNetoItm = My_Formati((PrecioNetoItm - montdescuentoAplicado + montrecargoAplicado), DecTot)
            Dim PrecioFinalItm As Double = My_Formati(DescuentoxItm + montdescuentoAplicado - montrecargoAplicado, DecTot)
            TotalDescuentoItems += DescuentoxItm
            Dim TaxItmActual As Double = 0
            Dim TaxExcen As String = "true"
            Dim Tax_Perce = DevTaxNowValorDbl(Principal1GRid.Item(5, filcodi).Value)
            If Tax_Perce > 0 Then
                ' Unlike the guide, this tax is not passed through My_Formati, so it keeps full
                ' precision until PrepararMontosDBLparaDB formats it.
                TaxItmActual = PrecioNetoItm * Tax_Perce / 100
                TaxExcen = "false"
            End If
            Dim chechLoteSerial As String = ""
            If Fis7 And CStr(Principal1GRid.Item(18, filcodi).Value) <> "" And CStr(Principal1GRid.Item(19, filcodi).Value) <> "" Then
                Dim cadaux As String = "Lote # " & Principal1GRid.Item(18, filcodi).Value & "-" & Principal1GRid.Item(19, filcodi).Value
                chechLoteSerial = chechLoteSerial & cadaux & " - "
            End If
            If Fis2 And (Principal1GRid.Item(7, filcodi).Value <> Nothing) Then
                chechLoteSerial = chechLoteSerial & Principal1GRid.Item(7, filcodi).Value & " - "
            End If


            If Trim(Principal1GRid.Item(10, filcodi).Value) <> "" And PREPARAsERIAL = False Then
                Dim vecserialA() As String = Split(Principal1GRid.Item(10, filcodi).Value, "#")
                For bSerial = LBound(vecserialA) To UBound(vecserialA) - 1
                    chechLoteSerial = chechLoteSerial & "S/N: " & vecserialA(bSerial) & "/ "
                Next
            End If


            ' tipo_Item is 1 whatever column 13 holds.
            Dim TypeItem = 1
            If Val(Principal1GRid.Item(13, filcodi).Value) = 1 Or Val(Principal1GRid.Item(13, filcodi).Value) = 5 Then
                TypeItem = 1
            End If
            '4	Exento
            '2	IVA 3"
            '1	IVA General
            '1	Servicio 
            '2	Bien
            '4	Servicio - Exento
            '1	Producto 
            '5	Producto  - Exento
            Dim TypeTax As String = "1"
            ' The tax name in column 5 is matched against DevTaxNameSTR(0) to (5): 0, 4 and 5 send
            ' cod_Imp 4, 1 sends 1, 2 sends 0, 3 sends 2, and a name that matches none keeps 1.
            If Principal1GRid.Item(5, filcodi).Value = DevTaxNameSTR(0) Then
                TypeTax = "4"
            ElseIf Principal1GRid.Item(5, filcodi).Value = DevTaxNameSTR(1) Then
                TypeTax = "1"
            ElseIf Principal1GRid.Item(5, filcodi).Value = DevTaxNameSTR(2) Then
                TypeTax = "0"
            ElseIf Principal1GRid.Item(5, filcodi).Value = DevTaxNameSTR(3) Then
                TypeTax = "2"

            ElseIf Principal1GRid.Item(5, filcodi).Value = DevTaxNameSTR(4) Then
                TypeTax = "4"
            ElseIf Principal1GRid.Item(5, filcodi).Value = DevTaxNameSTR(5) Then
                TypeTax = "4"
            End If
            Dim selBrutoItem = PrecioNetoItm
            Dim LTotRowProd = selBrutoItem + TaxItmActual
            ' prec_Unitario is the converted unit price before any discount, prec_Item the net
            ' after line and document adjustments, and desc_Monto both discounts minus the
            ' surcharge. Item code and unit (columns 1 and 6) go in without escaping; only the
            ' description passes through ReemP.
            strFatura.Append("{""num_Linea"":""" & (filcodi + 1) & """,""item_Cod"":""" & Principal1GRid.Item(1, filcodi).Value _
                             & """,""tipo_Item"":""" & TypeItem _
                             & """,""desc_Item"":""" & ReemP(Principal1GRid.Item(2, filcodi).Value) & " " & chechLoteSerial _
                             & """,""cantidad"":""" & PrepararMontosDBLparaDB(CantItm) _
                             & """,""unidad_Medida"":""" & Principal1GRid.Item(6, filcodi).Value _
                             & """,""prec_Unitario"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, PrecioxItem, NtipoMOnedaX)) _
                             & """,""bonif_Item"":" & "null" & ",""descBonif_Item"":" & "null" & ",""descDesc_Item"":" & "null" _
                             & ",""prec_Item"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, PrecioNetoItm, NtipoMOnedaX)) _
                             & """,""cod_Imp"":" & TypeTax _
                             & ",""desc_Monto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, PrecioFinalItm, NtipoMOnedaX)) _
                             & """,""tasa_IVA"":""" & PrepararMontosDBLparaDB(Tax_Perce) _
                             & """,""valor_IVA"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxItmActual, NtipoMOnedaX)) _
                             & """,""total_Item"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, LTotRowProd, NtipoMOnedaX)) _
                             & """,""arti_Terceros"":" & xTHIRDS)
            strFatura.Append("}")
        Next
        strFatura.Append("],")
        ' addInfo is always sent as an empty array.
        strFatura.Append("""addInfo"": [")
        strFatura.Append("]")

        strFatura.Append("}")

        Dim adressStr As String = UrlLink & "API/EmitirDocumento"
        Dim ResultadoPost As String = PostComProcesar(adressStr, strFatura.ToString, KeyTokenTemp)
        If AdministraResultadoLoc(ResultadoPost) Then
            Respuesta_Internaw = "201|" & LocalAnswer
        Else
            Respuesta_Internaw = "199|" & LocalAnswer
            ' On rejection the counter taken at the top is given back, chosen by the same Idtipoc
            ' test that picked it.
            If Idtipoc = 1 Then
                If Nrft = "0" Then
                    DisminuirNumbers("b")
                End If

            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then
                    DisminuirNumbers("c")
                End If
            ElseIf Idtipoc = 3 Then
                If Nrft = "0" Then
                    DisminuirNumbers("q")
                End If
            Else 'factura
                If Nrft = "0" Then
                    DisminuirNumbers("a")
                End If
            End If

        End If
        Return Respuesta_Internaw

    End Function

End Class
