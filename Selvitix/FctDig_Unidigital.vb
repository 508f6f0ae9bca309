' Sends invoices, credit and debit notes, dispatch guides and withholding vouchers as JSON to a
' remote digital-invoicing web service, and asks the same service for control numbers, series
' lists and email notices. AbrirConfLocal reads settings from a text file into fields, and
' ObtenerTokenValid fills a bearer token that is cached, with its local expiry time, in a second
' file. The document requests reuse that token. Every POST goes through PostComProcesar, which
' returns "code|body", where 201 means HTTP 200 and 199 means the request threw.
' AdministraResultadoLoc turns that text into a pipe-separated summary kept in the shared
' LocalAnswer field. Most entry points first load the configuration when UrlLink is empty and then
' a token when UniToken is empty, because both go into every URL and Authorization header.
Imports System
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Windows.Forms


''' <summary>
''' Configuration, token, series id and the last parsed answer are instance fields. A new instance
''' therefore starts empty and refills them from the two files on its first request.
''' </summary>
Public Class FctDig_Unidigital

    ''' <summary>
    ''' Evaluated once, when the instance is created. The issuer id sent in withholding vouchers is
    ''' whatever RifEmpresa held at that moment, and later changes to it are not picked up.
    ''' </summary>
    Dim RifEmisor As String = RifEmpresa.ToString()
    ''' <summary>
    ''' UniToken stays empty until Open_TokenLokal or a login fills it, and the empty check drives
    ''' the lazy loading elsewhere. DateExpireToken holds "yyyy-MM-dd HH:mm:ss" text that
    ''' ValidodoXfecha parses back with CDate. UserUnidig and PassUniDig are fields 0 and 1 of the
    ''' configuration file.
    ''' </summary>
    Dim UniToken, DateExpireToken, UserUnidig, PassUniDig As String
    ''' <summary>
    ''' strongIdSeries is the configured series from field 2 after Val. strongIdTemp is the strongId
    ''' of the login series whose name equals it, or the value restored from the token file.
    ''' plantillaIdTemp ends as the name of the last template in the login reply.
    ''' </summary>
    Dim strongIdTemp, strongIdSeries, plantillaIdTemp, plantillaId As String
    ''' <summary>
    ''' Set to 1 only when configuration fields 3 and 5 match exactly the combo texts that
    ''' ListarConfOptions offers; every other text leaves them at 0.
    ''' </summary>
    Dim EnviarEmailconFct, EnviarSmsconFct As Byte
    ''' <summary>
    ''' True only when configuration field 4 matches exactly the text "Enviar Items del documento".
    ''' </summary>
    Dim ItemsDeatails As Boolean
    ''' <summary>
    ''' Base URL taken from configuration field 19. Paths such as "documents/createandapprove" are
    ''' appended with no separator, so the stored value needs its trailing slash.
    ''' </summary>
    Dim UrlLink As String
    ''' <summary>
    ''' Requests in this class build on UrlLink. This value is only handed out by GetLinkDefault,
    ''' for example to prefill the configuration form.
    ''' </summary>
    Dim llinkkDefault As String = "https://qa.unidigital.global/digitalinvoice-core/"
    ''' <summary>
    ''' AdministraResultadoLoc rewrites this on every call, and the calling method reads it straight
    ''' afterwards to build its own "201|" or "199|" result.
    ''' </summary>
    Dim LocalAnswer As String = ""


    ''' <summary>
    ''' Returns true when the cached token has not yet reached its local expiry, in which case no
    ''' request is made. Otherwise it returns true only when a new login succeeds.
    ''' </summary>
    Friend Function CheckConnectionion() As Boolean

        Return ObtenerTokenValid()
    End Function


    ''' <summary>
    ''' Asks the service for the control number of document ndoc of type ntipoDoc in the series
    ''' strongIdTemp. It returns the "control" value of the reply's "result" object as text, or ""
    ''' on any failure. For example, type "FA" and number "00000015" give a URL ending in
    ''' "type/FA/number/00000015/anulled/false".
    ''' </summary>
    Friend Function ObtenerNroControl(ntipoDoc As String, ndoc As String) As String
        If UrlLink = "" Then AbrirConfLocal()
        Dim Resp As String = "199|Error no Identificado"
        Dim jsonBodyPago As New StringBuilder()
        jsonBodyPago.Clear()
        ' The login also fills strongIdTemp, which forms part of the URL below, so the token must
        ' be loaded before the URL is built.
        If UniToken = "" Then ObtenerTokenValid()
        ' Every call blocks the calling thread for one second before the request is sent.
        Threading.Thread.Sleep(1000)
        Dim CompleteUrl As String = UrlLink & "documents/serie/" & strongIdTemp & "/type/" & ntipoDoc & "/number/" & ndoc & "/anulled/false"
        ' The request is sent as a POST with an empty body and the bearer token, so the reply
        ' comes back in PostComProcesar's "code|body" form.
        Dim PostorGet As String = PostComProcesar(CompleteUrl, "", UniToken)
        Dim Nrocontrol As String = ""
        ' The appended "|" makes res(1) exist even when the reply has no separator. res(1) holds
        ' the whole body, pipes included.
        Dim res() As String = Split(PostorGet & "|", "|", 2)
        res(1) = res(1).TrimEnd("|"c)
        Try
            ' Only an HTTP 200 reply, which PostComProcesar reports as "201", is parsed. A
            ' "199|..." failure or any other status returns "" without a message.
            If res(0) = "201" Then
                Dim jsonString As String = res(1)
                Dim serializer As New JavaScriptSerializer()
                Dim jsonDictionary As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)
                ' Extraer de result el control 
                If jsonDictionary.ContainsKey("result") Then
                    Dim result1 As Dictionary(Of String, Object) = jsonDictionary("result")
                    If result1.ContainsKey("control") Then
                        ' JavaScriptSerializer gives an Integer for a small whole number. A quoted
                        ' string, or any other type in "control", makes DirectCast throw, and the
                        ' Catch turns that into "".
                        Dim control As Integer = DirectCast(result1("control"), Integer)
                        ' The Integer becomes plain digits with no zero padding; for example,
                        ' control 12345 returns "12345".
                        Nrocontrol = control
                    End If
                End If
            End If
            Return Nrocontrol
        Catch Err As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Sends a GET request with the bearer token and returns the raw body, without a status prefix,
    ''' only when the status is 200. It returns "" when the status is anything else or when the
    ''' request throws. HttpWebRequest throws for 4xx and 5xx, so those cases reach the Catch.
    ''' </summary>
    Friend Function GETComProcesar(ByVal laadressStr As String, TokenBearer As String) As String
        Try

            Dim laadress As String = laadressStr
            Dim jsonBodyPago As New StringBuilder()
            jsonBodyPago.Clear()


            Dim request As WebRequest = WebRequest.Create(laadress)
            request.Method = "GET"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            Dim Result As String = ""
            Dim succes As Byte = 1
            Dim response As WebResponse = request.GetResponse()
            Dim statusCode = CType(response, HttpWebResponse).StatusCode
            If statusCode = 200 Then
                Dim reader As New StreamReader(response.GetResponseStream())
                Dim responseData As String = reader.ReadToEnd()
                Result = responseData
                succes = 0
            End If
            response.Close()
            ' succes stays 1 when the status was not 200, so a body from, say, a 204 reply is
            ' discarded and "" is returned.
            If succes = 1 Then Result = ""

            Return Result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Posts an empty body to "series/list" and deserializes the reply into RootObject. It then
    ''' shows the first series' lastControlNumberUsed and strongId in a message box. It returns true
    ''' only after that message. An empty result list makes result(0) throw, and the Catch returns
    ''' False.
    ''' </summary>
    Private Function ObtenerCorrelativos() As Boolean
        If UrlLink = "" Then AbrirConfLocal()

        Dim Resp As String = "199|Error no Identificado"
        Dim jsonBodyPago As New StringBuilder()
        jsonBodyPago.Clear()
        If UniToken = "" Then ObtenerTokenValid()
        Dim UrlLinkComplete As String = UrlLink & "series/list"
        Dim PostorGet As String = PostComProcesar(UrlLinkComplete, jsonBodyPago.ToString(), UniToken)
        Dim Resulto As Boolean = False
        ' This split has no limit, so res(1) holds the reply body only up to its first pipe
        ' character.
        Dim res() As String = Split(PostorGet & "|", "|")
        Try
            If res(0) = "201" Then
                Dim jsonString As String = res(1)
                Dim serializer As New JavaScriptSerializer()
                Dim Resul As RootObject = serializer.Deserialize(Of RootObject)(jsonString)
                Dim hasErrors As Boolean = Resul.hasErrors
                Dim strId As String = Resul.result(0).strongId
                Dim Name As String = Resul.result(0).name
                Dim calcu As Boolean = Resul.result(0).calculatedByCompany
                Dim corre As String = Resul.result(0).lastControlNumberUsed

                MsgBox("Correlativo: " & corre & vbCrLf & "Stronf ID: " & strId, MsgBoxStyle.Information, "Respuesta Satisfactoria")
                Resulto = True
            End If

            Return Resulto
        Catch Err As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Entry point for the configuration form. It returns what ObtenerCorrelativos returns,
    ''' including its message box on success.
    ''' </summary>
    Friend Function CheckCorrelativos() As Boolean

        Return ObtenerCorrelativos()
    End Function


    Friend Function GetLinkDefault() As String
        Return llinkkDefault
    End Function

    ''' <summary>
    ''' Reads the configuration file under RutaMain and EmpFolder and joins all its lines with no
    ''' separator between them. It returns "" when the file is missing or cannot be read. It uses
    ''' file number 1, which Save_ConfDfacture and AbrirConfLocal's error path also use, so another
    ''' file still open on number 1 makes FileOpen throw and this returns "".
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim rutlocal = RutaMain.ToString() & EmpFolder & "Servicios\confUNidiL_Key.dll"

        Try
            If Not My.Computer.FileSystem.FileExists(rutlocal) Then Return ""

            Dim Toprint As String = ""
            FileOpen(1, rutlocal, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            While Not EOF(1)
                ' LineInput drops line breaks, so a file saved over several lines becomes one
                ' string. Any "||" separators that AbrirConfLocal splits on still come through
                ' unchanged.
                Toprint = Toprint & LineInput(1)
            End While
            FileClose(1)
            Return Toprint
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Overwrites the configuration file with toprint followed by a line break, and returns False
    ''' when the write throws. AbrirConfLocal reads fields 0 to 5 and field 19, so a usable text
    ''' needs at least twenty fields joined by "||".
    ''' </summary>
    Public Function Save_ConfDfacture(toprint As String) As Boolean
        Dim rutlocal = RutaMain.ToString() & EmpFolder & "Servicios\confUNidiL_Key.dll"

        Try
            FileOpen(1, rutlocal, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the labels and combo boxes of the Fact_digi_config form. The combo texts are the exact
    ''' strings AbrirConfLocal compares fields 3, 4 and 5 against, so a change to either side has to
    ''' be made in both places. CmbM4 is left empty.
    ''' </summary>
    Friend Sub ListarConfOptions()
        Fact_digi_config.Lbldet1.Text = "Usuario"
        Fact_digi_config.Lbldet2.Text = "Contraseña"
        Fact_digi_config.Lbldet3.Text = "Numero de Serie"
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

    End Sub

    ''' <summary>
    ''' Builds a body such as {"Control":"123"} from NroControl, sends it through PostComProcesar
    ''' and lets AdministraResultadoLoc judge the reply. The answer is "201|" or "199|" followed by
    ''' LocalAnswer.
    ''' </summary>
    Friend Function AnularInvoice(NroControl As String) As String
        Dim Resulta1 As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        If UniToken = "" Then AbrirConfLocal()

        Dim Resp As String = "199|Error no Identificado"
        Dim jsonBodyPago As New StringBuilder()
        jsonBodyPago.Clear()
        jsonBodyPago.Append("{""Control"":""" & NroControl & """}")
        Dim CompleteUrl As String = ""
        Dim PostorGet As String = PostComProcesar(CompleteUrl, jsonBodyPago.ToString(), UniToken)
        Dim resultd As Boolean = AdministraResultadoLoc(PostorGet)
        ' When the reply is empty, LocalAnswer already begins with its own code, so the result
        ' reads "199|199|Sin datos recibidos|0|0|0|0|0|0|0".
        If resultd Then Resp = "201" & "|" & LocalAnswer Else Resp = "199" & "|" & LocalAnswer

        Return Resp
    End Function


    ''' <summary>
    ''' Asks the service to email an issued document. ntipodoc "NCD" maps to "NC", "NDB" maps to
    ''' "ND", and anything else is sent as "FA". It returns "message|true" only when the service
    ''' confirms the notice was queued; every other case returns a fixed error text ending in
    ''' "|false".
    ''' </summary>
    Friend Function EnviarEmailInvoice(ntipodoc As String, nnumber As String, emailstr As String) As String
        Dim Resp As String = "199|Error no Identificado"
        If UrlLink = "" Then AbrirConfLocal()
        If UniToken = "" Then ObtenerTokenValid()
        Dim ardcTIPO As String = "FA"
        If ntipodoc = "NCD" Then
            ardcTIPO = "NC"
        ElseIf ntipodoc = "NDB" Then
            ardcTIPO = "ND"
        End If

        Dim jsonBodyPago As New StringBuilder()
        jsonBodyPago.Clear()
        ' nnumber is inserted without quotes, so it must be numeric text. emailstr becomes the
        ' only entry of the "emails" array. For example, "NCD" and "15" give
        ' {"serie":"0","documenttype":"NC","number":15,"emails":[...]}.
        jsonBodyPago.Append("{""serie"":""0"",""documenttype"":""" & ardcTIPO & """,""number"":" & nnumber & ",""emails"":[""" & emailstr & """]}")
        Dim CompleteUrl As String = UrlLink & "documents/notified"
        Dim PostorGet As String = PostComProcesar(CompleteUrl, jsonBodyPago.ToString(), UniToken)
        ' The split has no limit, so only the part of the body before its first pipe reaches the
        ' JSON parser.
        Dim res() As String = Split(PostorGet & "|", "|")
        Dim mensaje As String = ""

        Try
            If res(0) = "201" Then
                Dim jsonString As String = res(1)
                Dim serializer As New JavaScriptSerializer()
                Dim jsonDictionary As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)
                If jsonDictionary.ContainsKey("information") Then

                    Dim informationList As ArrayList = jsonDictionary("information")

                    ' Each item overwrites mensaje, so only the last entry of "information" is
                    ' compared below.
                    For Each listItem As [Object] In informationList
                        mensaje = CStr(listItem)
                    Next
                End If
            End If


            Dim mensajeSalida As String = "Error el anviar correo|false"
            ' Verificar si el mensaje es igual a "Documento encolado para notificación"
            If mensaje = "Documento encolado para notificación" Then
                mensajeSalida = mensaje & "|true"
            End If

            Return mensajeSalida
        Catch ex As Exception
            Dim mensajeSalida As String = "Error el enviar correo|false"

            Return mensajeSalida
        End Try
    End Function

    ''' <summary>
    ''' Parses a "code|body" reply from PostComProcesar and stores the summary in LocalAnswer. It
    ''' returns True only for a 201 reply whose JSON has hasErrors false. It returns False with the
    ''' default LocalAnswer for empty input. Every other case shows a message box and leaves a fixed
    ''' failure text.
    ''' </summary>
    Friend Function AdministraResultadoLoc(errltexto As String) As Boolean
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then Return False
        ' The limit of 2 keeps any pipes inside the JSON in res(1). The appended pipe makes res(1)
        ' exist even when there is no separator.
        Dim res() As String = Split(errltexto & "|", "|", 2)
        res(1) = res(1).TrimEnd("|"c)
        Dim answer() As String = Split(Replace(Replace((res(1) & StrDup(8, ",")), "{", ""), "}", ""), ",")
        Dim LLresult As Boolean = True
        ' There is no Try in this method. A 201 body that JavaScriptSerializer cannot read as
        ' RootObjectx throws to the caller, and none of the document methods here catch it.
        If res(0) = "201" Then
            Dim jsonString As String = res(1)
            Dim serializer As New JavaScriptSerializer()
            Dim myrResultado As RootObjectx = serializer.Deserialize(Of RootObjectx)(jsonString)
            Dim hasErrors As Boolean = myrResultado.hasErrors
            Dim ModificationDate As String = myrResultado.result
            Dim tabErrores As String = ""
            If Not (myrResultado.information Is Nothing) Then
                ' The information and success lists are joined with no separator, so ["a","b"]
                ' becomes "ab".
                For Each err1 As String In myrResultado.information
                    tabErrores = tabErrores & err1
                Next
            End If

            Dim tabSucess As String = ""
            If Not (myrResultado.success Is Nothing) Then
                For Each sucess1 As String In myrResultado.success
                    tabSucess = tabSucess & sucess1
                Next
            End If

            Dim esOk As String = "false"
            ' A result that is Nothing compares equal to "" in Visual Basic, so a missing result
            ' leaves esOk "false" even though the method still returns True.
            If Not hasErrors And ModificationDate <> "" Then
                esOk = "true"
            End If

            If Not hasErrors Then
                ' hasErrors is written as Visual Basic text. For example, hasErrors false, result
                ' "R", information ["a","b"] and no success list give "true|R|False|ab||0".
                LocalAnswer = esOk & "|" & ModificationDate & "|" & hasErrors & "|" & tabErrores & "|" & tabSucess & "|" & "0"
                Return True
            End If

        End If

        ' LLresult is never changed after it is set to True, so every 199 code, non-200 status or
        ' reply with errors ends here. The service's own error texts are not kept in LocalAnswer.
        If LLresult Then
            LocalAnswer = "false" & "||" & True & "|" & "error" & "|" & "sucesos" & "|0"
            MsgBox("Error ", MsgBoxStyle.Exclamation, "Resultado con Errores")
            Return False
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns part nint of alm split on ":", or "" when that part does not exist. For example,
    ''' "a:b" returns "b" for 1 and "" for 2 (the empty part from the appended colon). For 3, the
    ''' index throws and the Catch returns "".
    ''' </summary>
    Friend Function DevStrSecond(alm As String, nint As Integer) As String
        Dim answer() As String = Split(alm & ":", ":")
        Try
            Return answer(nint)
        Catch err As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' POSTs paramSTR as UTF-8 JSON with a bearer header made from TokenBearer. It returns
    ''' "201|body" for status 200, "status|body" for any other status that does not throw, and
    ''' "199|number description" when anything throws. HttpWebRequest throws for 4xx and 5xx
    ''' replies, so those become 199 results and their bodies are lost.
    ''' </summary>
    Private Function PostComProcesar(ByVal laadressStr As String, paramSTR As String, TokenBearer As String) As String
        Try
            Dim laadress As String = laadressStr
            Dim request As WebRequest = WebRequest.Create(laadress)
            request.Method = "POST"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            Dim mystring As String = paramSTR
            Dim utf8 As New System.Text.UTF8Encoding()
            ' UTF8Encoding.GetBytes writes no byte-order mark, so the body starts directly with
            ' the JSON text.
            Dim byteArray() As Byte = utf8.GetBytes(mystring)

            'Insert Data to Request Stream
            Using reqStream As Stream = request.GetRequestStream
                reqStream.Write(byteArray, 0, byteArray.Length)
            End Using
            Dim webResponce As WebResponse = request.GetResponse()
            Dim Result As String = ""
            Dim statusCode As Integer = CType(webResponce, HttpWebResponse).StatusCode
            Dim reader As New StreamReader(webResponce.GetResponseStream())
            Dim responseData As String = reader.ReadToEnd()
            webResponce.Close()
            ' HTTP 200 is reported as "201" because all callers test res(0) = "201" for success.
            If statusCode = 200 Then
                Result = "201|" & responseData
            Else
                Result = statusCode & "|" & responseData
            End If

            Return Result
        Catch ex As Exception

            ' This compares against the exact text of the exception message, so it only matches
            ' when the runtime reports that message in this language. The token refresh does not
            ' retry the request; the caller still gets the "199|" result. ObtenerTokenValid logs
            ' in again only once DateExpireToken has passed, so a 401 that arrives before the
            ' local expiry keeps the same token. A refused login itself (no token) logs in no more.
            If TokenBearer <> "" AndAlso Err.Description = "Error en el servidor remoto: (401) No autorizado." Then ObtenerTokenValid()
            ' Err is filled from the caught exception, so the text holds its number and localized
            ' message, for example "199|5 ...".
            Return "199|" & Err.Number & " " & (Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Splits the configuration text on "||" and loads credentials, series, URL and the three send
    ''' flags into fields. It returns False, without assigning anything, when the text has fewer
    ''' than nine fields.
    ''' </summary>
    Function AbrirConfLocal() As Boolean
        Try
            ' An empty or missing file gives a one-element array, so UBound is 0 and the method
            ' returns False.
            Dim CadenaAllmacenes() As String = Split(OpenConfDfacture(), "||")
            ' With nine to nineteen fields this check passes, but reading index 19 throws after
            ' the user, password and series have already been assigned, and the Catch returns
            ' False.
            If UBound(CadenaAllmacenes) < 8 Then Return False

            'Asignando los Strings
            UserUnidig = CadenaAllmacenes(0)
            PassUniDig = CadenaAllmacenes(1)
            ' Val keeps only the leading number, and the result is stored as text. For example,
            ' "0012" becomes "12" and "A1" becomes "0". The login compares this against series
            ' names, so the names must match that form.
            strongIdSeries = Val(CadenaAllmacenes(2))
            UrlLink = CadenaAllmacenes(19)

            EnviarEmailconFct = 0
            If CadenaAllmacenes(3) = "Enviar Email al cliente" Then EnviarEmailconFct = 1
            ItemsDeatails = False
            If CadenaAllmacenes(4) = "Enviar Items del documento" Then ItemsDeatails = True
            EnviarSmsconFct = 0
            If CadenaAllmacenes(5) = "Enviar SMS al cliente" Then EnviarSmsconFct = 1

            Return True
        Catch ex As Exception
            ' EL ARCHIVO SE ENCUENTRA CORRUPTO
            FileClose(1)

            Return False

        End Try
    End Function
    ''' <summary>
    ''' Returns the first character of the id, with any digit replaced by "V". For example, "J123"
    ''' gives "J", "123" gives "V", and "" gives "".
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ndato As String) As String
        Dim newdato As String = Left(ndato, 1)
        If IsNumeric(newdato) Then newdato = "V"
        Return newdato
    End Function

    ''' <summary>
    ''' Uses the token from memory or the token file while its local expiry lies ahead. Otherwise it
    ''' logs in with the configured user and password, keeps the returned token, series strongId and
    ''' template name, sets a new expiry eight hours from now, and saves all four to the token file.
    ''' </summary>
    Private Function ObtenerTokenValid() As Boolean
        If UniToken = "" Then Open_TokenLokal()
        Dim pasabool As Boolean = False
        If UniToken <> "" Then
            If ValidodoXfecha(DateExpireToken) Then
                pasabool = True
            Else
                pasabool = False
            End If

        End If
        ' The configuration is loaded even when the cached token is still valid, so the send flags
        ' are available to later calls.
        If UserUnidig = "" Then AbrirConfLocal()

        If pasabool Then
            Return True
        Else
            Dim correoelectr As New Correo
            Dim jsonBodyPago As New StringBuilder()
            jsonBodyPago.Clear()
            ' The password is passed through correoelectr.CodificarSHA512 before it goes into the
            ' login body. The plain value from the configuration file is never sent.
            jsonBodyPago.Append("{""UserName"":""" & UserUnidig & """,""Password"":""" & correoelectr.CodificarSHA512(PassUniDig) & """}")
            Dim CompleteUrl As String = UrlLink & "user/login"
            ' The login itself goes out with an empty bearer, which PostComProcesar also uses to
            ' skip its retry after a 401.
            Dim PostorGet As String = PostComProcesar(CompleteUrl, jsonBodyPago.ToString(), "")

            ' The split has no limit, so a pipe inside the login JSON would cut the body that
            ' reaches the parser.
            Dim res() As String = Split(PostorGet & "|", "|")
            Dim result As Boolean = False
            Try
                If res(0) = "201" Then
                    Dim jsonString As String = res(1).Trim()
                    Dim serializer As New JavaScriptSerializer()
                    Dim jsonDictionary As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonString)
                    ' A 201 reply without "accessToken" still counts as a success below. It keeps
                    ' whatever token was in UniToken and writes that token to the file with a new
                    ' expiry.
                    If jsonDictionary.ContainsKey("accessToken") Then UniToken = CStr(jsonDictionary("accessToken"))

                    If jsonDictionary.ContainsKey("series") AndAlso TypeOf jsonDictionary("series") Is ArrayList Then
                        Dim serieList As ArrayList = CType(jsonDictionary("series"), ArrayList)

                        For Each objeto In serieList
                            If TypeOf objeto Is Dictionary(Of String, Object) Then
                                Dim serieDict As Dictionary(Of String, Object) = CType(objeto, Dictionary(Of String, Object))
                                Dim serieData As New SerieData()
                                If serieDict.ContainsKey("name") Then serieData.Name = CStr(serieDict("name"))
                                If serieDict.ContainsKey("templateId") Then serieData.TemplateId = CInt(serieDict("templateId"))
                                If serieDict.ContainsKey("strongId") Then serieData.StrongId = CStr(serieDict("strongId"))
                                ' CInt and CBool throw on values they cannot convert. That exits
                                ' through the Catch with False after UniToken is already set in
                                ' memory, so this instance uses the new token but the file keeps
                                ' the old one.
                                If serieDict.ContainsKey("lastControlNumberUsed") Then serieData.LastControlNumberUsed = CInt(serieDict("lastControlNumberUsed"))
                                If serieDict.ContainsKey("calculatedByCompany") Then serieData.CalculatedByCompany = CBool(serieDict("calculatedByCompany"))
                                If serieDict.ContainsKey("controlNumberAssignmentType") Then serieData.ControlNumberAssignmentType = CInt(serieDict("controlNumberAssignmentType"))
                                ' When several series share the configured name, the last one
                                ' wins. When none matches, strongIdTemp keeps the value it had
                                ' from the file or an earlier login.
                                If serieData.Name = strongIdSeries Then
                                    strongIdTemp = serieData.StrongId
                                End If
                            End If
                        Next
                    End If
                    If jsonDictionary.ContainsKey("templates") AndAlso TypeOf jsonDictionary("templates") Is ArrayList Then
                        Dim templateList As ArrayList = CType(jsonDictionary("templates"), ArrayList)

                        For Each objeto In templateList
                            If TypeOf objeto Is Dictionary(Of String, Object) Then
                                Dim templateDict As Dictionary(Of String, Object) = CType(objeto, Dictionary(Of String, Object))
                                Dim templateData As New TemplateData()

                                ' Extraer datos del template y asignarlos al objeto TemplateData
                                If templateDict.ContainsKey("name") Then templateData.Name = CStr(templateDict("name"))
                                If templateDict.ContainsKey("description") Then templateData.Description = CStr(templateDict("description"))
                                If templateDict.ContainsKey("isThird") Then templateData.IsThird = CBool(templateDict("isThird"))
                                If templateDict.ContainsKey("created") Then templateData.Created = CStr(templateDict("created"))

                                ' Each template overwrites plantillaIdTemp, so it ends as the name
                                ' of the last template in the list.
                                plantillaIdTemp = templateData.Name

                            End If
                        Next
                    End If
                    Dim fecha As DateTime = DateTime.Now
                    Dim cantidadDiasAsumar As Integer = 8
                    ' Adds eight hours. A login at 20:00 therefore expires at 04:00 the next day,
                    ' and ValidodoXfecha forces a new login after that time.
                    Dim nuevaFechaVencimiento As DateTime = fecha.AddHours(cantidadDiasAsumar)
                    ' Written in this fixed format so that CDate in ValidodoXfecha can read it
                    ' back.
                    Dim formatoMysql As String = "yyyy-MM-dd HH:mm:ss"
                    Dim formatoFechaMysql As String
                    formatoFechaMysql = nuevaFechaVencimiento.ToString(formatoMysql)
                    DateExpireToken = formatoFechaMysql
                    Save_TokenLokal(UniToken, DateExpireToken, strongIdTemp, plantillaIdTemp)
                    result = True
                End If
                Return result
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Overwrites the token file, under RutaLocal rather than RutaMain, with one line
    ''' "N|token|expiry|strongId|template". Open_TokenLokal reads the parts at positions 1 to 4 of
    ''' that line.
    ''' </summary>
    Private Function Save_TokenLokal(toprint As String, Ndatel As String, NnombreStrongID As String, NamePLantilla As String) As Boolean
        Dim rutlocal = RutaLocal.ToString() & EmpFolder & "Servicios\LocltokUnidigit.dll"
        Try
            FileOpen(1, rutlocal, OpenMode.Output)
            PrintLine(1, "N" & "|" & toprint & "|" & Ndatel & "|" & NnombreStrongID & "|" & NamePLantilla)
            FileClose(1)

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Restores token, expiry, series strongId and template name from the token file. It returns
    ''' False when the file is missing or cannot be parsed.
    ''' </summary>
    Private Function Open_TokenLokal() As Boolean
        Dim rutlocal As String = RutaLocal.ToString() & EmpFolder & "Servicios\LocltokUnidigit.dll"
        If Not My.Computer.FileSystem.FileExists(rutlocal) Then
            Return False
        End If

        Try
            Dim archivo As System.IO.StreamReader = New System.IO.StreamReader(rutlocal, System.Text.Encoding.UTF8)
            Dim linea As String = ""
            Dim linea_archivo As String = ""

            Do
                linea = archivo.ReadLine()
                ' Lines are joined without separators, so the saved single line comes back
                ' unchanged.
                If Not linea Is Nothing Then _
                   linea_archivo = linea_archivo & linea
            Loop Until linea Is Nothing
            archivo.Close()
            archivo.Dispose()

            ' The two appended pipes make positions 2 and 3 exist for short lines. A line with
            ' fewer than four pipes still throws at position 4 after the earlier fields have
            ' already been assigned, and the method returns False.
            Dim result() As String = Split(linea_archivo & StrDup(2, "|"), "|")
            UniToken = result(1)
            DateExpireToken = result(2)
            strongIdTemp = result(3)
            plantillaIdTemp = result(4)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns true while the current time is still earlier than the stored expiry. It returns
    ''' False for "" and for text that CDate cannot parse in the current culture, and either case
    ''' makes ObtenerTokenValid log in again.
    ''' </summary>
    Public Function ValidodoXfecha(ndatel As String) As Boolean
        Dim Validador As Boolean = True
        If ndatel = "" Then Return False

        Try
            Dim TempoD As Date = CDate(ndatel)
            Dim fechaActual As DateTime = DateTime.Now
            If fechaActual < TempoD Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Idtipoc 3 and 4 go to ProcesaGuiaDespacho and every other value goes to ProcesaDocInvoice.
    ''' The text returned by the chosen method is passed back unchanged.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Nserie As String, Obji As Object, MontoTotalPropio As Double,
                                   MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String, Nemail As String,
                                   clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String,
                                   MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                    BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double, NroCtrlDev As String, NmontoIGTF As Double,
                                   NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String
        Dim MyNewTexto As String = "" 'Retornar los Errores
        If Idtipoc = 3 Or Idtipoc = 4 Then
            ' For guides, vendedor, Transporte, CajasBul and MensajeNuevo fill
            ' ProcesaGuiaDespacho's origin name, origin address, destination name and destination
            ' address, in that order. The reason is a fixed text. The third-party name and id are
            ' not passed on.
            Dim nvendedor As String = vendedor
            Dim nTransporte As String = Transporte
            Dim ncajas As String = CajasBul
            Dim nMensajeNuevo As String = MensajeNuevo
            Dim nMotivo As String = "Tralado entre Ubicaciones"
            MyNewTexto = ProcesaGuiaDespacho(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                      clinti, cii, Ndireccione, Ntelefcliente, Nemail, FechaEmite, FechaVence, nvendedor, nTransporte, ncajas, nMensajeNuevo, nMotivo,
                                      MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF,
                                     NtipoMOnedaX, ntasaCambioMoneda)
        Else
            MyNewTexto = ProcesaDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago,
                                      clinti, cii, Ndireccione, Ntelefcliente, Nemail, clintiTerceros, ciiTerceros, FechaEmite, FechaVence, vendedor, Transporte, CajasBul,
                                    MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF,
                                     NtipoMOnedaX, ntasaCambioMoneda)
        End If

        Return MyNewTexto
    End Function


    ''' <summary>
    ''' Builds and posts an invoice ("FA"), credit note ("NC", Idtipoc 1) or debit note ("ND",
    ''' Idtipoc 2) to "documents/createandapprove". It takes the next number from the local counter
    ''' for that type and gives the number back when the service rejects the document. It returns
    ''' "201|LocalAnswer" or "199|LocalAnswer", or an early plain message.
    ''' </summary>
    Friend Function ProcesaDocInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double,
                                   MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String,
                                   Ntelefcliente As String, Nemail As String, clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String,
                                   MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                    BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double, NroCtrlDev As String, NmontoIGTF As Double,
                                     NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String
        ' Only Nrft "0", meaning a new document, gets past this check, so every later test of Nrft
        ' = "0" in this method is true.
        If Nrft <> "0" Then Return "199|Reimpresión No valida para este documento"
        ' The email address is required because it goes into EmailTo of the header.
        If Nemail = "" Then Return "199|Es necesario un correo válido"
        Dim Resulta1 As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim MySerie As String = ""
        Dim NroCtrl As String = ""
        ' An empty phone number is sent as "0".
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim ardcTIPO As String = "FA"
        If UrlLink = "" Then AbrirConfLocal()
        If UniToken = "" Then ObtenerTokenValid()
        Dim nroFCTafectadstring As String = ""
        If Idtipoc = 1 Then
            ardcTIPO = "NC"
            If Nrft = "0" Then
                ' The counters are keyed by letter: "b" for credit notes, "c" for debit notes and
                ' "a" for invoices. The same letter is passed to DisminuirNumbers when the service
                ' rejects the document. A result of 0 returns Resulta1 as plain text, without a
                ' "199|" prefix.
                NCreditoGeneral = AumentarNumbers("b"c)
                NroCtrl = NroCtrlDev
                If NCreditoGeneral = 0 Then Return Resulta1
            Else
                NCreditoGeneral = Nrft
            End If
            MySerie = NCreditoGeneral
            ' The fragment ends in a comma because it is inserted in the middle of the body, just
            ' before the third-party totals and "Details".
            nroFCTafectadstring = """" & "AffectedDocumentNumber" & """:""" & NrofctAfectada & ""","
        ElseIf Idtipoc = 2 Then
            ardcTIPO = "ND"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c"c)
                NroCtrl = NroCtrlDev
                If NDebitogeneral = 0 Then Return Resulta1
            Else
                NDebitogeneral = Nrft
            End If
            MySerie = NDebitogeneral
            nroFCTafectadstring = """" & "AffectedDocumentNumber" & """:""" & NrofctAfectada & ""","
        Else
            ardcTIPO = "FA"
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a"c)
                If NFacturaGeneral = "0" Then Return (Resulta1)
            Else
                NFacturaGeneral = Nrft
            End If
            MySerie = NFacturaGeneral
        End If
        ' Numeric numbers are zero-padded to eight digits. For example, 15 becomes "00000015",
        ' while a non-numeric value is sent as it is.
        If IsNumeric(MySerie) Then MySerie = Format(Val(MySerie), "00000000")
        Dim tiponame As String = "VES"
        Dim tipocambio As Integer = 2
        Dim CodMoneda As Integer = 1
        ' The currency name is the first three characters of the matching Monex text. For example,
        ' a Monex1 text of "ABCD" sends "ABC", and any other NtipoMOnedaX sends "VES".
        If NtipoMOnedaX = Monex1.ToString Then
            CodMoneda = 2
            tipocambio = 4
            tiponame = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            CodMoneda = 3
            tipocambio = 4
            tiponame = Left(Monex2.ToString, 3)
        End If


        Dim Resp As String = "199|Error no Identificado"
        Dim liqImpto As String = ""
        Dim PorcIgtf As Double = 3.0
        ' The tax on foreign-currency payments is fixed at 3 percent of NmontoIGTF. For example,
        ' 1000 gives 30.
        Dim montoIgtf As Double = (NmontoIGTF * PorcIgtf) / 100

        Dim jsonBodyEnc As New StringBuilder()
        Dim jsonBodyDet As New StringBuilder()
        Dim Payments As New StringBuilder()
        Dim ThirdDetalles As New StringBuilder()
        jsonBodyDet.Length = 0
        Payments.Length = 0
        ThirdDetalles.Length = 0

        Dim CodesPOS As New Prod_listados

        Dim Insert As Boolean = False

        ' Crear el objeto JSON
        Payments.Append("""Payments"": [")

        Dim CoinConverter As String = "USD"

        ' A credit sale adds one "other" entry for the whole MontoTotalPropio, described by
        ' DevCategoriaMedioPagoSTR(0), before any paid amounts are listed.
        If Cond_pago Then
            If Insert = True Then Payments.Append(",")
            Payments.Append("{""PaymentMethod"":""other"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & CodesPOS.DevCategoriaMedioPagoSTR(0) & """}")
            Insert = True
        End If
        ' Index 0 of MontosPagados is cash in VES. Indexes 1 to 10 follow below, and index 8 is
        ' never sent. Both arrays need at least eleven entries, and a detail entry read for a
        ' positive amount must not be Nothing.
        If MontosPagados(0) > 0 Then
            If Insert = True Then Payments.Append(",")
            Payments.Append("{""PaymentMethod"":""cash"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(0)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(0)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & CodesPOS.DevCategoriaMedioPagoSTR(1) & """}")
            Insert = True
        End If

        If MontosPagados(1) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            ' A detail longer than one character is added in parentheses. For example, "1234"
            ' becomes " (1234)", and a single character is dropped.
            If MontosPagadosDet(1).Length > 1 Then Extra1 = " (" & MontosPagadosDet(1) & ")"
            Payments.Append("{""PaymentMethod"":""tdd"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(1)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(1)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        If MontosPagados(2) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            If MontosPagadosDet(2).Length > 1 Then Extra1 = " (" & MontosPagadosDet(2) & ")"
            Payments.Append("{""PaymentMethod"":""tdc"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(2)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(2)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        If MontosPagados(3) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            If MontosPagadosDet(3).Length > 1 Then Extra1 = " (" & MontosPagadosDet(3) & ")"

            Payments.Append("{""PaymentMethod"":""trf"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(3)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(3)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        ' Para el def 4 pago contra entrega= MontosPagados(4)
        If MontosPagados(4) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            If MontosPagadosDet(4).Length > 1 Then Extra1 = " (" & MontosPagadosDet(4) & ")"
            ' Index 4 is sent in CoinConverter, converted from VES. For example, 3650 at a rate of
            ' 36.5 gives Amount 100, AmountVES 3650 and ExchangeRate 36.5. A rate of 0 produces an
            ' infinite Double rather than an exception.
            Payments.Append("{""PaymentMethod"":""cash"",""Currency"":""" & CoinConverter & """,""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(4) / ntasaCambioMoneda) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(4)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(ntasaCambioMoneda) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        If MontosPagados(5) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            If MontosPagadosDet(5).Length > 1 Then Extra1 = " (" & MontosPagadosDet(5) & ")"
            Payments.Append("{""PaymentMethod"":""other"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(5)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(5)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        If MontosPagados(6) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            If MontosPagadosDet(6).Length > 1 Then Extra1 = " (" & MontosPagadosDet(6) & ")"
            Payments.Append("{""PaymentMethod"":""other"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(6)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(6)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        If MontosPagados(7) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            If MontosPagadosDet(7).Length > 1 Then Extra1 = " (" & MontosPagadosDet(7) & ")"
            Payments.Append("{""PaymentMethod"":""other"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(7)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(7)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If

        If MontosPagados(9) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            ' Only index 9 puts the text of DevCategoriaMedioPagoSTR(4) before the detail.
            If MontosPagadosDet(9).Length > 1 Then Extra1 = CodesPOS.DevCategoriaMedioPagoSTR(4) & " (" & MontosPagadosDet(9) & ")"
            Payments.Append("{""PaymentMethod"":""tfr"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(9)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(9)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        If MontosPagados(10) > 0 Then
            If Insert = True Then Payments.Append(",")
            Dim Extra1 As String = ""
            If MontosPagadosDet(10).Length > 1 Then Extra1 = " (" & MontosPagadosDet(10) & ")"
            ' Index 10 is labeled in CoinConverter, but Amount and AmountVES both carry the raw
            ' value and the rate is sent as 0.
            Payments.Append("{""PaymentMethod"":""cash"",""Currency"":""" & CoinConverter & """,""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontosPagados(10)) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontosPagados(10)) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & Extra1 & """}")
            Insert = True
        End If
        ' The opening text '"Payments": [' is 13 characters long, so the length stays under 15
        ' only when no entry was added. In that case a single "other" entry for MontoTotalPropio
        ' is written, and Insert is still False, so no comma goes before it.
        If Payments.Length < 15 Then
            If Insert = True Then Payments.Append(",")
            Payments.Append("{""PaymentMethod"":""other"",""Currency"":""VES"",""ConversionCurrency"":""" & CoinConverter & """,""Amount"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & ",""AmountVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & ",""PaymentDate"":""" & FechaFormatedYMD(FechaEmite) & """,""ExchangeRate"":" & PrepararMontosDBLparaDB(0) & ",""Description"":""" & CodesPOS.DevCategoriaMedioPagoSTR(0) & """}")
            Insert = True
        End If

        ' The trailing comma is needed because more header fields follow the array in the body.
        Payments.Append("],")

        'Detalles de  los Items
        Dim ComentarioCant As String = ""
        ' Obji must be a DataGridView, or CType throws. The columns read are: 0 quantity, 1 code,
        ' 2 description, 3 unit price, 5 tax name, 7 note, 10 serials, 13 type, 16 percentage, and
        ' 18 and 19 lot.
        Dim OBjrECIBIDO As DataGridView = CType(Obji, System.Windows.Forms.DataGridView)
        Dim kRowIndex As Integer
        Dim NotaLocal() As String
        For kRowIndex = 0 To OBjrECIBIDO.Rows.Count - 1
            If kRowIndex > 0 Then jsonBodyDet.Append(",")

            Dim nombreImpuesFact = DevTaxNowValorDbl(OBjrECIBIDO.Item(5, kRowIndex).Value)
            Dim Porcent_Alic = 0.0
            If IsNumeric(OBjrECIBIDO.Item(16, kRowIndex).Value) Then Porcent_Alic = OBjrECIBIDO.Item(16, kRowIndex).Value
            Dim cantidad As Double = My_Formati(OBjrECIBIDO.Item(0, kRowIndex).Value, 3, 0)
            Dim CostT As Double = My_Formati(OBjrECIBIDO.Item(3, kRowIndex).Value, DecTot, 0)
            ' Worked example, leaving aside My_Formati: price 100 with 10 in column 16 gives TostT
            ' 10 and basesOrigen 90. A prdes of 5 then gives a discount of 4.5, so TostT becomes
            ' 14.5 and basesOrigen 85.5. A quantity of 2 gives LA_comision 171, and a 16 percent
            ' tax gives montoIVa 27.36.
            Dim TostT As Double = My_Formati(CostT * Porcent_Alic / 100, DecTot, 0)
            Dim TotalMontoLinea As Double = My_Formati(CostT * cantidad, DecTot, 0)

            Dim basesOrigen As Double = My_Formati(CostT - TostT, DecTot, 0)

            Dim MontoDscto As Double = My_Formati(basesOrigen * prdes / 100, DecTot, 0)
            If MontoDscto > 0 Then
                TostT = TostT + MontoDscto
                basesOrigen = My_Formati(basesOrigen - MontoDscto, DecTot, 0)
            End If

            ' LA_comision is the line total after both reductions. It is sent as
            ' AmountPlusDiscount and is the base for the line tax. Amount is sent as CostT times
            ' quantity before any reduction.
            Dim LA_comision As Double = My_Formati(basesOrigen * cantidad, DecTot, 0)
            Dim montoIVa As Double = 0
            Dim Lexemp As String = "true"
            ' A tax rate of 0 leaves montoIVa at 0 and marks the line IsExempt "true".
            If nombreImpuesFact > 0 Then
                montoIVa = My_Formati(LA_comision * nombreImpuesFact / 100, DecTot, 0)
                Lexemp = "false"

            End If

            ComentarioCant = ""
            ' And evaluates both sides, so CStr runs on columns 18 and 19 even when Fis7 is false.
            ' A lot from "a" and "b" adds "Lote # a-b - ".
            If Fis7 And CStr(OBjrECIBIDO.Item(18, kRowIndex).Value) <> "" And CStr(OBjrECIBIDO.Item(19, kRowIndex).Value) <> "" Then
                Dim ntexto As String = "Lote # " & OBjrECIBIDO.Item(18, kRowIndex).Value & "-" & OBjrECIBIDO.Item(19, kRowIndex).Value
                ComentarioCant = ComentarioCant & ntexto & " - "
            End If

            If Fis2 And OBjrECIBIDO.Item(7, kRowIndex).Value <> Nothing Then ComentarioCant = ComentarioCant & OBjrECIBIDO.Item(7, kRowIndex).Value & " - "
            ' The serials in column 10 are separated by "#", and the last piece is skipped. For
            ' example, "A#B#" adds "S/N: A/ S/N: B/ ", while "A#B" adds only A.
            If Trim(OBjrECIBIDO.Item(10, kRowIndex).Value) <> "" And PREPARAsERIAL = False Then
                NotaLocal = Split(OBjrECIBIDO(10, kRowIndex).Value, "#")
                For i = LBound(NotaLocal) To UBound(NotaLocal) - 1
                    ComentarioCant = ComentarioCant & "S/N: " & NotaLocal(i) & "/ "
                Next
            End If
            Dim ProductoOItemTipo As Integer = 1
            If Val(OBjrECIBIDO.Item(13, kRowIndex).Value) = 1 Or Val(OBjrECIBIDO.Item(13, kRowIndex).Value) = 5 Then
                ProductoOItemTipo = 1
            End If
            'Exento
            Dim ExemptCoder As String = "G"
            ' The tax name in column 5 is matched against DevTaxNameSTR(0) to DevTaxNameSTR(5),
            ' which map to E, G, R, A, P and P. A name that matches none of them keeps the code
            ' "G".
            Select Case OBjrECIBIDO.Item(5, kRowIndex).Value
                Case DevTaxNameSTR(0)
                    ExemptCoder = "E"
                Case DevTaxNameSTR(1)
                    ExemptCoder = "G"
                Case DevTaxNameSTR(2)
                    ExemptCoder = "R"
                Case DevTaxNameSTR(3)
                    ExemptCoder = "A"
                Case DevTaxNameSTR(4)
                    ExemptCoder = "P"
                Case DevTaxNameSTR(5)
                    ExemptCoder = "P"

            End Select


            ' All detail amounts are sent as quoted strings, converted by LTmonedaCH with the rate
            ' and currency. TaxPercent is the raw rate, and the collected notes follow the
            ' description after a space.
            jsonBodyDet.Append("{""Description"":""" & ReemP(OBjrECIBIDO.Item(2, kRowIndex).Value) & " " & ComentarioCant & """," &
                    """" & "Quantity" & """" & ":""" & PrepararMontosDBLparaDB(cantidad) & """," &
                       """" & "UnitPrice" & """" & ":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, CostT, NtipoMOnedaX)) & """," &
                        """" & "Amount" & """" & ":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TotalMontoLinea, NtipoMOnedaX)) & """," &
                           """" & "TaxCode" & """" & ":""" & ExemptCoder & """," &
                        """" & "TaxAmount" & """" & ":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, montoIVa, NtipoMOnedaX)) & """," &
                           """" & "UnitPriceDiscount" & """" & ":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, (TostT), NtipoMOnedaX)) & """," &
                        """" & "Discount" & """" & ":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, (TostT * cantidad), NtipoMOnedaX)) & """," &
                        """" & "AmountPlusDiscount" & """" & ":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, LA_comision, NtipoMOnedaX)) & """," &
                   """" & "TaxPercent" & """" & ":""" & nombreImpuesFact & """," &
                """" & "IsExempt" & """" & ":""" & Lexemp & """," &
                  """" & "OperationCode" & """" & ":""" & ReemP(OBjrECIBIDO.Item(1, kRowIndex).Value) & """," &
                  """" & "ProductType" & """" & ":""" & ProductoOItemTipo & """," &
                   """" & "TotalAmount" & """" & ":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, LA_comision + montoIVa, NtipoMOnedaX)) & """"
            )

            'Agregar lineas para colocar los datos del tercero

            If MontoTotalThirds > 0 Then

                ' When there are third-party amounts, every row gets the third party's id letter,
                ' id and name. For example, "J123" is sent as code "J" and id "123", and "123" as
                ' "V" and "123".
                Dim tipoDocumentothird As String = GetTipoCedulaCustomer(ciiTerceros)
                Dim ciiCustomertThird As String = ciiTerceros
                ' AndAlso stops Substring from running on an empty id.
                If ciiCustomertThird <> "" AndAlso Not IsNumeric((ciiCustomertThird).Substring(0, 1)) Then ciiCustomertThird = ciiCustomertThird.Substring(1, ciiCustomertThird.Length - 1)

                jsonBodyDet.Append("," & """" & "FiscalRegistryThirdCode" & """" & ":""" & tipoDocumentothird & """," &
                 """" & "FiscalRegistryThird" & """" & ":""" & ciiCustomertThird & """," &
                """" & "NameThird" & """" & ":""" & clintiTerceros & """")
            End If
            jsonBodyDet.Append("}")
        Next
        ' Third-party totals use BasesImpoThrids(4) as the exempt amount, BasesImpoThrids(0) as
        ' the base, TaxAmountThirds(0) as the tax and Iva1 as the rate. The fragment ends with
        ' '"IsThird":true,' so the fields after it can follow directly.
        If MontoTotalThirds > 0 Then
            ThirdDetalles.Length = 0
            ThirdDetalles.Append("""ExemptAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(4), NtipoMOnedaX)) & ",""TaxAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmountThirds(0), NtipoMOnedaX)) & ",""TaxBaseThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(0), NtipoMOnedaX)) & ",""TaxPercentThird"":" & PrepararMontosDBLparaDB(Iva1) & ",""ExemptAmountThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(4)) & ",""TaxAmountThirdVES"":" & PrepararMontosDBLparaDB(TaxAmountThirds(0)) & ",""TaxBaseThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(0)) & ",""TaxPercentThirdVES"":" & PrepararMontosDBLparaDB(Iva1) & ",""TotalThirdVES"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalThirds, NtipoMOnedaX)) & ",""IsThird"":true,")

        End If
        Dim tipoDocumentoCustomer As String = GetTipoCedulaCustomer(cii)
        Dim ciiCustomert As String = cii


        ' The customer id loses a leading letter, which goes into FiscalRegistryCode instead, in
        ' the same way as the third-party id.
        If ciiCustomert <> "" AndAlso Not IsNumeric((ciiCustomert).Substring(0, 1)) Then ciiCustomert = ciiCustomert.Substring(1, ciiCustomert.Length - 1)

        ' Bases 0 to 3 are taxed and base 4 is exempt. For example, bases of 100, 0, 0 and 0,
        ' exempt 50 and taxes of 16, 0 and 0 give Subtotal 150 and Total 166. BasesImpo needs five
        ' entries and TaxAmount three.
        Dim bImpo0 As Double = BasesImpo(0) + BasesImpo(1) + BasesImpo(2) + BasesImpo(3)
        Dim bImpoX As Double = TaxAmount(0) + TaxAmount(1) + TaxAmount(2)

        jsonBodyEnc.Length = 0
        ' SerieStrongId comes from the login or the token file. FechaEmite is parsed with CDate
        ' and written in an invariant "yyyy-MM-ddTHH:mm:ss" form. GrandTotal and AmountLetters
        ' come from MontoTotalPropio, not from the computed Total.
        jsonBodyEnc.Append("{""SerieStrongId"":""" & strongIdTemp & """,""DocumentType"":""" & ardcTIPO & """,""Number"":""" & MySerie & """,""EmissionDateAndTime"":""" & CDate(FechaEmite).ToString("yyyy-MM-dd'T'HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & """,""Name"":""" & JsonTexto(clinti) & """,""FiscalRegistryCode"":""" & tipoDocumentoCustomer & """,""FiscalRegistry"":""" & ciiCustomert & """,""Address"":""" & JsonTexto(Ndireccione) & """,""Phone"":""" & Ntelefcliente & """,""EmailTo"":""" & Nemail & """,""PaymentType"":""" & det_Pago & """,""Currency"":""" & tiponame & """,""PreviousBalance"":" & 0 & ",""Discount"":0,""SubtotalPlusDiscount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, bImpo0 + BasesImpo(4), NtipoMOnedaX)) & ",""ExemptAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(4), NtipoMOnedaX)) & ",""TaxBase"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) & ",""TaxAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(0), NtipoMOnedaX)) & ",""TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & ",""TaxPercentReduced"":" & PrepararMontosDBLparaDB(Iva2) & ",""TaxPercentSumptuary"":" & PrepararMontosDBLparaDB(Iva3) & ",""TaxBaseReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) & ",""TaxAmountReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(1), NtipoMOnedaX)) & ",""TaxBaseSumptuary"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) & ",""TaxAmountSumptuary"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(2), NtipoMOnedaX)) & ",""Subtotal"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, bImpo0 + BasesImpo(4), NtipoMOnedaX)) & ",""Total"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, bImpo0 + BasesImpo(4) + bImpoX, NtipoMOnedaX)) & ",""IGTFBaseAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) & ",""IGTFAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, montoIgtf, NtipoMOnedaX)) & ",""IGTFPercentage"":" & PrepararMontosDBLparaDB(PorcIgtf) & ",""GrandTotal"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & ",""AmountLetters"":""" & Num2Text(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """,")
        ' The VES fields repeat the header amounts without conversion. The fragments must join in
        ' this order, each ending in a comma: Payments, ShippingAddress, the affected document,
        ' the third-party totals, and finally Details, which closes the object.
        jsonBodyEnc.Append("""ConversionCurrency"":""VES""," &
                    """" & "ExemptAmountVES" & """" & ":" & PrepararMontosDBLparaDB(BasesImpo(4)) & "," &
                        """" & "TaxBaseVES" & """" & ":" & PrepararMontosDBLparaDB(BasesImpo(0)) & "," &
                        """" & "TaxBaseReducedVES" & """" & ":" & PrepararMontosDBLparaDB(BasesImpo(1)) & "," &
                         """" & "TaxBaseSumptuaryVES" & """" & ":" & PrepararMontosDBLparaDB(BasesImpo(2)) & "," &
                        """" & "TaxPercentVES" & """" & ":" & PrepararMontosDBLparaDB(Iva1) & "," &
                        """" & "TaxPercentReducedVES" & """" & ":" & PrepararMontosDBLparaDB(Iva2) & "," &
                        """" & "TaxPercentSumptuaryVES" & """" & ":" & PrepararMontosDBLparaDB(Iva3) & "," &
                        """" & "PreviousBalanceVES" & """" & ":" & 0 & "," &
                        """" & "DiscountVES" & """" & ":" & 0 & "," &
                            """" & "SubtotalVES" & """" & ":" & PrepararMontosDBLparaDB(bImpo0 + BasesImpo(4)) & "," &
                             """" & "SubtotalPlusDiscountVES" & """" & ":" & PrepararMontosDBLparaDB(bImpo0 + BasesImpo(4)) & "," &
                              """" & "TaxAmountVES" & """" & ":" & PrepararMontosDBLparaDB(TaxAmount(0)) & "," &
                                 """" & "TaxAmountReducedVES" & """" & ":" & PrepararMontosDBLparaDB(TaxAmount(1)) & "," &
                                 """" & "TaxAmountSumptuaryVES" & """" & ":" & PrepararMontosDBLparaDB(TaxAmount(2)) & "," &
                                 """" & "TotalVES" & """" & ":" & PrepararMontosDBLparaDB(bImpo0 + BasesImpo(4) + bImpoX) & "," &
                                 """" & "IGTFBaseAmountVES" & """" & ":" & PrepararMontosDBLparaDB(NmontoIGTF) & "," &
                                 """" & "IGTFAmountVES" & """" & ":" & PrepararMontosDBLparaDB(montoIgtf) & "," &
                                 """" & "GrandTotalVES" & """" & ":" & PrepararMontosDBLparaDB(MontoTotalPropio) & "," &
                                 """" & "AmountLettersVES" & """" & ":""" & Num2Text(MontoTotalPropio) & """," &
                                  """" & "ExchangeRate" & """" & ":" & PrepararMontosDBLparaDB(ntasaCambioMoneda) & "," &
                                   """" & "SystemReference" & """" & ":""" & PedNum & """," &
                              """" & "Note1" & """" & ":""" & "" & """," &
                                   """" & "Note2" & """" & ":""" & "" & """," &
                                   """" & "Note3" & """" & ":""" & "" & """," &
                          """" & "Extra" & """" & ":{}," &
                        Payments.ToString &
                        """" & "ShippingAddress" & """" & ":""" & "No addres" & """," &
                         nroFCTafectadstring & ThirdDetalles.ToString() &
                        """" & "Details" & """" & ":[" & jsonBodyDet.ToString & "]}")


        Dim CompleteUrl As String = UrlLink & "documents/createandapprove"
        Dim PostorGet As String = PostComProcesar(CompleteUrl, jsonBodyEnc.ToString(), UniToken)

        ' On success LocalAnswer holds the service's result field, hasErrors and the collected
        ' messages, behind the "201|" prefix.
        Dim resultd As Boolean = AdministraResultadoLoc(PostorGet)
        If resultd Then
            Resp = "201" & "|" & LocalAnswer
            Return Resp
        Else
            Resp = "199" & "|" & LocalAnswer

            ' Any failure, including a network error, gives the counter back with the letter used
            ' to take it, so the next document reuses the same number.
            If Idtipoc = 1 Then
                If Nrft = "0" Then DisminuirNumbers("b"c)
            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then DisminuirNumbers("c"c)
            Else
                If Nrft = "0" Then DisminuirNumbers("a"c)
            End If
            Return Resp
        End If
    End Function


    ''' <summary>
    ''' Builds and posts a dispatch guide ("GD") for Idtipoc 3 or 4, using the "d" counter for both.
    ''' Each row sends only quantity, description with notes and code, and every price, tax and
    ''' total goes out as 0. The origin and destination go into Extra.
    ''' </summary>
    Friend Function ProcesaGuiaDespacho(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double,
                                   MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String,
                                   Ntelefcliente As String, Nemail As String,
                                   FechaEmite As String, FechaVence As String, norigen As String, norigenAddress As String, ndestino As String, ndestinoAddress As String, nMotivo As String,
                                   MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                    BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double, NroCtrlDev As String, NmontoIGTF As Double,
                                     NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String
        If Nrft <> "0" Then Return "199|Reimpresión No valida para este documento"
        If Nemail = "" Then Return "199|Es necesario un correo válido"
        Dim Resulta1 As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim MySerie As String = ""
        Dim NroCtrl As String = ""
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim ardcTIPO As String = "FA"
        If UrlLink = "" Then AbrirConfLocal()
        If UniToken = "" Then ObtenerTokenValid()
        Dim nroFCTafectadstring As String = ""
        ' Idtipoc 3 stores the number in NNotadeEntrega and any other value stores it in
        ' NGuiaDespacho. Both come from counter "d", so the two kinds share one sequence.
        If Idtipoc = 3 Then
            ardcTIPO = "GD"
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("d"c)
                If NNotadeEntrega = 0 Then Return Resulta1
            Else
                NNotadeEntrega = Nrft
            End If
            MySerie = NNotadeEntrega
        Else
            ardcTIPO = "GD"
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d"c)
                If NGuiaDespacho = 0 Then Return Resulta1
            Else
                NGuiaDespacho = Nrft
            End If
            MySerie = NGuiaDespacho
        End If
        If IsNumeric(MySerie) Then MySerie = Format(Val(MySerie), "00000000")
        Dim tiponame As String = "VES"
        Dim tipocambio As Integer = 2
        Dim CodMoneda As Integer = 1
        If NtipoMOnedaX = Monex1.ToString Then
            CodMoneda = 2
            tipocambio = 4
            tiponame = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            CodMoneda = 3
            tipocambio = 4
            tiponame = Left(Monex2.ToString, 3)
        End If


        Dim Resp As String = "199|Error no Identificado"
        Dim liqImpto As String = ""
        Dim PorcIgtf As Double = 3.0
        Dim montoIgtf As Double = (NmontoIGTF * PorcIgtf) / 100

        Dim jsonBodyEnc As New StringBuilder()
        Dim jsonBodyDet As New StringBuilder()
        Dim Payments As New StringBuilder()
        jsonBodyDet.Length = 0
        Payments.Length = 0


        Dim CodesPOS As New Prod_listados

        Dim MontoDESCTgeneral As Double = 0.0

        'Detalles de  los Items
        Dim ComentarioCant As String = ""
        Dim OBjrECIBIDO As DataGridView = CType(Obji, System.Windows.Forms.DataGridView)
        Dim kRowIndex As Integer
        For kRowIndex = 0 To OBjrECIBIDO.Rows.Count - 1
            If kRowIndex > 0 Then jsonBodyDet.Append(",")

            Dim nombreImpuesFact = DevTaxNowValorDbl(OBjrECIBIDO.Item(5, kRowIndex).Value)
            Dim Porcent_Alic = 0.0
            If IsNumeric(OBjrECIBIDO.Item(16, kRowIndex).Value) Then Porcent_Alic = OBjrECIBIDO.Item(16, kRowIndex).Value
            Dim cantidad As Double = My_Formati(OBjrECIBIDO.Item(0, kRowIndex).Value, 3, 0)
            Dim CostT As Double = My_Formati(OBjrECIBIDO.Item(3, kRowIndex).Value, DecTot, 0)
            Dim MontoLinea As Double = My_Formati(CostT * cantidad, DecTot, 0)
            ' Unlike the invoice rows, the column 16 percentage here applies to the line total,
            ' not to the unit price, and prRec adds a surcharge to the base.
            Dim TostT As Double = My_Formati(MontoLinea * Porcent_Alic / 100, DecTot, 0)

            Dim MontoBase As Double = My_Formati(MontoLinea - (TostT), DecTot, 0)

            Dim MontoDscto As Double = My_Formati(MontoBase * prdes / 100, DecTot, 0)
            Dim MontoRecargo As Double = My_Formati(MontoBase * prRec / 100, DecTot, 0)
            MontoBase = My_Formati(MontoBase - MontoDscto + MontoRecargo, DecTot, 0)

            Dim taxSncomision As Double = My_Formati(TostT + MontoDscto - MontoRecargo, DecTot, 0)


            MontoDESCTgeneral = MontoDESCTgeneral + MontoDscto

            Dim montoIVa As Double = 0
            Dim Lexemp As String = "true"
            If nombreImpuesFact > 0 Then
                montoIVa = My_Formati(MontoBase * nombreImpuesFact / 100, DecTot, 0)
                Lexemp = "false"

            End If

            ComentarioCant = ""
            ' Lot, note and serial text is built exactly as for invoice rows and is the only extra
            ' information sent per row.
            If Fis7 And CStr(OBjrECIBIDO.Item(18, kRowIndex).Value) <> "" And CStr(OBjrECIBIDO.Item(19, kRowIndex).Value) <> "" Then
                Dim ntexto As String = "Lote # " & OBjrECIBIDO.Item(18, kRowIndex).Value & "-" & OBjrECIBIDO.Item(19, kRowIndex).Value
                ComentarioCant = ComentarioCant & ntexto & " - "
            End If

            If Fis2 And OBjrECIBIDO.Item(7, kRowIndex).Value <> Nothing Then ComentarioCant = ComentarioCant & OBjrECIBIDO.Item(7, kRowIndex).Value & " - "
            If Trim(OBjrECIBIDO.Item(10, kRowIndex).Value) <> "" And PREPARAsERIAL = False Then
                Dim NotaLocal() As String
                NotaLocal = Split(OBjrECIBIDO(10, kRowIndex).Value, "#")
                For i = LBound(NotaLocal) To UBound(NotaLocal) - 1
                    ComentarioCant = ComentarioCant & "S/N: " & NotaLocal(i) & "/ "
                Next
            End If
            jsonBodyDet.Append("{""Description"":""" & ReemP(OBjrECIBIDO.Item(2, kRowIndex).Value) & " " & ComentarioCant & """," &
                    """" & "Quantity" & """" & ":""" & PrepararMontosDBLparaDB(cantidad) & """," &
                       """" & "UnitPrice" & """" & ":""" & 0 & """," &
                        """" & "Amount" & """" & ":""" & 0 & """," &
                        """" & "TaxAmount" & """" & ":""" & 0 & """," &
                   """" & "TaxPercent" & """" & ":""" & 0 & """," &
                """" & "IsExempt" & """" & ":""" & "false" & """," &
                  """" & "OperationCode" & """" & ":""" & ReemP(OBjrECIBIDO.Item(1, kRowIndex).Value) & """," &
                    """" & "TotalAmount" & """" & ":""" & 0 & """" & "}")
        Next

        ' Crear el objeto JSON

        jsonBodyEnc.Length = 0
        ' FiscalRegistry gets cii as it stands, with no letter split. TemplateName is the fixed
        ' value "SandboxGD", ExchangeRate is 1 and no Payments array is sent.
        jsonBodyEnc.Append("{""SerieStrongId"":""" & strongIdTemp & """,""DocumentType"":""" & ardcTIPO & """,""Number"":""" & MySerie & """,""EmissionDateAndTime"":""" & CDate(FechaEmite).ToString("yyyy-MM-dd'T'HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & """,""Name"":""" & JsonTexto(clinti) & """,""FiscalRegistry"":""" & cii & """,""Address"":""" & JsonTexto(Ndireccione) & """,""Phone"":""" & Ntelefcliente & """,""EmailTo"":""" & Nemail & """,""PaymentType"":""" & det_Pago & """,""TemplateName"":""" & "SandboxGD" & """,""Currency"":""" & tiponame & """,""ExemptAmount"":" & 0 & ",""TaxBase"":" & 0 & ",""TaxAmount"":" & 0 & ",""TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & ",""Total"":" & 0 & ",""ConversionCurrency"":" & """" & "VES" & """" & ",""ExemptAmountVES"":" & 0 & ",""TaxBaseVES"":" & 0 & ",""TaxAmountVES"":" & 0 & ",""TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & ",""TotalVES"":" & 0 & ",""GrandTotalVES"":" & 0 & ",""ExchangeRate"":" & 1 & ",""Extra"":{" & """OriginWarehouse""" & ":{" & """Name""" & ":""" & norigen & """," & """Address""" & ":""" & norigenAddress & """},""ReceivingWarehouse""" & ":{" & """Name""" & ":""" & ndestino & """," & """Address""" & ":""" & ndestinoAddress & """},""Reason""" & ":""" & nMotivo & """},""Details""" & ":[" & jsonBodyDet.ToString & "]}")
        Dim CompleteUrl As String = UrlLink & "documents/createandapprove"
        Dim PostorGet As String = PostComProcesar(CompleteUrl, jsonBodyEnc.ToString(), UniToken)

        Dim resultd As Boolean = AdministraResultadoLoc(PostorGet)
        If resultd Then
            Resp = "201" & "|" & LocalAnswer
        Else
            Resp = "199" & "|" & LocalAnswer

            ' A rejected guide gives its number back to counter "d".
            If Nrft = "0" Then
                DisminuirNumbers("d"c)
            End If
        End If
        Return Resp
    End Function

    ''' <summary>
    ''' Builds a withholding voucher with its own field names and posts it to the same
    ''' "documents/createandapprove" path. The layout of the grid rows depends on IdtipoRetencion.
    ''' Nothing is taken from a local counter, so a failure only changes the prefix of the result.
    ''' </summary>
    Friend Function ProcesarRetencion(IdtipoRetencion As Byte, TotalMontoGlobalDoc As Double, TotalExentoDoc As Double, TotalPercibidoDoc As Double,
                                       TotalBaseImpoDoc As Double, TotalTaxDoc As Double, TotalTaxRetenidoDoc As Double, Cii As String, nameProveedor As String,
                                       Ndireccione As String, Ntelef As String, Nemail As String, NroComprobanteReten As String, FechaEmite As String,
                                       FechaComprobante As String, MesFiscal As String, AnnioFiscal As String, NtasaCambio As Double, Obji As Object) As String

        Dim Resulta1 As String = "Error de proceso de facturación al recuperar el numero de Documento"
        If UrlLink = "" Then AbrirConfLocal()
        If UniToken = "" Then ObtenerTokenValid()

        ' The voucher carries the id type as a number: V 1, P 2, J 3, E 4, G 5, C 6, anything else 1.
        Dim nDerechoa As Byte = Math.Max(1, InStr("VPJEGC", GetTipoCedulaCustomer(Cii)))
        Dim ciiproveedor As String = Cii
        If Not IsNumeric((ciiproveedor).Substring(0, 1)) And ciiproveedor <> "" Then ciiproveedor = ciiproveedor.Substring(1, ciiproveedor.Length - 1)

        Dim cuentapagorComleta As String = ""
        Dim cuentaBanco As String = ""
        If Ntelef = "" Then Ntelef = "0"
        Dim Resp As String = "199|Error no Identificado"

        Dim TipoComprobante As Byte
        ' IdtipoRetencion 0 is sent as voucher type 2, and every other value as type 1.
        If IdtipoRetencion = 0 Then TipoComprobante = 2 Else TipoComprobante = 1
        Dim mynumero = NroComprobanteReten
        ' A numeric voucher number becomes AnnioFiscal, then Dev_NumeroMes(MesFiscal), then the
        ' number padded to eight digits. For example, "37" ends in "00000037", and non-numeric
        ' text is sent as it is.
        If IsNumeric(NroComprobanteReten) Then mynumero = AnnioFiscal & Dev_NumeroMes(MesFiscal) & Format(Val(NroComprobanteReten), "00000000")
        Dim jsonBodyEnc As New StringBuilder()
        jsonBodyEnc.Clear()
        ' The exempt total adds TotalPercibidoDoc to TotalExentoDoc. sendmail carries the 1 or 0
        ' email flag from the configuration, and the month name is upper-cased.
        jsonBodyEnc.Append("{""rif"":""" & RifEmisor & """," & """numerocomprobante"":""" & mynumero & """,""nombrecliente"":""" & JsonTexto(nameProveedor) & """,""rifcedulacliente"":""" & ciiproveedor & """,""emailcliente"":""" & Nemail & """,""idtipocedulacliente"":" & nDerechoa & ",""idtipocomprobante"":" & TipoComprobante & ",""direccioncliente"":""" & JsonTexto(Ndireccione) & """,""telefonocliente"":""" & Ntelef & """,""total"":" & PrepararMontosDBLparaDB(TotalMontoGlobalDoc) & ",""exento"":" & PrepararMontosDBLparaDB(TotalExentoDoc + TotalPercibidoDoc) & ",""base"":" & PrepararMontosDBLparaDB(TotalBaseImpoDoc) & ",""impuesto"":" & PrepararMontosDBLparaDB(TotalTaxDoc) & ",""montoretenido"":" & PrepararMontosDBLparaDB(TotalTaxRetenidoDoc) & ",""sendmail"":""" & EnviarEmailconFct & """,""fechaemision"":""" & FechaFormatedYMD(FechaComprobante) & """,""fechaentrega"":""" & FechaFormatedYMD(FechaEmite) & """,""mesfiscal"":""" & MesFiscal.ToUpper & """,""anniofiscal"":""" & AnnioFiscal & """,""cuerporetencion"": [")
        Dim OBjrECIBIDO As DataGridView = CType(Obji, System.Windows.Forms.DataGridView)
        Dim kRowIndex As Integer
        For kRowIndex = 0 To OBjrECIBIDO.Rows.Count - 1
            If kRowIndex > 0 Then jsonBodyEnc.Append(",")
            ' Layout 1 reads: 24 total, 8 base, 25 sustraendo, 9 percentage, 10 amount withheld, 6
            ' code, 7 description, 5 control number, 4 invoice and 3 date. Exempt amount, rate and
            ' tax go out as 0.
            If IdtipoRetencion = 1 Then
                ' Each cell is converted to Double with no Try, so an empty or non-numeric cell
                ' throws to the caller.
                Dim totalSdoc As Double = OBjrECIBIDO.Item(24, kRowIndex).Value
                Dim Exento_S As Double = 0
                Dim percib As Double = 0
                Dim baseImp As Double = OBjrECIBIDO.Item(8, kRowIndex).Value
                Dim sustrae As Double = OBjrECIBIDO.Item(25, kRowIndex).Value
                Dim TasaImpuest As Double = 0
                Dim ImpueS As Double = 0
                Dim Porcretencion As Double = OBjrECIBIDO.Item(9, kRowIndex).Value
                Dim MontoReten As Double = OBjrECIBIDO.Item(10, kRowIndex).Value


                jsonBodyEnc.Append("{" & """codigo""" & ":""" & OBjrECIBIDO.Item(6, kRowIndex).Value & """," &
                  """" & "descripcion" & """" & ":""" & OBjrECIBIDO.Item(7, kRowIndex).Value & """," &
                     """" & "numerocontrol" & """" & ":""" & OBjrECIBIDO.Item(5, kRowIndex).Value & """," &
                    """" & "numerofactura" & """" & ":""" & OBjrECIBIDO.Item(4, kRowIndex).Value & """," &
                """" & "numerocredito" & """" & ":""" & "" & """," &
                   """" & "numerodebito" & """" & ":""" & "" & """," &
                   """" & "relacionado" & """" & ":""" & "" & """," &
                    """" & "fecha" & """" & ":""" & FechaFormatedYMD(OBjrECIBIDO.Item(3, kRowIndex).Value) & """," &
                        """" & "total" & """" & ":" & PrepararMontosDBLparaDB(totalSdoc) & "," &
                            """" & "exento" & """" & ":" & PrepararMontosDBLparaDB(Exento_S) & "," &
                       """" & "base" & """" & ":" & PrepararMontosDBLparaDB(baseImp) & "," &
                    """" & "sustraendopn" & """" & ":" & PrepararMontosDBLparaDB(sustrae) & "," &
                  """" & "alicuota" & """" & ":" & PrepararMontosDBLparaDB(TasaImpuest) & "," &
                """" & "impuesto" & """" & ":" & PrepararMontosDBLparaDB(ImpueS) & "," &
                 """" & "porcentaje" & """" & ":" & PrepararMontosDBLparaDB(Porcretencion) & "," &
                """" & "montoretenido" & """" & ":" & PrepararMontosDBLparaDB(MontoReten) & "}")

            Else


                ' The other layout reads: 9 total, 10 exempt, 11 base, 12 rate, 13 tax, 14
                ' percentage, 15 amount withheld, 7 control number and 2 date. The document number
                ' in column 6 is placed according to column 4.
                Dim totalSdoc As Double = OBjrECIBIDO.Item(9, kRowIndex).Value
                Dim Exento_S As Double = OBjrECIBIDO.Item(10, kRowIndex).Value
                Dim percib As Double = 0
                Dim baseImp As Double = OBjrECIBIDO.Item(11, kRowIndex).Value
                Dim sustrae As Double = 0
                Dim TasaImpuest As Double = OBjrECIBIDO.Item(12, kRowIndex).Value
                Dim ImpueS As Double = OBjrECIBIDO.Item(13, kRowIndex).Value
                Dim Porcretencion As Double = OBjrECIBIDO.Item(14, kRowIndex).Value
                Dim MontoReten As Double = OBjrECIBIDO.Item(15, kRowIndex).Value
                Dim FctStr, NcrStr, NdbStr As String
                FctStr = "" : NcrStr = "" : NdbStr = ""

                ' A type of "03" puts the number in numerocredito and "02" puts it in
                ' numerodebito. Any other value treats the document as an invoice.
                If OBjrECIBIDO.Item(4, kRowIndex).Value = "03" Then
                    NcrStr = OBjrECIBIDO.Item(6, kRowIndex).Value
                ElseIf OBjrECIBIDO.Item(4, kRowIndex).Value = "02" Then
                    NdbStr = OBjrECIBIDO.Item(6, kRowIndex).Value
                Else
                    FctStr = OBjrECIBIDO.Item(6, kRowIndex).Value
                End If
                jsonBodyEnc.Append("{" & """codigo""" & ":""" & "" & """," &
                  """" & "descripcion" & """" & ":""" & "Retención a Documento" & """," &
                     """" & "numerocontrol" & """" & ":""" & OBjrECIBIDO.Item(7, kRowIndex).Value & """," &
                    """" & "numerofactura" & """" & ":""" & FctStr & """," &
                """" & "numerocredito" & """" & ":""" & NcrStr & """," &
                   """" & "numerodebito" & """" & ":""" & NdbStr & """," &
                   """" & "relacionado" & """" & ":""" & "" & """," &
                    """" & "fecha" & """" & ":""" & FechaFormatedYMD(OBjrECIBIDO.Item(2, kRowIndex).Value) & """," &
                        """" & "total" & """" & ":" & PrepararMontosDBLparaDB(totalSdoc) & "," &
                            """" & "exento" & """" & ":" & PrepararMontosDBLparaDB(Exento_S) & "," &
                       """" & "base" & """" & ":" & PrepararMontosDBLparaDB(baseImp) & "," &
                    """" & "sustraendopn" & """" & ":" & PrepararMontosDBLparaDB(sustrae) & "," &
                  """" & "alicuota" & """" & ":" & PrepararMontosDBLparaDB(TasaImpuest) & "," &
                """" & "impuesto" & """" & ":" & PrepararMontosDBLparaDB(ImpueS) & "," &
                 """" & "porcentaje" & """" & ":" & PrepararMontosDBLparaDB(Porcretencion) & "," &
                """" & "montoretenido" & """" & ":" & PrepararMontosDBLparaDB(MontoReten) & "}")

            End If
        Next

        ' Closes the "cuerporetencion" array and then the voucher object, so the rows must be the
        ' last field of the body.
        jsonBodyEnc.Append("]")
        jsonBodyEnc.Append("}")
        Dim myinsert As String = ""
        If EnviarSmsconFct = 1 Then myinsert = """" & "sendsms" & """" & ":""" & EnviarSmsconFct & ""","
        Dim CompleteUrl As String = UrlLink & "documents/createandapprove"
        Dim PostorGet As String = PostComProcesar(CompleteUrl, jsonBodyEnc.ToString(), UniToken)

        ' Success and failure differ only in the prefix before LocalAnswer, because no counter was
        ' taken for the voucher.
        Dim resultd As Boolean = AdministraResultadoLoc(PostorGet)
        If resultd Then
            Resp = "201" & "|" & LocalAnswer
        Else

            Resp = "199" & "|" & LocalAnswer

        End If

        Return Resp
    End Function

End Class
