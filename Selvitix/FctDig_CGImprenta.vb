' Connects the sales program to a remote digital invoicing service over HTTP with JSON bodies. It
' reads credentials and a base URL from a local settings file, gets a bearer token, and caches
' that token with a one-hour expiry in a second local file. It then builds invoice, note and
' dispatch guide payloads from a DataGridView and posts them. Each HTTP helper returns a
' 'status|body' string, with '201' standing for an HTTP 200 reply, which callers split and
' deserialize with JavaScriptSerializer. AdministraResultadoLoc turns a post reply into the
' LocalAnswer text, and senders prefix it with '201|' or '199|'. Methods load settings when
' UrlLink is empty and a token when KeyTokenTemp is empty before any request.
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

''' <summary>
''' All settings and the token live in instance fields, so each new instance starts empty and fills
''' them again from the two local files the first time a method needs them.
''' </summary>
Public Class FctDig_CGImprenta
    ''' <summary>
    ''' Taken from RifEmpresa once, when the instance is created.
    ''' </summary>
    Dim RifEmisor As String = RifEmpresa.ToString
    ''' <summary>
    ''' Bearer token and its expiry text in yyyy-MM-dd HH:mm:ss form, shared by every request
    ''' method. Open_TokenLokal fills them from the token file and ObtenerTokenValid from a fresh
    ''' login. An empty KeyTokenTemp is the test most methods use for 'no token held yet'.
    ''' </summary>
    Dim KeyTokenTemp, DateExpireToken As String
    ''' <summary>
    ''' Filled from settings fields 0, 1 and 17. ObtenerTokenValid treats an empty UserHerePlatform
    ''' as a sign that settings have not been loaded.
    ''' </summary>
    Dim SucursalName, UserHerePlatform, PassHerePlatform As String
    ''' <summary>
    ''' strongIdSeries holds the numeric value of settings field 2 and strongIdTemp copies it.
    ''' strongIdTemp goes into the control-number URL and into the guide payload as SerieStrongId.
    ''' </summary>
    Dim strongIdTemp, strongIdSeries, plantillaIdTemp, plantillaId As String

    ''' <summary>
    ''' EnviarEmailconFct is 1 only when settings field 3 equals the exact combo text 'Enviar Email
    ''' al cliente', otherwise 0.
    ''' </summary>
    Dim EnviarEmailconFct, EnviarSmsconFct As Byte
    ''' <summary>
    ''' True only when settings field 4 equals the exact combo text 'Enviar Items del documento'.
    ''' </summary>
    Dim ItemsDeatails As Boolean
    ''' <summary>
    ''' Base address from settings field 19. Endpoint paths are appended to it directly, so it needs
    ''' its trailing slash. Several methods treat an empty value as a sign that settings are not
    ''' loaded and call AbrirConfLocal first.
    ''' </summary>
    Dim UrlLink As String
    Dim llinkkDefault As String = "https://calidad.cgimprenta.digital/"
    ''' <summary>
    ''' Written by AdministraResultadoLoc and read by the sender straight after that call, before
    ''' the next post replaces it.
    ''' </summary>
    Dim LocalAnswer As String = ""


    ''' <summary>
    ''' True when a stored token is still before its expiry or a new token was obtained from the
    ''' login endpoint. Any network, parse or file failure along the way gives False.
    ''' </summary>
    Friend Function CheckConnectionion() As Boolean
        Dim Resultado As Boolean
        Resultado = ObtenerTokenValid()
        Return Resultado
    End Function

    ''' <summary>
    ''' Here Get Number
    ''' </summary>
    ''' <param name="ntipoDoc"></param>
    ''' <param name="ndoc"></param>
    ''' <returns></returns>
    Friend Function ObtenerNroControl(ntipoDoc As String, ndoc As String) As String
        ' Asks the service for the control number of document ndoc of type ntipoDoc in series
        ' strongIdTemp, with the annulled flag fixed to false in the path. Returns the number as
        ' text, or an empty string when the reply is not '201', lacks result.control, or cannot be
        ' read.
        If UrlLink = "" Then AbrirConfLocal()
        Dim ResultadoLocal As String
        Dim ErrLocal As String = "199|Error no Identificado"

        Dim Criterio As New Text.StringBuilder
        Criterio.Clear()
        If KeyTokenTemp = "" Then ObtenerTokenValid()
        ' Every call waits one second before the request, so this method never returns in less
        ' than that.
        System.Threading.Thread.Sleep(1000)

        ' Example: with strongIdTemp '7', ntipoDoc 'FA' and ndoc '42', the path after UrlLink is
        ' documents/serie/7/type/FA/number/42/anulled/false.
        Dim laApi As String = UrlLink & "documents/serie/" & strongIdTemp & "/type/" & ntipoDoc & "/number/" & ndoc & "/anulled/false"
        ' Sent as a POST with an empty body.
        Dim rest As String = PostComProcesar(laApi, "", KeyTokenTemp)
        Dim NroControlTemp As String = ""
        ' The extra "|" makes sure arr(1) exists even when rest is "". The whole body, pipes
        ' included, is parsed as JSON.
        Dim arr() As String = Split(rest & "|", "|", 2)
        ' Removes the added pipe again. Because Split is limited to two parts, any pipes inside
        ' the body stay in arr(1).
        arr(1) = arr(1).TrimEnd("|"c)
        Try
            ' A '199|...' text from a failed request does not match, so NroControlTemp stays empty
            ' and that is what is returned.
            If arr(0) = "201" Then
                Dim jsonString As String = arr(1)
                Dim serializer As New JavaScriptSerializer()
                Dim data As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)
                If data.ContainsKey("result") Then
                    Dim resultObject As Dictionary(Of String, Object) = DirectCast(data("result"), Dictionary(Of String, Object))
                    If resultObject.ContainsKey("control") Then
                        ' JavaScriptSerializer gives Int32 for a JSON integer that fits. A quoted
                        ' string, a fraction or a larger number makes DirectCast throw, and the
                        ' Catch returns an empty string.
                        Dim controlNumber As Integer = DirectCast(resultObject("control"), Integer)
                        ' The Integer is converted implicitly to text, so 1234 becomes '1234'.
                        NroControlTemp = controlNumber
                    End If
                End If
            End If
            ResultadoLocal = NroControlTemp
        Catch ex As Exception
            ResultadoLocal = ""
        End Try
        Return ResultadoLocal
    End Function

    ''' <summary>
    ''' Sends a GET with the bearer token and returns 'status|body'. HTTP 200 is labelled '201', and
    ''' any other non-error status keeps its own code. HttpWebRequest raises WebException for 4xx
    ''' and 5xx replies, and every exception, including a malformed URL, makes this method return an
    ''' empty string.
    ''' </summary>
    Friend Function GETComProcesar(laadressStr As String, TokenBearer As String) As String
        Try
            Dim laApi As String = laadressStr
            Dim aa As New StringBuilder
            aa.Clear()

            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(laApi)
            request.Method = "GET"
            request.ContentType = "application/json;charset=utf-8"

            Dim TokenBearerEncoded = TokenBearer

            ' With an empty token the header is still sent, as 'Bearer ' with nothing after it.
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)

            Using response As System.Net.WebResponse = request.GetResponse()
                Dim ResultadoLocal As String = ""
                Dim httpResponse As HttpWebResponse = CType(response, HttpWebResponse)
                Dim httpStatusCode As Integer = CType(httpResponse.StatusCode, Integer)
                Using sr As New System.IO.StreamReader(response.GetResponseStream())
                    Dim rstes As String = sr.ReadToEnd()
                    If httpStatusCode = 200 Then
                        ResultadoLocal = "201|" & rstes
                    Else
                        ResultadoLocal = httpStatusCode & "|" & rstes
                    End If
                    Return ResultadoLocal
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Here Verify
    ''' </summary>
    ''' <returns></returns>
    Private Function ObtenerCorrelativos() As Boolean
        ' Reads the control summary with a GET. When the reply has success true, it shows the
        ' response text in a message box and returns True. Every other outcome returns False with
        ' no message, including a failed request or a response value CStr cannot convert.
        If UrlLink = "" Then AbrirConfLocal()
        Dim ResultadoLocal As Boolean
        Dim ErrLocal As String = "199|Error no Identificado"

        Dim Criterio As New Text.StringBuilder
        Criterio.Clear()
        If KeyTokenTemp = "" Then ObtenerTokenValid()

        Dim laApi As String = UrlLink & "API/ResumenControles"
        Dim rest As String = GETComProcesar(laApi, KeyTokenTemp)
        Dim respuestaLocal As Boolean = False

        ' Split has no limit here, so arr(1) holds only the text up to the next pipe, and the JSON
        ' parses whole only when it contains no pipe. The added pipe still guarantees arr(1)
        ' exists for an empty reply.
        Dim arr() As String = Split(rest & "|", "|")
        Try
            If arr(0) = "201" Then
                Dim jsonString As String = arr(1)
                Dim serializer As New JavaScriptSerializer()
                Dim data As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)
                Dim success As Boolean = False

                If data.ContainsKey("success") Then
                    ' A value CBool cannot convert throws, and the Catch returns False.
                    success = CBool(data("success"))
                End If
                If success Then
                    Dim response As String = "No Determinados aun"
                    If data.ContainsKey("response") Then
                        response = CStr(data("response"))
                    End If
                    MsgBox("Correlativos y Datos: " & response, vbInformation, "Respuesta Satisfactoria")
                    respuestaLocal = True
                End If
            End If
            Return respuestaLocal
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Public entry point for the private summary check.
    ''' </summary>
    Friend Function CheckCorrelativos() As Boolean
        Dim Resultado As Boolean
        Resultado = ObtenerCorrelativos()
        Return Resultado
    End Function


    ''' <summary>
    ''' Gives the configuration screen the fixed default service address held in llinkkDefault.
    ''' </summary>
    Friend Function GetLinkDefault() As String
        Return llinkkDefault
    End Function

    ''' <summary>
    ''' Reads the settings record from a file under RutaMain and EmpFolder, joining all lines with
    ''' no separator. A missing file or a read error gives an empty string. AbrirConfLocal rejects
    ''' that, because it splits into a single field.
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim Resultado As String
        Dim fileName As Object = RutaMain.ToString & EmpFolder & "Servicios\confSerdinpre_Key.dll"
        Try
            If Not My.Computer.FileSystem.FileExists(fileName) Then
                Resultado = ""
                ' Jumps to the shared Return at label C with Resultado already empty.
                GoTo C
            End If
            Dim Readcaja As String = ""
            ' Uses file number 1, which Save_ConfDfacture and Save_TokenLokal also use, so these
            ' calls must not run while another holds that number open.
            FileOpen(1, fileName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(1)
                Readcaja = Readcaja & LineInput(1)
            Loop
            FileClose(1)
            Resultado = Readcaja
        Catch TheError As System.Exception
            FileClose(1)
            Resultado = ""
        End Try
C:      Return Resultado
    End Function

    ''' <summary>
    ''' Overwrites the settings file with toprint plus a line break, which OpenConfDfacture drops
    ''' again when it joins lines. Returns False when the file cannot be opened or written, for
    ''' example when the Servicios folder does not exist.
    ''' </summary>
    Public Function Save_ConfDfacture(toprint As String) As Boolean
        Dim Resultado As Boolean = True 'guardado
        Dim fileName As Object = RutaMain.ToString & EmpFolder & "Servicios\confSerdinpre_Key.dll"
        Try
            FileOpen(1, fileName, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Resultado = True
        Catch TheError As System.Exception
            FileClose(1)
            Resultado = False
        End Try
        Return Resultado
    End Function

    ''' <summary>
    ''' Fills the captions and the two combo lists on the shared configuration form. The combo texts
    ''' must stay identical to the strings AbrirConfLocal compares against settings fields 3 and 4,
    ''' or both options will read as off.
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

    ''' <summary>
    ''' Here Anula the invoinces
    ''' </summary>
    ''' <param name="NroControl"></param>
    ''' <returns></returns>
    Friend Function AnularInvoice(NroControl As String) As String
        ' Posts the control number as {"Control":"..."}. Returns '201|' or '199|' followed by the
        ' LocalAnswer that AdministraResultadoLoc builds from the reply.
        Dim Resultado As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        If KeyTokenTemp = "" Then AbrirConfLocal()

        Dim ResultadoLocal As String
        Dim ErrLocal As String = "199|Error no Identificado"

        Dim Criterio As New Text.StringBuilder
        Criterio.Clear()
        ' JsonTexto escapes quotes and backslashes, so a value like A"1 is sent as A\"1 and stays
        ' inside its JSON string.
        Criterio.Append("{""Control"":""" & JsonTexto(NroControl) & """}")
        Dim laApi As String = ""
        Dim Rest As String = PostComProcesar(laApi, Criterio.ToString, KeyTokenTemp)
        If AdministraResultadoLoc(Rest) Then

            ErrLocal = "201|" & LocalAnswer
        Else
            ErrLocal = "199|" & LocalAnswer
        End If

        Return ErrLocal
    End Function

    ''' <summary>
    ''' Here Administra Send Email with the fct
    ''' </summary>
    ''' <param name="ntipodoc"></param>
    ''' <param name="nnumber"></param>
    ''' <param name="emailstr"></param>
    ''' <returns></returns>
    Friend Function EnviarEmailInvoice(ntipodoc As String, nnumber As String, emailstr As String) As String
        ' Asks the service to notify one address about an issued document. Returns 'message|true'
        ' only when the last information entry is exactly 'Documento encolado para notificación',
        ' and otherwise an error text followed by '|false'.
        Dim ResultadoLocal As String
        Dim ErrLocal As String = "199|Error no Identificado"
        If UrlLink = "" Then AbrirConfLocal()
        If KeyTokenTemp = "" Then ObtenerTokenValid()
        ' Definir el prefijo según el tipo de documento
        Dim prefijotipoDoc As String = "FA"
        ' Maps the program's document codes to the service's prefixes: 'NCD' gives 'NC', 'NDB'
        ' gives 'ND', and any other code gives 'FA'.
        If ntipodoc = "NCD" Then
            prefijotipoDoc = "NC"
        ElseIf ntipodoc = "NDB" Then
            prefijotipoDoc = "ND"
        End If
        Dim Criterio As New Text.StringBuilder
        Criterio.Clear()
        ' nnumber is inserted unquoted as a JSON number, so it must be plain digits; text such as
        ' '00A1' produces invalid JSON. The series is fixed to '0', and emailstr becomes a
        ' one-element array.
        Criterio.Append("{""serie"":""0"",""documenttype"":""" & prefijotipoDoc & """,""number"":" & nnumber & ",""emails"":[""" & JsonTexto(emailstr) & """]}")
        Dim laApi As String = UrlLink & "documents/notified"
        Dim rest As String = PostComProcesar(laApi, Criterio.ToString, KeyTokenTemp)
        ' Split has no limit, as in ObtenerCorrelativos, so arr(1) ends at the first pipe inside
        ' the body.
        Dim arr() As String = Split(rest & "|", "|")
        Dim notification As String = "" 'Descripction on notificaion
        Try
            If arr(0) = "201" Then
                Dim jsonString As String = arr(1)
                Dim serializer As New JavaScriptSerializer()
                Dim data As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)

                If data.ContainsKey("information") Then
                    ' With an Object target, JavaScriptSerializer returns a JSON array as an
                    ' ArrayList. Only the last element survives the loop below.
                    Dim informationArray As ArrayList = DirectCast(data("information"), ArrayList)
                    ' Each element is converted to String. One that cannot convert throws, and the
                    ' Catch returns the error text.
                    For Each item As String In informationArray
                        notification = item
                    Next
                End If
            End If
            ResultadoLocal = "Error el anviar correo|false"
            If notification = "Documento encolado para notificación" Then
                ResultadoLocal = notification & "|true"
            End If
            Return ResultadoLocal
        Catch ex As Exception
            Return "Error el enviar correo|false"
        End Try

    End Function

    ''' <summary>
    ''' Here Administra Responde
    ''' </summary>
    ''' <param name="errltexto"></param>
    ''' <returns></returns>
    Friend Function AdministraResultadoLoc(errltexto As String) As Boolean
        ' Interprets a 'status|body' reply from PostComProcesar, stores a pipe-separated summary
        ' in LocalAnswer, and returns True only for status 201 with success true. This default
        ' stays in LocalAnswer when the reply is empty, so the sender then returns '199|199|Sin
        ' datos recibidos|...'.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then Return False
        ' Limited to two parts so pipes inside the JSON stay in arr(1). The added pipe guarantees
        ' arr(1) exists and is trimmed off on the next line.
        Dim arr() As String = Split(errltexto & "|", "|", 2)
        arr(1) = arr(1).TrimEnd("|"c)

        Dim ResultadoLocal As Boolean  'Respuesta del Servicio
        Dim ProcesamientoLocal As Boolean = True

        If arr(0) = "201" Then
            Dim jsonString As String = arr(1)
            Dim serializer As New JavaScriptSerializer()
            ' No Try surrounds this, so a body that is not a JSON object throws out of this method
            ' to the sender.
            Dim data As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)


            Dim success As Boolean = False
            If data.ContainsKey("success") Then
                success = CBool(data("success"))
            End If
            Dim error_code As String = "false"
            Dim title As String = ""
            Dim description As String = ""
            If success Then
                error_code = "true"

                Dim invoiceList As ArrayList = Nothing
                ' TryCast leaves invoiceList as Nothing when the key holds something other than an
                ' array. The three values then stay empty but success is still reported.
                If data.ContainsKey("invoice_list_success") Then
                    invoiceList = TryCast(data("invoice_list_success"), ArrayList)
                End If

                Dim invoice_number As String = ""
                Dim control_number As String = ""
                Dim invoice_pdf As String = ""

                If invoiceList IsNot Nothing AndAlso invoiceList.Count > 0 Then
                    ' When several invoices are listed, each one overwrites the previous values,
                    ' so the last entry is the one reported.
                    For Each invoiceObj As Object In invoiceList
                        Dim invoiceDict As Dictionary(Of String, Object) = TryCast(invoiceObj, Dictionary(Of String, Object))
                        If invoiceDict IsNot Nothing Then
                            If invoiceDict.ContainsKey("invoice_number") Then
                                invoice_number = invoiceDict("invoice_number").ToString()
                            End If
                            If invoiceDict.ContainsKey("control_number") Then
                                control_number = invoiceDict("control_number").ToString()
                            End If
                            If invoiceDict.ContainsKey("invoice_pdf") Then
                                invoice_pdf = invoiceDict("invoice_pdf").ToString()
                            End If
                        End If
                    Next
                End If
                ' Success layout is true|null|control|description|invoice|pdf, with description
                ' empty on this path. For example 'true|null|00-123||00042|pdf-text', to which the
                ' sender adds '201|'.
                LocalAnswer = error_code & "|null|" & control_number & "|" & description & "|" & invoice_number & "|" & invoice_pdf
                Return True

            Else
                Dim message As String = ""
                If data.ContainsKey("message") Then
                    message = CStr(data("message"))
                End If
                ' The service's message is shown to the user here, before the sender sees the
                ' False result.
                MsgBox(message, MsgBoxStyle.Exclamation, "Error al procesar Documento")
                ' Rejection layout is false|title|message|description|description|0 with title and
                ' description empty, e.g. 'false||Cliente invalido|||0'.
                LocalAnswer = error_code & "|" & title & "|" & message & "|" & description & "|" & description & "|0"
                Return False
            End If
        Else
            If ProcesamientoLocal Then
                ' Any status other than 201, including the '199|...' PostComProcesar returns on
                ' exceptions, gives this fixed text with the Boolean True written as 'True'. The
                ' reply's own text is not kept, and only a generic dialog appears.
                LocalAnswer = "false" & "||" & True & "|" & "error" & "|" & "sucesos|0"
                MsgBox("Error ", MsgBoxStyle.Exclamation, "Resultado con Errores")
                Return False
            Else

            End If

        End If
    End Function

    ''' <summary>
    ''' Posts paramSTR as a UTF-8 JSON body with the bearer token and returns 'status|body',
    ''' labelling HTTP 200 as '201'. Failures return '199|' plus the error number and message. These
    ''' include the WebException HttpWebRequest throws for 4xx and 5xx replies and an unreachable or
    ''' empty address.
    ''' </summary>
    Private Function PostComProcesar(laadressStr As String, paramSTR As String, TokenBearer As String) As String
        Try
            Dim laApi As String = laadressStr
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(laApi)
            request.Method = "POST"
            request.ContentType = "application/json;charset=utf-8"
            Dim TokenBearerEncoded = TokenBearer
            ' ObtenerTokenValid calls this with an empty token, so its login request carries only
            ' 'Bearer '.
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            Dim mipostdata As String = New String(paramSTR)
            Dim Encoding As Encoding = New UTF8Encoding()
            Dim ByteData = Encoding.GetBytes(mipostdata)
            Using postStream As IO.Stream = request.GetRequestStream()
                postStream.Write(ByteData, 0, ByteData.Length)
            End Using
            Using response As System.Net.WebResponse = request.GetResponse()
                Dim ResultadoLocal As String = ""
                Dim httpResponse As HttpWebResponse = CType(response, HttpWebResponse)
                Dim httpStatusCode As Integer = CType(httpResponse.StatusCode, Integer)
                Using sr As New System.IO.StreamReader(response.GetResponseStream())
                    Dim rstes As String = sr.ReadToEnd()
                    If httpStatusCode = 200 Then
                        ResultadoLocal = "201|" & rstes
                    Else
                        ResultadoLocal = httpStatusCode & "|" & rstes
                    End If
                    Return ResultadoLocal
                End Using
            End Using
        Catch ex As Exception
            ' A new login is attempted only when the error text equals this exact wording of a 401
            ' message. The current call still returns its '199|' text, so the refreshed token
            ' serves the next request, not this one. A system reporting the error in another
            ' language never matches.
            If Err.Description = "Error en el servidor remoto: (401) No autorizado." Then
                ObtenerTokenValid()
            End If
            Return "199|" & Err.Number & " " & Err.Description
        End Try
    End Function


    ''' <summary>
    ''' Loads the settings record, whose fields are separated by '||', into the credential, series,
    ''' URL and option fields. Returns True once all of them are assigned.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            '' 0        1         2            3                   4                   5                    6                   7           8                9                   10              11          12              13                   14           15            16                   17             18              19          20     21   22
            '' user;  Clabe:;   Nro Serie;   Enviar Email al   Detalle de Items   Sucursal Defecto    CodigoPlantiila ;   A2            Tasa Deflecto    Propagacion         Soporte         A5          A8              Correo              A13          A14           Nombre de Sucursal   strongId       PlantillaID  Url   NClien  Pass
            Dim detPrinter() As String = Split(OpenConfDfacture(), "||")
            ' Records with fewer than nine fields are refused here. Fields 17 and 19 are read
            ' below, so a record of nine to nineteen fields throws IndexOutOfRange after fields 0
            ' to 2 are assigned, and the Catch returns False.
            If UBound(detPrinter) < 8 Then
                Return False
            End If
            UserHerePlatform = detPrinter(0)
            PassHerePlatform = detPrinter(1)
            ' Val reads only a leading number: '12' and '12B' give 12, 'B12' gives 0. The result
            ' is stored as text, '12' or '0'.
            strongIdSeries = Val(detPrinter(2))
            strongIdTemp = strongIdSeries
            SucursalName = detPrinter(17)
            UrlLink = detPrinter(19)
            EnviarEmailconFct = 0
            If detPrinter(3) = "Enviar Email al cliente" Then
                EnviarEmailconFct = 1
            End If
            ItemsDeatails = False
            If detPrinter(4) = "Enviar Items del documento" Then
                ItemsDeatails = True
            End If
            Return True
        Catch TheError As System.Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Here Get type of customer
    ''' </summary>
    ''' <param name="ndato"></param>
    ''' <returns></returns>
    Private Function GetTipoCedulaCustomer(ndato As String) As String
        ' Uses the first character of the identity number as its letter prefix, or 'V' when that
        ' character is a digit. 'J123' gives 'J', '123' gives 'V', and an empty string gives an
        ' empty prefix.
        Dim Resultado As String = Left(ndato, 1)
        If IsNumeric(Resultado) Then Resultado = "V"
        Return Resultado
    End Function

    ''' <summary>
    ''' Returns the value's text escaped for placement between JSON quotes. Serialize produces a
    ''' quoted JSON string, and the quotes at both ends are cut off. Example: C:\x "y" becomes C:\\x
    ''' \"y\". Nothing and DBNull both give an empty string.
    ''' </summary>
    Private Function JsonTexto(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Dim serializer As New JavaScriptSerializer()
        Dim texto As String = serializer.Serialize(valor.ToString())
        Return texto.Substring(1, texto.Length - 2)
    End Function

    ''' <summary>
    ''' Here Get The Temporal Token
    ''' </summary>
    ''' <returns></returns>
    Private Function ObtenerTokenValid() As Boolean
        ' Reuses the held or file-cached token while its expiry lies in the future, and otherwise
        ' logs in with the stored credentials and caches the new token. The token file is read
        ' only when no token is held in memory.
        If KeyTokenTemp = "" Then
            Open_TokenLokal()
        End If
        Dim TokenExist As Boolean = False
        If KeyTokenTemp <> "" Then
            ' A token with an empty or unparsable expiry counts as expired, which forces a new
            ' login.
            If ValidodoXfecha(DateExpireToken) Then
                'retornar token olocal
                TokenExist = True
            Else
                ' Validar y Obtener token
                TokenExist = False
            End If
        End If
        ' Settings are loaded even on the cached-token path, so UrlLink and the series are ready
        ' for the caller's request.
        If UserHerePlatform = "" Then AbrirConfLocal()
        If TokenExist Then Return True


        Dim Correo As New Correo
        Dim Criterio As New Text.StringBuilder
        Criterio.Clear()
        Criterio.Append("{""userName"":""" & JsonTexto(UserHerePlatform) & """,""userPassword"":""" & JsonTexto(PassHerePlatform) & """}")
        Dim laApi As String = UrlLink & "api/Invoice/create_token_authenticator"
        ' A reply without success true leaves the token fields as they were and returns False.
        Dim rest As String = PostComProcesar(laApi, Criterio.ToString, "")

        Dim arr() As String = Split(rest & "|", "|")
        Dim ResultadoR As Boolean = False
        Try
            If arr(0) = "201" Then
                Dim jsonString As String = arr(1).Trim()
                Dim serializer As New JavaScriptSerializer()
                Dim data As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)

                Dim success As Boolean = False
                If data.ContainsKey("success") Then
                    success = CBool(data("success"))
                End If

                If success Then
                    ' When success is true but no token key is present, the old token is kept, yet
                    ' a new expiry is still written and True is returned.
                    If data.ContainsKey("token") Then
                        KeyTokenTemp = CStr(data("token"))   ''Token
                    End If
                    ''Actualizar Nuevo Token
                    Dim milfecha As DateTime = DateTime.Now
                    ' The expiry is set locally to one hour after now rather than taken from the
                    ' reply: a token obtained at 14:20:05 is reused until 15:20:05.
                    Dim tiempoadicional As Integer = 1 'Tiempo en Horas de Tiempo
                    Dim Filecha As DateTime = milfecha.AddHours(tiempoadicional)
                    ' A fixed year-first pattern, so the text is the same on any machine and
                    ' ValidodoXfecha reads it back with CDate.
                    Dim formato As String = "yyyy-MM-dd HH:mm:ss"
                    Dim fechaFormateada As String = Filecha.ToString(formato)
                    DateExpireToken = fechaFormateada
                    ' The two empty arguments fill the last two fields of the token line.
                    Save_TokenLokal(KeyTokenTemp, DateExpireToken, "", "")

                    ResultadoR = True
                End If
            End If
            Return ResultadoR
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the token file under RutaLocal with one line 'N|token|expiry|third|fourth';
    ''' settings live under RutaMain instead. Open_TokenLokal relies on token and expiry being the
    ''' second and third fields.
    ''' </summary>
    Private Function Save_TokenLokal(toprint As String, Ndatel As String, NnombreStrongID As String, NamePLantilla As String) As Boolean
        Dim ResultadoL As Boolean = False
        Dim fileName As String = RutaLocal.ToString & EmpFolder & "Servicios\LocltokSerdimpre.dll"
        Try
            FileOpen(1, fileName, OpenMode.Output)
            PrintLine(1, "N" & "|" & toprint & "|" & Ndatel & "|" & NnombreStrongID & "|" & NamePLantilla)
            FileClose(1)
            ResultadoL = True
        Catch TheError As System.Exception
            FileClose(1)
            ResultadoL = False
        End Try
        Return ResultadoL
    End Function
    Private Function Open_TokenLokal() As Boolean
        ' Reads the token file back into KeyTokenTemp and DateExpireToken. Returns False when the
        ' file is missing or unreadable, leaving both fields as they were.
        Dim fileName = RutaLocal.ToString & EmpFolder & "Servicios\LocltokSerdimpre.dll"
        If Not My.Computer.FileSystem.FileExists(fileName) Then
            Return False
        End If
        Try
            ' Lines are joined with no separator, so the single written line comes back without
            ' its line break.
            Dim objReader As New System.IO.StreamReader(fileName, System.Text.UTF8Encoding.UTF8)
            Dim sLine As String = ""
            Dim arrText As String = ""
            Do
                sLine = objReader.ReadLine()
                If (Not sLine Is Nothing) Then
                    arrText = arrText & sLine
                End If
            Loop Until sLine Is Nothing
            objReader.Close()
            objReader.Dispose()

            ' Two pipes are appended so arr(1) and arr(2) exist even for an empty or short file.
            ' An empty file gives three empty items, which leaves no token and forces a login.
            Dim arr As String() = Split(arrText & StrDup(2, "|"), "|")
            KeyTokenTemp = arr(1) : DateExpireToken = arr(2)
            Return True
        Catch TheError As System.Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' True only when ndatel parses with CDate and lies strictly after the current local time.
    ''' Empty or unparsable text gives False, and a value equal to now is already expired.
    ''' </summary>
    Public Function ValidodoXfecha(ndatel As String) As Boolean
        Dim Resultado As Boolean = True
        If ndatel = "" Then Return False
        Try
            Dim dateToValidate As DateTime = CDate(ndatel)
            Dim currentDate As DateTime = DateTime.Now
            If currentDate < dateToValidate Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Handle any exceptions
            Return False
        End Try
    End Function

#Region "FacturaDigital"

    ''' <summary>
    ''' Routes a document by Idtipoc: 3 and 4 go to ProcesaGuiaDespacho and every other value to
    ''' ProcesaDocInvoice. The guide takes its arguments by position, so vendedor, Transporte,
    ''' CajasBul and MensajeNuevo arrive as origin name, origin address, destination name and
    ''' destination address. Its reason is the fixed text 'Tralado entre Ubicaciones', and the
    ''' third-party client name and identity are not passed to it.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Nserie As String, Obji As Object, MontoTotalPropio As Double,
             MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
             clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String, Nemail As String, clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String,
             vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double,
             MensajeNuevo As String, PedNum As Integer,
             BasesImpo() As Double, TaxAmount() As Double,
             BasesImpoThrids() As Double, TaxAmountThirds() As Double, ByVal NroCtrlDev As String,
             ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ntasaCambioMoneda As Double
            ) As String
        Dim Resultado As String = "" 'No procesado

        If Idtipoc = 3 Or Idtipoc = 4 Then
            Dim Nvendedor As String = vendedor
            Dim Ntransporte As String = Transporte
            Dim NcajasBulto As String = CajasBul
            Dim NMensajenuevo As String = MensajeNuevo
            Dim NmotivoX As String = "Tralado entre Ubicaciones" 'MotivoGuia
            Resultado = ProcesaGuiaDespacho(Idtipoc, Nrft, NrofctAfectada, det_Pago, Nserie, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti,
                                            cii, Ndireccione, Ntelefcliente, Nemail, FechaEmite, FechaVence, Nvendedor, Ntransporte, NcajasBulto, NMensajenuevo, NmotivoX, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds,
                                            NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)
        Else
            Resultado = ProcesaDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Nserie, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail, clintiTerceros, ciiTerceros, FechaEmite, FechaVence,
                                          vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)
        End If
        Return Resultado
    End Function


#Region "InvoiceNormal"

    ''' <summary>
    ''' Here Processa Facturacion Digital
    ''' </summary>
    ''' <param name="Idtipoc"></param>
    ''' <param name="Nrft"></param>
    ''' <param name="det_Pago"></param>
    ''' <param name="Nserie"></param>
    ''' <param name="Obji"></param>
    ''' <param name="MontoTotalPropio"></param>
    ''' <param name="MontoTotalThirds"></param>
    ''' <param name="Nsubtotal"></param>
    ''' <param name="prdes"></param>
    ''' <param name="Tot_Desc"></param>
    ''' <param name="prRec"></param>
    ''' <param name="Tot_Recargo"></param>
    ''' <param name="Cond_pago"></param>
    ''' <param name="clinti"></param>
    ''' <param name="cii"></param>
    ''' <param name="Ndireccione"></param>
    ''' <param name="Ntelefcliente"></param>
    ''' <param name="Nemail"></param>
    ''' <param name="FechaEmite"></param>
    ''' <param name="FechaVence"></param>
    ''' <param name="vendedor"></param>
    ''' <param name="Transporte"></param>
    ''' <param name="CajasBul"></param>
    ''' <param name="MontosPagados"></param>
    ''' <param name="MontosPagadosDet"></param>
    ''' <param name="Mipago1"></param>
    ''' <param name="MensajeNuevo"></param>
    ''' <returns></returns>
    Friend Function ProcesaDocInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Nserie As String, Obji As Object, MontoTotalPropio As Double,
             MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
             clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String, Nemail As String, clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String,
             vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double,
             MensajeNuevo As String, PedNum As Integer,
             BasesImpo() As Double, TaxAmount() As Double,
             BasesImpoThrids() As Double, TaxAmountThirds() As Double, ByVal NroCtrlDev As String,
             ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ntasaCambioMoneda As Double
            ) As String
        ' Builds an invoice or note payload from the grid and totals, posts it to
        ' api/Invoice/add_list_invoice, and returns '201|' or '199|' plus LocalAnswer. Only new
        ' documents (Nrft '0') that have an email are accepted.
        If Not Nrft = "0" Then Return "199|Reimpresión No valida para este documento"
        If Nemail = "" Then Return "199|Es necesario un correo válido"
        Dim Resultado As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim NdocumentoOK, NRoControl As String
        NdocumentoOK = "" : NRoControl = ""
        ' The service receives '0' when no phone number is known.
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim prefixDocument As String = "FA"
        If UrlLink = "" Then AbrirConfLocal()
        If KeyTokenTemp = "" Then ObtenerTokenValid()
        Dim Nnotanc As String = ""
        ' Idtipoc picks the DocumentType code and the letter passed to AumentarNumbers: 1 gives
        ' '2' with 'b', 2 gives '3' with 'c', 3 gives '4' with 'q', and anything else '1' with
        ' 'a'. The note types also carry the affected document number.
        If Idtipoc = 1 Then
            prefixDocument = "2"
            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("b"c)
                NRoControl = NroCtrlDev
                ' A zero from AumentarNumbers stops here before any request. The caller gets the
                ' text in Resultado, which has no status prefix.
                If NCreditoGeneral = 0 Then Return Resultado
            Else
                NCreditoGeneral = Nrft
            End If
            NdocumentoOK = NCreditoGeneral
            ' The fragment ends in a comma because it is placed inside the invoice object just
            ' before documentoIdentidadCliente.
            Nnotanc = "" : Nnotanc = Chr(34) & "AffectedDocumentNumber" & Chr(34) & ":""" & NrofctAfectada & ""","
        ElseIf Idtipoc = 2 Then
            prefixDocument = "3"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c"c)
                NRoControl = NroCtrlDev
                If NDebitogeneral = 0 Then Return Resultado
            Else
                NDebitogeneral = Nrft
            End If
            NdocumentoOK = NDebitogeneral
            Nnotanc = "" : Nnotanc = Chr(34) & "AffectedDocumentNumber" & Chr(34) & ":""" & NrofctAfectada & ""","
        ElseIf Idtipoc = 3 Then
            prefixDocument = "4"   '' GN
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("q"c)
                NRoControl = NroCtrlDev
                If NDebitogeneral = 0 Then Return Resultado
            Else
                NDebitogeneral = Nrft
            End If
            NdocumentoOK = NDebitogeneral
            Nnotanc = "" : Nnotanc = Chr(34) & "AffectedDocumentNumber" & Chr(34) & ":""" & NrofctAfectada & ""","
        Else
            prefixDocument = "1"    '' Factura
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a"c)
                If NFacturaGeneral = "0" Then Return Resultado
            Else
                NFacturaGeneral = Nrft
            End If
            NdocumentoOK = NFacturaGeneral
        End If
        ' Numeric document numbers are padded to five digits, so '42' becomes '00042'; non-numeric
        ' text is sent unchanged.
        If IsNumeric(NdocumentoOK) Then
            NdocumentoOK = Format(Val(NdocumentoOK), "00000")
        End If
        Dim monedan As String = "VES"
        Dim nvalor As Integer = 2
        Dim MonexToUse As Integer = 1
        If NtipoMOnedaX = Monex1.ToString Then
            MonexToUse = 2 : nvalor = 4
            monedan = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            MonexToUse = 3 : nvalor = 4
            monedan = Left(Monex2.ToString, 3)
        End If
        Dim ErrLocal As String = "199|Error no Identificado"
        Dim a7 As String = ""
        Dim porceIGTF As Double = 3
        ' IGTF is fixed at 3 percent of NmontoIGTF, so 250 gives 7.5. A positive result adds a
        ' 'divisa' payment entry carrying both values.
        Dim NmontoigtfCalc As Double = NmontoIGTF * porceIGTF / 100
        Dim Renglones As New StringBuilder
        Dim Renglones2 As New StringBuilder
        Renglones.Length = 0
        Renglones2.Length = 0
        Dim Miprod As New Prod_listados
        Dim miImpuestoIntericio As Double = 0
        Dim gdvg As DataGridView = CType(Obji, DataGridView)
        ' Third-party amounts are added only when MontoTotalThirds is positive. BasesImpoThrids
        ' then needs at least five entries, because index 4 is read as the exempt amount and index
        ' 0 as the taxable base.
        If MontoTotalThirds > 0 Then
            Renglones2.Length = 0
            ' The plain fields pass through LTmonedaCH with the rate and currency, while the
            ' ...VES fields take the amounts unconverted. The fragment ends in a comma for the
            ' same placement as Nnotanc.
            Renglones2.Append(Chr(34) & "ExemptAmountThird" & Chr(34) & ":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(4), NtipoMOnedaX)) & "," &
                        Chr(34) & "TaxAmountThird" & Chr(34) & ":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmountThirds(0), NtipoMOnedaX)) & "," &
                        Chr(34) & "TaxBaseThird" & Chr(34) & ":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(0), NtipoMOnedaX)) & "," &
                        Chr(34) & "TaxPercentThird" & Chr(34) & ":" & PrepararMontosDBLparaDB(Iva1) & "," &
                        Chr(34) & "ExemptAmountThirdVES" & Chr(34) & ":" & PrepararMontosDBLparaDB(BasesImpoThrids(4)) & "," &
                        Chr(34) & "TaxAmountThirdVES" & Chr(34) & ":" & PrepararMontosDBLparaDB(TaxAmountThirds(0)) & "," &
                        Chr(34) & "TaxBaseThirdVES" & Chr(34) & ":" & PrepararMontosDBLparaDB(BasesImpoThrids(0)) & "," &
                        Chr(34) & "TaxPercentThirdVES" & Chr(34) & ":" & PrepararMontosDBLparaDB(Iva1) & "," &
                        Chr(34) & "TotalThirdVES" & Chr(34) & ":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalThirds, NtipoMOnedaX)) & "," &
                        Chr(34) & "IsThird" & Chr(34) & ":" & "true" & ",")
        End If

        Dim TipoCedula1 As String = GetTipoCedulaCustomer(cii)
        Dim Ncedul = cii
        ' Drops a leading letter so the prefix is not doubled: 'J123456' becomes '123456' and is
        ' sent as 'J123456' again, while '123456' stays and is sent as 'V123456'.
        If Ncedul <> "" AndAlso Not IsNumeric(Ncedul.Substring(0, 1)) Then Ncedul = Ncedul.Substring(1, Ncedul.Length - 1)
        ' An empty series is sent as 'A'.
        If Nserie = "" Then Nserie = "A"   '' AS Clabe aDefault
        Dim isThirds As String = "false"
        If MontoTotalThirds > 0 Then
            isThirds = "true"
        End If
        Nemail = Nemail.Replace(";", ",")

        Dim myemaila() As String = Split(Nemail, ",")
        Dim Corma As String = ""
        Dim contaNe As String = ""
        If myemaila.Length > 0 Then
            For nx As Integer = 0 To myemaila.Length - 1
                If nx > 0 Then Corma = ","
                contaNe = contaNe & Corma & Chr(34) & myemaila(nx) & Chr(34)
            Next
        End If
        Renglones.Length = 0
        ' Payload shape: {numeroSerie, cantidadFactura 1, facturas: [{numeroFactura, DocumentType,
        ' optional note and third-party fields, client data, fixed descripcionFactura, productos:
        ' [...], tasa_del_dia, order_payment_methods: [...]}]}. The closing brackets are appended
        ' only after the payment block, so every step in between must leave the builder inside the
        ' invoice object.
        Dim coma2 As String = Chr(34)
        '  POR FACTURA 
        Renglones.Append("{" & coma2 & "numeroSerie" & coma2 & ":" & coma2 & JsonTexto(Nserie) & coma2 & "," & coma2 & "cantidadFactura" & coma2 & _
                        ": 1," & coma2 & "facturas" & coma2 & ":  " & _
                        "[ {" & coma2 & "numeroFactura" & coma2 & ": " & coma2 & JsonTexto(NdocumentoOK) & coma2 & "," & coma2 & "DocumentType" & coma2 & ": " & coma2 & prefixDocument & coma2 & "," & Nnotanc & Renglones2.ToString & coma2 & "documentoIdentidadCliente" & _
                              coma2 & ": " & coma2 & JsonTexto(TipoCedula1 & Ncedul) & coma2 & "," & coma2 & "nombreRazonSocialCliente" & coma2 & ": " & coma2 & _
                              JsonTexto(clinti) & coma2 & "," & coma2 & "correoCliente" & coma2 & ": " & coma2 & _
                              JsonTexto(Nemail) & coma2 & "," & coma2 & "direccionCliente" & coma2 & ": " & coma2 & JsonTexto(Ndireccione) & coma2 & "," & coma2 & "telefonoCliente" & coma2 & ": " & coma2 & JsonTexto(Ntelefcliente) & coma2 & "," & coma2 & "descripcionFactura" & coma2 & ": " & _
                              coma2 & "Descripcion de prueba de facturas" & coma2 & "," & coma2 & "productos" & coma2 & ": [")
        ' Adds one product object per grid row, separated by commas; an empty grid sends an empty
        ' productos array. Columns read are 0 quantity, 1 code, 2 name, 3 unit price, 5 tax name
        ' and 16 a percentage. Columns 7, 10, 18 and 19 add text to the name.
        For e = 0 To gdvg.Rows.Count - 1
            If e > 0 Then Renglones.Append(",")
            Dim ppIva As Double = 0
            ' A non-numeric column 16 counts as 0.
            If IsNumeric(gdvg.Item(16, e).Value) Then ppIva = gdvg.Item(16, e).Value
            '' 7.1
            Dim CantiVenta As Double = CDbl(My_Formati(gdvg.Item(0, e).Value, 3, 0))
            Dim PreciVta As Double = CDbl(My_Formati(gdvg.Item(3, e).Value, DecTot, 0))
            Dim nPrvendita As Double = CDbl(My_Formati((PreciVta * CantiVenta), DecTot, 0))
            Dim Nivam1 As Double = CDbl(My_Formati((nPrvendita * ppIva / 100), DecTot, 0))
            ' Worked line, taking each My_Formati step as returning the same number: quantity 2,
            ' price 50 and column 16 at 0 give 100. With prdes 10, Dscto1 is 10.
            Dim TotalVenta1 As Double = CDbl(My_Formati((nPrvendita - Nivam1), DecTot, 0))
            Dim Dscto1 As Double = CDbl(My_Formati((TotalVenta1 * prdes / 100), DecTot, 0))
            Dim nRecargo As Double = CDbl(My_Formati((TotalVenta1 * prRec / 100), DecTot, 0))
            ' Continuing the example, prRec 0 gives 100 - (10 - 0) = 90, and prRec 5 gives 100 -
            ' (10 - 5) = 95.
            TotalVenta1 = CDbl(My_Formati((TotalVenta1 - (Dscto1 - nRecargo)), DecTot, 0))
            Dim MontoExento As Double = CDbl(My_Formati(Nivam1 + Dscto1 - nRecargo, DecTot, 0))
            miImpuestoIntericio += Dscto1
            Dim Nivam2 As Double = 0
            Dim ISAexent As String = "true"
            ' If DevTaxNowValorDbl returns 16 for the row's tax name, Nivam2 on 90 is 14.4 and the
            ' line is marked taxed. A result of 0 leaves the line exempt with no tax added.
            Dim nValorTAx1 As Double = DevTaxNowValorDbl(gdvg.Item(5, e).Value)
            If nValorTAx1 > 0 Then ''Nexcento 
                Nivam2 = TotalVenta1 * nValorTAx1 / 100
                ISAexent = "false"
            End If
            Dim Nproserialend As String = ""
            ' Extra identifiers are added to the product name: the lot from columns 18 and 19 when
            ' Fis7 is set, column 7 when Fis2 is set, and serials from column 10 unless
            ' PREPARAsERIAL is set.
            If Fis7 And Not CStr(gdvg.Item(18, e).Value) = "" And Not CStr(gdvg.Item(19, e).Value) = "" Then
                Dim NproductoIdfis7 As String = "Lote # " & gdvg.Item(18, e).Value & "-" & gdvg.Item(19, e).Value
                Nproserialend = Nproserialend & NproductoIdfis7 & " - "
            End If
            If Fis2 And gdvg.Item(7, e).Value <> Nothing Then Nproserialend = Nproserialend & gdvg.Item(7, e).Value & " - "
            If Trim(gdvg.Item(10, e).Value) <> "" And Not PREPARAsERIAL Then
                Dim mySerial As String() = Split(gdvg.Item(10, e).Value, "#")
                ' The loop stops one short of the last piece, so text after the final '#' is left
                ' out. 'A1#B2#' gives 'S/N: A1/ S/N: B2/ ', while 'A1#B2' gives only 'S/N: A1/ '.
                For w1 = LBound(mySerial) To UBound(mySerial) - 1 : Nproserialend = Nproserialend & "S/N: " & mySerial(w1) & "/ " : Next
            End If
            Dim Ncantiad As Integer = 1 ''Cant
            If Val(gdvg.Item(13, e).Value) = 1 Or Val(gdvg.Item(13, e).Value) = 5 Then
                Ncantiad = 1
            End If
            ' The tax letter follows the position of the row's tax name in DevTaxNameSTR: 0 and 5
            ' give 'E', 1 'G', 2 'R', 3 'A', 4 'P'. A name matching none stays 'G'.
            Dim Ntypetac As String = "G"
            If gdvg.Item(5, e).Value = DevTaxNameSTR(0) Then
                Ntypetac = "E"
            ElseIf gdvg.Item(5, e).Value = DevTaxNameSTR(1) Then
                Ntypetac = "G"
            ElseIf gdvg.Item(5, e).Value = DevTaxNameSTR(2) Then
                Ntypetac = "R"
            ElseIf gdvg.Item(5, e).Value = DevTaxNameSTR(3) Then
                Ntypetac = "A"
            ElseIf gdvg.Item(5, e).Value = DevTaxNameSTR(4) Then
                Ntypetac = "P"
            ElseIf gdvg.Item(5, e).Value = DevTaxNameSTR(5) Then
                Ntypetac = "E"
            End If
            Dim Totalpro1 As Double = TotalVenta1
            ' precioProducto carries this line total with tax, 90 + 14.4 = 104.4 in the example,
            ' converted by LTmonedaCH and sent as a quoted string. cantidadAdquirida is sent as an
            ' unquoted number.
            Dim Totalprovw As Double = CDbl(My_Formati(Totalpro1 + Nivam2, DecTot, 0))
            ' Name and description both use this text cut to 70 characters, so long lot or serial
            ' text is truncated.
            Dim Themynames1 As String = ReemP(gdvg.Item(2, e).Value) & " " & Nproserialend
            Renglones.Append(("{" & Chr(34) & "codigoProducto" & Chr(34) & ":" & Chr(34) & JsonTexto(gdvg.Item(1, e).Value) & Chr(34) & "," & Chr(34) & "nombreProducto" & Chr(34) & ":" & Chr(34) &
                             JsonTexto(Left(Themynames1, 70)) & Chr(34) & "," & Chr(34) & "descripcionProducto" & Chr(
                                  34) & ":" & Chr(34) & JsonTexto(Left(Themynames1, 70)) & Chr(34) & "," & Chr(34) & "tipoImpuesto" & Chr(34) & ":" & Chr(34) & Ntypetac & Chr(
                                      34) & "," & Chr(34) & "cantidadAdquirida" & Chr(34) & ":" & PrepararMontosDBLparaDB(CantiVenta) & "," & Chr(34) & "precioProducto" & Chr(
                                      34) & ":" & Chr(34) & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Totalprovw, NtipoMOnedaX)) & Chr(34)))
            Renglones.Append("}")
        Next

        Renglones.Append("],")

        ' The rate is written with invariant culture, so 36.5 is sent as '36.5' with a dot
        ' whatever the machine's regional settings.
        Renglones.Append(Chr(34) & "tasa_del_dia" & Chr(34) & ": " & Chr(34) & ntasaCambioMoneda.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & "," & Chr(34) & "order_payment_methods" & Chr(34) & ": " & "[")
        '          Forma de Pago e 
        Dim nhf1 As Boolean = False
        ' Payments are listed only when Cond_pago is False; otherwise the array stays empty. nhf1
        ' records whether an entry is already written, so each later entry is preceded by a comma.
        If Cond_pago = False Then
            If NmontoigtfCalc > 0 Then
                If nhf1 Then Renglones.Append(",")
                ' The IGTF entry comes first. monto is the amount the levy applies to and igtf the
                ' computed 3 percent.
                Dim ndprod As String = "divisa"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(NmontoIGTF) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(NmontoigtfCalc) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & Chr(34) & "}")
                nhf1 = True
            End If
            ' Slots map to fixed method names: 0 efectivo; 1, 2, 3, 5, 6 and 7 transferencia; 4
            ' and 10 divisa; 9 pago movil. Each is sent only when its amount is positive,
            ' MontosPagados needs at least eleven slots on this path, and slot 8 is not sent.
            If MontosPagados(0) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "efectivo"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(0)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & Chr(34) & "}")
                nhf1 = True
            End If

            If MontosPagados(1) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "transferencia"
                ' The transfer and pago movil entries take their reference text from
                ' MontosPagadosDet(1).
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(1)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & JsonTexto(MontosPagadosDet(1)) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(2) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "transferencia"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(2)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & JsonTexto(MontosPagadosDet(1)) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(3) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "transferencia"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(3)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & JsonTexto(MontosPagadosDet(1)) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(4) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "divisa"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(4)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(5) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "transferencia"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(5)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & JsonTexto(MontosPagadosDet(1)) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(6) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "transferencia"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(6)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & JsonTexto(MontosPagadosDet(1)) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(7) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "transferencia"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(7)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & JsonTexto(MontosPagadosDet(1)) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(9) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "pago movil"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(9)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & JsonTexto(MontosPagadosDet(1)) & Chr(34) & "}")
                nhf1 = True
            End If
            If MontosPagados(10) > 0 Then
                If nhf1 Then Renglones.Append(",")
                Dim ndprod As String = "divisa"
                Renglones.Append("{" & Chr(34) & "order_payment_method" & Chr(34) & ":" & Chr(34) & ndprod & Chr(34) & "," & Chr(34) & "monto" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(MontosPagados(10)) & Chr(34) & "," & Chr(34) & "igtf" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(0) & Chr(34) & "," & Chr(34) & "banco" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "telefono_pago_movil" & Chr(34) & ":" & Chr(34) & Chr(34) & "," & Chr(34) & "numero_de_referencia_de_operacion" & Chr(34) & ":" & Chr(34) & Chr(34) & "}")
                nhf1 = True
            End If
        End If

        ' Closes order_payment_methods, then the invoice object, the facturas array and the root
        ' object, in that order.
        Renglones.Append("]")

        Renglones.Append("}")
        Renglones.Append("]")
        Renglones.Append("}")
        Dim api As String = UrlLink & "api/Invoice/add_list_invoice"
        Dim FactResult As String = PostComProcesar(api, Renglones.ToString, KeyTokenTemp)
        ' On rejection, DisminuirNumbers is called with the same letter that AumentarNumbers
        ' received above. Nrft is '0' on every path that reaches here.
        If AdministraResultadoLoc(FactResult) Then
            ErrLocal = "201|" & LocalAnswer
        Else
            ErrLocal = "199|" & LocalAnswer
            If Idtipoc = 1 Then
                If Nrft = "0" Then DisminuirNumbers("b"c)
            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then DisminuirNumbers("c"c)
            ElseIf Idtipoc = 3 Then
                If Nrft = "0" Then DisminuirNumbers("q"c)
            Else
                If Nrft = "0" Then DisminuirNumbers("a"c)
            End If
        End If
        Return ErrLocal
    End Function

#End Region

#Region "guia de despacho"

    ''' <summary>
    ''' here Procesa la guia de despacho digital
    ''' </summary>
    ''' <param name="Idtipoc"></param>
    ''' <param name="Nrft"></param>
    ''' <param name="det_Pago"></param>
    ''' <param name="Nserie"></param>
    ''' <param name="Obji"></param>
    ''' <param name="MontoTotalPropio"></param>
    ''' <param name="MontoTotalThirds"></param>
    ''' <param name="Nsubtotal"></param>
    ''' <param name="prdes"></param>
    ''' <param name="Tot_Desc"></param>
    ''' <param name="prRec"></param>
    ''' <param name="Tot_Recargo"></param>
    ''' <param name="Cond_pago"></param>
    ''' <param name="clinti"></param>
    ''' <param name="cii"></param>
    ''' <param name="Ndireccione"></param>
    ''' <param name="Ntelefcliente"></param>
    ''' <param name="Nemail"></param>
    ''' <param name="FechaEmite"></param>
    ''' <param name="FechaVence"></param>
    ''' <param name="norigen"></param>
    ''' <param name="norigenAddress"></param>
    ''' <param name="ndestino"></param>
    ''' <param name="ndestinoAddress"></param>
    ''' <param name="nMotivo"></param>
    ''' <param name="MontosPagados"></param>
    ''' <param name="MontosPagadosDet"></param>
    ''' <returns></returns>
    Friend Function ProcesaGuiaDespacho(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Nserie As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double,
             Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String,
             Ndireccione As String, Ntelefcliente As String, Nemail As String, FechaEmite As String, FechaVence As String, norigen As String,
             norigenAddress As String, ndestino As String, ndestinoAddress As String,
             nMotivo As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double,
             MensajeNuevo As String, PedNum As Integer,
             BasesImpo() As Double, TaxAmount() As Double,
             BasesImpoThrids() As Double, TaxAmountThirds() As Double, ByVal NroCtrlDev As String,
             ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ntasaCambioMoneda As Double
            ) As String
        ' Builds a dispatch guide, posts it to documents/createandapprove, and returns '201|' or
        ' '199|' plus LocalAnswer. Like ProcesaDocInvoice, it accepts only Nrft '0' with an email
        ' present.
        If Not Nrft = "0" Then Return "199|Reimpresión No valida para este documento"
        If Nemail = "" Then Return "199|Es necesario un correo válido"
        Dim Resultado As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim NdocumentoOK, NRoControl As String
        NdocumentoOK = "" : NRoControl = ""
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim prefijDocument As String = "FA"
        If UrlLink = "" Then AbrirConfLocal()
        If KeyTokenTemp = "" Then ObtenerTokenValid()
        Dim Nnotanc As String = ""
        ' Both branches send DocumentType 'GD' and draw the number with letter 'd'. They differ
        ' only in which shared variable keeps it: NNotadeEntrega for Idtipoc 3 and NGuiaDespacho
        ' otherwise. Unlike invoices, the number is sent without zero padding.
        If Idtipoc = 3 Then
            prefijDocument = "GD"  'Nota de entrega
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("d"c)
                If NNotadeEntrega = 0 Then Return Resultado
            Else
                NNotadeEntrega = Nrft
            End If
            NdocumentoOK = NNotadeEntrega
        Else
            prefijDocument = "GD"  'Guia de Despacho
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d"c)
                If NGuiaDespacho = 0 Then Return Resultado
            Else
                NGuiaDespacho = Nrft
            End If
            NdocumentoOK = NGuiaDespacho
        End If
        Dim monedan As String = "VES"
        Dim nvalor As Integer = 2
        Dim MonexToUse As Integer = 1
        ' Currency is the first three characters of Monex1 or Monex2 when NtipoMOnedaX matches one
        ' of them, and 'VES' otherwise.
        If NtipoMOnedaX = Monex1.ToString Then
            MonexToUse = 2 : nvalor = 4
            monedan = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            MonexToUse = 3 : nvalor = 4
            monedan = Left(Monex2.ToString, 3)
        End If
        Dim ErrLocal As String = "199|Error no Identificado"
        Dim a7 As String = ""
        Dim porceIGTF As Double = 3
        Dim NmontoigtfCalc As Double = NmontoIGTF * porceIGTF / 100
        Dim Renglones As New StringBuilder
        Dim Renglones2 As New StringBuilder
        Dim Renglones3 As New StringBuilder
        Renglones2.Length = 0
        Renglones3.Length = 0
        Dim Miprod As New Prod_listados
        Dim miImpuestoIntericio As Double = 0
        Dim gdvg As DataGridView = CType(Obji, DataGridView)
        ' Each grid row becomes a Details entry with its description, quantity and product code as
        ' OperationCode. UnitPrice, Amount, TaxAmount, TaxPercent and TotalAmount are sent as the
        ' string '0', and IsExempt as 'false'.
        For e = 0 To gdvg.Rows.Count - 1
            If e > 0 Then Renglones2.Append(",")
            ' Here the tax percentage comes from the row's tax name, and column 16 goes separately
            ' into ppIva3.
            Dim ppIva = DevTaxNowValorDbl(gdvg.Item(5, e).Value)
            Dim ppIva3 As Double = 0
            If IsNumeric(gdvg.Item(16, e).Value) Then ppIva3 = gdvg.Item(16, e).Value
            '' 7.1
            Dim CantiVenta As Double = CDbl(My_Formati(gdvg.Item(0, e).Value, 3, 0))
            Dim PreciVta As Double = CDbl(My_Formati(gdvg.Item(3, e).Value, DecTot, 0))
            Dim nPrvendita As Double = CDbl(My_Formati((PreciVta * CantiVenta), DecTot, 0))
            Dim Nivam1 As Double = CDbl(My_Formati((nPrvendita * ppIva3 / 100), DecTot, 0))
            Dim TotalVenta1 As Double = CDbl(My_Formati((nPrvendita - Nivam1), DecTot, 0))
            Dim Dscto1 As Double = CDbl(My_Formati((TotalVenta1 * prdes / 100), DecTot, 0))
            Dim nRecargo As Double = CDbl(My_Formati((TotalVenta1 * prRec / 100), DecTot, 0))
            ' On this path both discount and recargo are subtracted: 100 - (10 + 5) = 85 for the
            ' figures used in the invoice example.
            TotalVenta1 = CDbl(My_Formati((TotalVenta1 - (Dscto1 + nRecargo)), DecTot, 0))
            Dim MontoExento As Double = CDbl(My_Formati(Nivam1 + Dscto1 - nRecargo, DecTot, 0))
            miImpuestoIntericio += Dscto1
            Dim Nivam2 As Double = 0
            Dim ISAexent As String = "true"
            If ppIva > 0 Then ''Nexcento 
                Nivam2 = CDbl(My_Formati(TotalVenta1 * ppIva / 100, DecTot, 0))
                ISAexent = "false"
            End If
            Dim Nproserialend As String = ""
            If Fis7 And Not CStr(gdvg.Item(18, e).Value) = "" And Not CStr(gdvg.Item(19, e).Value) = "" Then
                Dim NproductoIdfis7 As String = "Lote # " & gdvg.Item(18, e).Value & "-" & gdvg.Item(19, e).Value
                Nproserialend = Nproserialend & NproductoIdfis7 & " - "
            End If
            If Fis2 And gdvg.Item(7, e).Value <> Nothing Then Nproserialend = Nproserialend & gdvg.Item(7, e).Value & " - "
            If Trim(gdvg.Item(10, e).Value) <> "" And Not PREPARAsERIAL Then
                Dim mySerial As String() = Split(gdvg.Item(10, e).Value, "#")
                For w1 = LBound(mySerial) To UBound(mySerial) - 1 : Nproserialend = Nproserialend & "S/N: " & mySerial(w1) & "/ " : Next
            End If
            ' The description is escaped as a whole after the lot and serial text is added.
            ' Quantity is quoted here, while the invoice path sends it as a number.
            Renglones2.Append("{" & Chr(34) & "Description" & Chr(
                              34) & ":" & Chr(34) & JsonTexto(ReemP(gdvg.Item(2, e).Value) & " " & Nproserialend) & Chr(34) & "," & Chr(34) & "Quantity" & Chr(34) & ":" & Chr(34) & PrepararMontosDBLparaDB(CantiVenta) & Chr(
                                  34) & "," & Chr(34) & "UnitPrice" & Chr(34) & ":" & Chr(34) & 0 & Chr(34) & "," & Chr(34) & "Amount" & Chr(34) & ":" & Chr(
                                      34) & 0 & Chr(34) & "," & Chr(34) & "TaxAmount" & Chr(34) & ":" & Chr(34) & 0 & Chr(34) & "," & Chr(34) & "TaxPercent" & Chr(34) & ":" & Chr(
                                          34) & 0 & Chr(34) & "," & Chr(34) & "IsExempt" & Chr(34) & ":" & Chr(34) & "false" & Chr(34) & "," & Chr(34) & "OperationCode" & Chr(
                                              34) & ":" & Chr(34) & JsonTexto(ReemP(gdvg.Item(1, e).Value)) & Chr(34) & "," & Chr(34) & "TotalAmount" & Chr(
                                                  34) & ":" & Chr(34) & 0 & Chr(34) & "}")
        Next
        Renglones.Length = 0
        ' The header carries SerieStrongId from settings, the emission time as yyyy-MM-ddTHH:mm:ss
        ' in invariant culture, template 'SandboxGD', and every monetary total as 0 with
        ' ExchangeRate 1 and TaxPercent from Iva1. Extra nests the origin and receiving warehouses
        ' and the reason. CDate parses FechaEmite under the current culture, and text it cannot
        ' read throws out of this method.
        Renglones.Append("{" & Chr(34) & "SerieStrongId" & Chr(34) & ":" & Chr(34) & strongIdTemp & Chr(34) & "," & Chr(
                                        34) & "DocumentType" & Chr(34) & ":" & Chr(34) & prefijDocument & Chr(34) & "," & Chr(34) & "Number" & Chr(34) & ":" & Chr(34) & NdocumentoOK & Chr(34) & "," & Chr(34) & "EmissionDateAndTime" & Chr(
                                        34) & ":" & Chr(34) & CDate(FechaEmite).ToString("yyyy-MM-dd'T'HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & "," & Chr(
                                        34) & "Name" & Chr(34) & ":" & Chr(34) & JsonTexto(clinti) & Chr(34) & "," & Chr(34) & "FiscalRegistry" & Chr(
                                        34) & ":" & Chr(34) & JsonTexto(cii) & Chr(34) & "," & Chr(34) & "Address" & Chr(34) & ":" & Chr(34) & JsonTexto(Ndireccione) & Chr(
                                        34) & "," & Chr(34) & "Phone" & Chr(34) & ":" & Chr(34) & JsonTexto(Ntelefcliente) & Chr(34) & "," & Chr(34) & "EmailTo" & Chr(
                                        34) & ":" & Chr(34) & JsonTexto(Nemail) & Chr(34) & "," & Chr(34) & "PaymentType" & Chr(34) & ":" & Chr(34) & JsonTexto(det_Pago) & Chr(
                                        34) & "," & Chr(34) & "TemplateName" & Chr(34) & ":" & Chr(34) & "SandboxGD" & Chr(34) & "," & Chr(34) & "Currency" & Chr(
                                        34) & ":" & Chr(34) & monedan & Chr(34) & "," & Chr(34) & "ExemptAmount" & Chr(
                                        34) & ":" & 0 & "," & Chr(34) & "TaxBase" & Chr(
                                        34) & ":" & 0 & "," & Chr(34) & "TaxAmount" & Chr(34) & ":" & 0 & "," & Chr(
                                        34) & "TaxPercent" & Chr(34) & ":" & PrepararMontosDBLparaDB(Iva1) &
                                        "," & Chr(34) & "Total" & Chr(34) & ":" & 0 & "," & Chr(
                                        34) & "ConversionCurrency" & Chr(34) & ":" & Chr(34) & "VES" & Chr(34) & "," & Chr(34) & "ExemptAmountVES" & Chr(34) & ":" & 0 & "," & Chr(
                                        34) & "TaxBaseVES" & Chr(34) & ":" & 0 & "," & Chr(34) & "TaxAmountVES" & Chr(34) & ":" & 0 & "," & Chr(
                                        34) & "TaxPercentVES" & Chr(34) & ":" & PrepararMontosDBLparaDB(Iva1) & "," & Chr(
                                        34) & "TotalVES" & Chr(34) & ":" & 0 & "," & Chr(
                                        34) & "GrandTotalVES" & Chr(34) & ":" & 0 & "," & Chr(34) & "ExchangeRate" & Chr(
                                        34) & ":" & 1 & "," & Chr(34) & "Extra" & Chr(
                                        34) & ":{" & Chr(34) & "OriginWarehouse" & Chr(34) & ":{" & Chr(34) & "Name" & Chr(34) & ":" & Chr(34) & JsonTexto(norigen) & Chr(
                                            34) & "," & Chr(34) & "Address" & Chr(34) & ":" & Chr(34) & JsonTexto(norigenAddress) & Chr(34) & "}," & Chr(34) & "ReceivingWarehouse" & Chr(34) & ":{" & Chr(34) & "Name" & Chr(34) & ":" & Chr(34) & JsonTexto(ndestino) & Chr(
                                            34) & "," & Chr(34) & "Address" & Chr(34) & ":" & Chr(34) & JsonTexto(ndestinoAddress) & Chr(34) & "}," &
                                    Chr(34) & "Reason" & Chr(34) & ":" & Chr(34) & JsonTexto(nMotivo) & Chr(34) & "}," &
                                    Chr(34) & "Details" & Chr(34) & ":[" &
                                    Renglones2.ToString & "]" & "}")

        ' The guide is sent to a different endpoint from invoices, with its own body layout. The
        ' reply still goes through AdministraResultadoLoc, so a rejection shows the same dialog.
        Dim api As String = UrlLink & "documents/createandapprove"
        Dim FactResult As String = PostComProcesar(api, Renglones.ToString, KeyTokenTemp)
        If AdministraResultadoLoc(FactResult) Then
            ErrLocal = "201|" & LocalAnswer
        Else
            ErrLocal = "199|" & LocalAnswer
            ' Both branches took their number from "d", so it is given back on rejection.
            If Nrft = "0" Then DisminuirNumbers("d"c)
        End If
        Return ErrLocal
    End Function

#End Region

#End Region

End Class
