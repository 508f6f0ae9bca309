' Connects a point-of-sale to a remote mobile-payment REST API. Credentials and account data come
' from a local configuration file, and a login call obtains a bearer token. Payment requests go
' through a shared modal dialog, and JSON transaction replies are turned into a pipe-delimited
' answer in LocalAnswer. Voucher text files in the temp folder are saved, printed or shown.
' Callers need IniciarConf or ValidarDatosInfParam to have loaded the credentials before any
' payment or report call. The token is requested lazily, and the configuration fields, TokenAuth,
' the external Ndatamerchant buffer and VB file number 1 are shared by the methods below.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Script.Serialization
Imports System.Net.Security


Public Class Merchan_LatinPagos

#Region "Declaraciones"
    Private PinpadReady As Integer = 0

    ''' <summary>
    ''' Pipe-delimited result of the last operation. AdministraResultadosP2P, the report method and
    ''' the last-voucher method overwrite it, and other code reads it after these calls.
    ''' </summary>
    Friend LocalAnswer As String = ""
    ''' <summary>
    ''' Base of every API path here: "auth/login" for the login, the caller's path in
    ''' Set_PreparaEndPointLatinPagos, and "pagos/qrcode" for the QR request.
    ''' </summary>
    Private Const linkApi = "https://desarrollo.latin-pagos.com:9092/api/v1/latinpagos/"

    ''' <summary>
    ''' Filled from the configuration by PreparaVariablesDatos or AsignarVariables, and passed
    ''' unchanged to the payment dialog.
    ''' </summary>
    Private PhoneNumberVinculed As String = ""
    Private BancosReciben As String = ""
    ''' <summary>
    ''' Credentials sent to both the form-encoded login and the separate JSON token request. They
    ''' stay empty until the configuration has been parsed.
    ''' </summary>
    Private lpUserName As String = ""
    Private lpPassWord As String = ""

    ''' <summary>
    ''' Bearer token taken from the login reply's "client_id" or from the QR reply's "token". An
    ''' empty value means no login has succeeded yet, and the payment methods then try
    ''' ValidarDatosInfParam once.
    ''' </summary>
    Private TokenAuth As String = ""

    ''' <summary>
    ''' Fixes the configuration file name (RutaLocal &amp; "clmalm117.dat") and is also passed to
    ''' the payment dialog.
    ''' </summary>
    Private Const NrumeroPasarellaInterna As Byte = 7
    ''' <summary>
    ''' Last line of the configuration file with its first character removed; fields are separated
    ''' by "|".
    ''' </summary>
    Private PrincipalDataConf As String = ""
    ''' <summary>
    ''' Used only in the report request body, and set only when AsignarVariables parses
    ''' Ndatamerchant.
    ''' </summary>
    Private Idbranch As String = ""
    Private CodeStall As String = ""
    Private Bparamaditt As String = ""

#End Region


    ''' <summary>
    ''' Returns True only when the file could be read and split into fields. In that case
    ''' Ndatamerchant is rebuilt from the fresh configuration.
    ''' </summary>
    Friend Function IniciarConf() As Boolean
        ' Cleared first so that a failed load leaves Ndatamerchant empty. ValidarDatosInfParam
        ' then skips AsignarVariables and rereads the file instead.
        Ndatamerchant.Length = 0
        If AbreConfInicial() Then
            ' Disponible para procesos
            ReAsignarVariablePrincipal()
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Returns False without touching any state when the file is missing. Any read or parse
    ''' exception closes file 1 and also returns False.
    ''' </summary>
    Friend Function AbreConfInicial() As Boolean
        ' With RutaLocal "C:\cfg\" the name becomes "C:\cfg\clmalm117.dat".
        Dim ralm1001 As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        If My.Computer.FileSystem.FileExists(ralm1001) = False Then

            Return False
        End If
        Try
            ' File number 1 is also used by CierraConfVpos, Muestra_Voucher and Save_TiquetePos.
            ' These must not overlap, or FileOpen fails and the Catch returns False.
            FileOpen(1, ralm1001, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Dim l1 As String
            ' Each line overwrites PrincipalDataConf, so only the last line counts. Mid drops the
            ' leading marker that CierraConfVpos writes, so "xu|p|..." becomes "u|p|...".
            Do Until EOF(1)
                l1 = LineInput(1)
                PrincipalDataConf = Mid(l1, 2)
            Loop
            FileClose(1)
            ' Runs inside the Try. A configuration with fewer than seven fields makes the index
            ' lookup throw, so the method returns False even though PrincipalDataConf was already
            ' replaced.
            PreparaVariablesDatos()
            Return True
        Catch ex As Exception
            FileClose(1)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the whole configuration file with one line, which AbreConfInicial reads back on
    ''' the next load.
    ''' </summary>
    Friend Function CierraConfVpos(nptovpos As String) As Boolean
        Dim ralm1001 As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        Try
            FileOpen(1, ralm1001, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
            ' The "x" prefix is the character that AbreConfInicial strips with Mid(l1, 2). Without
            ' it, the first character of nptovpos would be lost on reload.
            PrintLine(1, "x" & nptovpos)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts a fixed prefix field before the configuration fields. This is the format
    ''' AsignarVariables expects when it parses Ndatamerchant.
    ''' </summary>
    Public Sub ReAsignarVariablePrincipal()
        Ndatamerchant.Length = 0
        Ndatamerchant.Append("Sistemas DordaBex - Selvitix |" & PrincipalDataConf)
    End Sub

    ''' <summary>
    ''' Fills credentials and token on demand. First it tries the in-memory Ndatamerchant, then the
    ''' file, then the login. The login runs whenever TokenAuth is empty, even if both sources left
    ''' the username blank.
    ''' </summary>
    Public Sub ValidarDatosInfParam()
        ' AsignarVariables throws if Ndatamerchant holds fewer than eight fields, and that
        ' exception reaches this method's caller.
        If lpUserName = "" And Ndatamerchant.ToString <> "" Then
            AsignarVariables()
        End If

        If lpUserName = "" Then
            ' Its return value is ignored. On failure the username stays empty and the login is
            ' still attempted with empty credentials.
            AbreConfInicial()

        End If

        If TokenAuth = "" Then
            ObtenerTokenAuth()
        End If
    End Sub


    ''' <summary>
    ''' Posts username and password form-encoded to auth/login. Only an HTTP 200 reply whose JSON
    ''' has "success" true is treated as a login, and on that path TokenAuth takes "client_id" if
    ''' present. Network, parse and conversion errors are swallowed and yield False.
    ''' </summary>
    Private Function ObtenerTokenAuth() As Boolean
        Dim urlApilogin As String
        Dim jsonAutLop As Dictionary(Of String, String)

        jsonAutLop = New Dictionary(Of String, String)()
        jsonAutLop.Add("username", lpUserName)
        jsonAutLop.Add("password", lpPassWord)
        urlApilogin = linkApi & "auth/login"
        ' PostComAutorizar answers "status|body", mapping HTTP 200 to "201". The extra "|"
        ' appended below keeps index 1 present even when the answer has no pipe.
        Dim resultadoLogin As String = PostComAutorizar(urlApilogin, jsonAutLop)
        ' The body is cut at its first "|", so a pipe inside the JSON truncates the text that is
        ' parsed.
        Dim llermensajenuevo As String() = Split(resultadoLogin & "|", "|")
        Dim iscorrecto As Boolean = False
        Try

            If llermensajenuevo(0) = "201" Then
                Dim textrecibido As String = llermensajenuevo(1).Trim
                Dim json As New JavaScriptSerializer()
                Dim objetorespuestas As Dictionary(Of String, Object) = json.Deserialize(Of Dictionary(Of String, Object))(textrecibido)


                Dim respuestaSuccess As Boolean = False
                If objetorespuestas.ContainsKey("success") Then
                    ' JavaScriptSerializer yields a Boolean here. Boolean.Parse receives its text
                    ' form "True" or "False", and any other value throws into the Catch.
                    respuestaSuccess = Boolean.Parse(objetorespuestas("success"))
                End If

                Dim respuestaMessage As String = ""
                If objetorespuestas.ContainsKey("message") Then
                    respuestaMessage = objetorespuestas("message")
                End If

                If respuestaSuccess Then
                    ' Guardamos los tokens si todo está bien
                    If objetorespuestas.ContainsKey("client_id") Then
                        TokenAuth = objetorespuestas("client_id")
                    End If

                    iscorrecto = True

                    Return True
                End If

            End If
        Catch ex As Exception

        End Try
        Return False

    End Function
    ''' <summary>
    ''' Rebuilds credentials, branch, stall code, phone and bank list from Ndatamerchant.
    ''' ValidarDatosInfParam calls it only while the username is empty.
    ''' </summary>
    Private Sub AsignarVariables()

        ' Ndatamerchant holds the fixed prefix "Sistemas DordaBex - Selvitix " ahead of
        ' PrincipalDataConf. Every config field therefore sits one index higher here than in
        ' PreparaVariablesDatos: the username is field 1 here and field 0 there. Fields 4 and 5
        ' (Idbranch and CodeStall) are read only on this path.
        Dim DataBnki() As String = Split(Ndatamerchant.ToString, "|")


        ' VB Split returns at least one element even for an empty string, so this test always
        ' passes. Reading index 7 needs eight fields; with fewer, an IndexOutOfRangeException goes
        ' to the caller.
        If DataBnki.Length > 0 Then
            lpUserName = DataBnki(1)
            lpPassWord = DataBnki(2)


            Idbranch = DataBnki(4)
            CodeStall = DataBnki(5)

            PhoneNumberVinculed = DataBnki(6)
            BancosReciben = DataBnki(7)

        End If


    End Sub

    ''' <summary>
    ''' Reads the subset of fields needed for login and payments directly from the file text. Fields
    ''' 2 to 4 are skipped, and the highest index read, 6, means the line needs at least seven
    ''' fields.
    ''' </summary>
    Private Sub PreparaVariablesDatos()

        Dim DataBnki() As String = Split(PrincipalDataConf, "|")


        If DataBnki.Length > 0 Then
            ' For "u|p|a|b|c|0412|B1" the username is "u", the password is "p", the phone is
            ' "0412" and the banks are "B1".
            lpUserName = DataBnki(0)
            lpPassWord = DataBnki(1)

            PhoneNumberVinculed = DataBnki(5)
            BancosReciben = DataBnki(6)

        End If


    End Sub


    ''' <summary>
    ''' Requests a separate token by posting the credentials as JSON. A reply whose first field has
    ''' the value 200 gives the value of its fourth comma-separated field; every other outcome,
    ''' including any exception, gives "".
    ''' </summary>
    Private Function ConectarP2P_LatinPagos() As String


        Dim urlApiLatinConectar As String = "https://desarrollo.latin-pagos.com:9092/api/v1/latinpagos/LatinPagos/apiToken"
        Dim querylidecuader As New StringBuilder
        Dim tokenLP As String
        querylidecuader.Clear()

        ' The credentials are concatenated into the JSON text as they are. This request does not
        ' use the form encoding that PostComAutorizar and PostComEnviar apply.
        querylidecuader.Append("{""username"":""" & lpUserName & """,""password"":""" & lpPassWord & """}")

        Dim LaWeb As WebRequest = WebRequest.Create(urlApiLatinConectar)
        LaWeb.Method = "POST"
        LaWeb.ContentType = "application/json"
        Dim codificarTexto As New UTF8Encoding()
        Dim datosLeerWEB() As Byte = codificarTexto.GetBytes(querylidecuader.ToString)
        Try

            Using StreamEsctritura As Stream = LaWeb.GetRequestStream()
                StreamEsctritura.Write(datosLeerWEB, 0, datosLeerWEB.Length)
            End Using
            Using LarespuestaLatinPago As WebResponse = LaWeb.GetResponse()
                tokenLP = ""
                Dim cdStatix As Integer = CType(LarespuestaLatinPago, HttpWebResponse).StatusCode
                ' A successful status other than 200 leaves tokenLP empty. The padded split below
                ' then gives an empty first field, Val yields 0, and the method returns "".
                If cdStatix = 200 Then

                    Dim subStream As Stream = LarespuestaLatinPago.GetResponseStream()
                    Dim SreaderArch As New StreamReader(subStream)
                    tokenLP = SreaderArch.ReadToEnd()

                End If
            End Using
            ' Appending 20 commas guarantees at least 21 fields, so the index 3 read cannot
            ' overflow. Braces are removed before splitting. For
            ' {"code":200,"a":"x","b":"y","token":"abc"} field 0 is "code":200 and field 3 is
            ' "token":"abc".
            Dim llermensajenuevo As String() = Split(Replace(Replace(tokenLP & StrDup(15 + 5, ","), "{", ""), "}", ""), ",")
            If UBound(llermensajenuevo) > 0 Then
                ' DevStrSecond takes the text after the first colon, "200"; quotes are removed and
                ' Val turns it into the number 200.
                Dim codigorespuestas As Integer = Val(Replace(DevStrSecond(llermensajenuevo(0), 1), """", ""))
                If codigorespuestas = 200 Then

                    ' From "token":"abc" the second colon part is "abc" in quotes, and the quotes
                    ' are removed to leave abc. A token that itself contains a colon would be cut
                    ' at that colon.
                    tokenLP = Replace(DevStrSecond(llermensajenuevo(3), 1), """", "")
                Else
                    tokenLP = ""
                End If
            End If
            Return tokenLP
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' The third argument is the path appended to the API base, and the token gets the "Bearer "
    ''' prefix. The result is the raw PostComEnviar text: the body on HTTP 200, "Ninguna" on other
    ''' statuses, or error JSON from PreparaErrorJasonA on an exception.
    ''' </summary>
    Friend Function Set_PreparaEndPointLatinPagos(params As Dictionary(Of String, String), BearerTokenstr As String, ParameytroExtra As String) As String
        Dim metodoenviarup As String
        metodoenviarup = linkApi & ParameytroExtra
        Return PostComEnviar(metodoenviarup, params, "Bearer " & BearerTokenstr)

    End Function

#Region "Envio de Pagos en Efectivo y Vales y Dov . "

    ''' <summary>
    ''' Opens the payment dialog in mode 1 with no invoice number, after the amount and token
    ''' checks. Both checks answer in PreparaErrAnswer format with code 199.
    ''' </summary>
    Friend Function Validar_PagoMovilP2P(Nmonto As Double, Ncedula As String, VoperadorCaja As String, MontoDonativo As String, Ndescribe As String) As String

        ' Zero or a negative amount stops before any network call. The dialog title shows the
        ' currency from Mone.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")

        End If
        Dim Montodec As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nlacedula2 As String = Replace(Replace(Ncedula, "-", ""), ".", "")

        ' Triggers the lazy load and login described at ValidarDatosInfParam. The second test
        ' below catches a login that still failed.
        If TokenAuth = "" Then
            ValidarDatosInfParam()

        End If

        If TokenAuth = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")

        End If
        ' The token is passed with a trailing "|" separator; concatenation never yields Nothing.
        Dim tokenmasbanco As String = TokenAuth + "|"
        If tokenmasbanco Is Nothing Then
            tokenmasbanco = ""
        End If
        ' Mode 1 and an empty invoice argument are what set this call apart from the three sending
        ' methods below. Those pass 2 and the invoice number.
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 1, tokenmasbanco, "", "", PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()

        ' ShowDialog blocks until the dialog closes. The answer is whatever NMerchantParam holds
        ' at that point.
        Return NMerchantParam.ToString


    End Function


    ''' <summary>
    ''' Same checks and flow as Validar_PagoMovilP2P, but it opens the dialog in mode 2 with the
    ''' invoice number. TipoMoneda is not read.
    ''' </summary>
    Friend Function Enviar_PagoMovilP2P(Nmonto As Double, Ncedula As String, TipoMoneda As String, Nropedidofactura As String) As String

        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim Montodec As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nlacedula2 As String = Replace(Replace(Ncedula, "-", ""), ".", "")

        If TokenAuth = "" Then
            ValidarDatosInfParam()


        End If
        If TokenAuth = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")

        End If
        Dim tokenmasbanco As String = TokenAuth + "|"
        If tokenmasbanco Is Nothing Then
            tokenmasbanco = ""
        End If
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 2, tokenmasbanco, "", "", PhoneNumberVinculed, Nropedidofactura, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()

        Return NMerchantParam.ToString

    End Function


    ''' <summary>
    ''' Passes the dialog exactly the same arguments as Enviar_PagoMovilP2P, so the mode value does
    ''' not tell these two calls apart.
    ''' </summary>
    Friend Function Enviar_PagoMovilC2P(Nmonto As Double, Ncedula As String, TipoMoneda As String, Nropedidofactura As String) As String

        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim Montodec As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nlacedula2 As String = Replace(Replace(Ncedula, "-", ""), ".", "")

        If TokenAuth = "" Then
            ValidarDatosInfParam()


        End If
        If TokenAuth = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")

        End If
        Dim tokenmasbanco As String = TokenAuth + "|"
        If tokenmasbanco Is Nothing Then
            tokenmasbanco = ""
        End If

        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 2, tokenmasbanco, "", "", PhoneNumberVinculed, Nropedidofactura, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()

        Return NMerchantParam.ToString

    End Function


    ''' <summary>
    ''' Also identical in arguments to Enviar_PagoMovilP2P: mode 2, the invoice number, and the
    ''' configured phone and banks.
    ''' </summary>
    Friend Function Enviar_VueltoDigitalP2P(Nmonto As Double, Ncedula As String, TipoMoneda As String, Nropedidofactura As String) As String

        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If

        Dim Montodec As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nlacedula2 As String = Replace(Replace(Ncedula, "-", ""), ".", "")

        If TokenAuth = "" Then
            ValidarDatosInfParam()

        End If

        If TokenAuth = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")

        End If

        Dim tokenmasbanco As String = TokenAuth + "|"
        If tokenmasbanco Is Nothing Then
            tokenmasbanco = ""
        End If
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 2, tokenmasbanco, "", "", PhoneNumberVinculed, Nropedidofactura, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()

        Return NMerchantParam.ToString

    End Function

#End Region

#Region "Obtener Datos Informes "

    ''' <summary>
    ''' Builds a transaction report for a single day and returns "201|" or "199|" followed by the
    ''' reply fields joined with pipes. On 201 the report is also saved and printed.
    ''' </summary>
    Friend Function Imprime_ReporteLatinPagosMovil() As String

        Dim letoken As String

        ' Loads the credentials, branch and stall code; the report body needs Idbranch and
        ' CodeStall. The token for the report comes from the separate JSON token request, not from
        ' TokenAuth.
        ValidarDatosInfParam()

        letoken = ConectarP2P_LatinPagos()

        If letoken = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")

            Return PreparaErrAnswer(199, "Error de credenciales")
        End If

        Dim desdefech As Date
        ' Start and end both come from the same cash-register date label, so the range always
        ' covers one day. Text that cannot be read as a date throws, and this method has no Catch.
        desdefech = Main.LblFecaja.Text

        Dim hastaefechw As Date
        hastaefechw = Main.LblFecaja.Text

        ' Pads month and day to two digits, so month 3 and day 5 give "yyyy-03-05".
        Dim Striopedidos As String = desdefech.Year & "-" & Format(desdefech.Month, "00") & "-" & Format(desdefech.Day, "00")
        Dim Striopedidosend As String = hastaefechw.Year & "-" & Format(hastaefechw.Month, "00") & "-" & Format(hastaefechw.Day, "00")
        Dim mcorreo As New Correo
        ' The token is passed through Correo.GenerarMD5 before it goes into the request body.
        Dim letokenmd As String = mcorreo.GenerarMD5(letoken)

        Dim quePosttoken As New StringBuilder
        quePosttoken.Clear()
        quePosttoken.Append("{""username"":""" & lpUserName & """,""token"":""" & letokenmd & """,""trxDateIni"":""" & Striopedidos & """,""idBranch"":""" & Idbranch & """,""code"":""" & CodeStall & """,""trxDateEnd"":""" & Striopedidosend & """}")

        Dim lerespuestatr As String = ""
        ' Same parsing scheme as the token reply: 33 commas of padding, braces removed, split on
        ' commas. Field 0's value after its colon, without quotes, decides success.
        Dim Tdatossn() As String = Split(Replace(Replace(lerespuestatr & StrDup(15 + 15 + 3, ","), "{", ""), "}", ""), ",")
        Dim dstatusint As String = Trim(Replace(DevStrSecond(Tdatossn(0), 1), """", ""))

        Dim stbfoperac As String = ""
        ' LocalAnswer holds the same padded text with commas turned into pipes. It therefore
        ' always carries at least 33 separators.
        LocalAnswer = Replace(Replace(Replace(lerespuestatr & StrDup(15 + 15 + 3, ","), "{", ""), "}", ""), ",", "|")
        If dstatusint = "200" Then
            Dim stbfresp As String = ""
            ' Fields from index 3 on become report lines: blanks are dropped, quotes removed and
            ' each line ends with a line feed.
            For Witem As Integer = 3 To UBound(Tdatossn)
                If Trim(Tdatossn(Witem)) <> "" Then
                    stbfresp &= Replace(Tdatossn(Witem), """", "") & vbLf

                End If

            Next
            ' Nnametemp 1 writes to temp1.txt without drawing a voucher number. ReciboAllPos
            ' receives "****", the path without its drive colon, and a closing "|".
            Dim nameArch As String = Save_TiquetePos(stbfresp, 1)
            ReciboAllPos("****" & nameArch & "|")
            stbfoperac = "201" & "|" & LocalAnswer

        Else

            stbfoperac = "199" & "|" & LocalAnswer
        End If

        Return stbfoperac



    End Function
#End Region

#Region "Impresión Final "

    ''' <summary>
    ''' Prints a stored voucher by number. Zero or a missing file answers code 199; otherwise the
    ''' file is handed to ReciboAllPos and code 201 is returned.
    ''' </summary>
    Friend Function Imprime_Voucher(d3xdnro As Integer) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")

        Dim recivoP2pName As String
        ' This is where Save_TiquetePos writes numbered vouchers, so 12 maps to Temp\vc_i7\12.txt.
        recivoP2pName = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i7\" & d3xdnro & ".txt"
        If My.Computer.FileSystem.FileExists(recivoP2pName) = False Then
            Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        End If


        ' Removing colons matches the form Save_TiquetePos returns. "C:\T\vc_i7\12.txt" becomes
        ' "C\T\vc_i7\12.txt".
        ReciboAllPos("****" & Replace(recivoP2pName, ":", "") & "|")
        Return PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")
    End Function

    ''' <summary>
    ''' Answers "201|" or "199|" followed by the receipt lines turned into pipe-separated fields. It
    ''' prints the receipt only when one is present.
    ''' </summary>
    Friend Function Imprime_VoucherUltimo() As String
        'Imprime el ultimo voucher
        ValidarDatosInfParam()
        Dim recibo = ""

        Dim stbfoperac As String = ""
        ' With recibo empty, the 28 line feeds become 28 pipes, so nreci is never empty and the
        ' test is made on recibo.
        Dim nreci As String = Replace(recibo & StrDup(6 * 2 + 16, vbLf), vbLf, "|")
        ' The 28 padding line feeds give LocalAnswer at least 28 separators, which keeps later
        ' field indexes in range.
        LocalAnswer = nreci
        If recibo <> "" Then
            Dim nameArch As String = Save_TiquetePos(nreci, 1)
            ReciboAllPos("****" & nameArch & "|")
            stbfoperac = "201" & "|" & LocalAnswer
        Else
            stbfoperac = "199" & "|" & LocalAnswer

        End If

        Return stbfoperac

    End Function


    ''' <summary>
    ''' Returns the voucher text instead of printing it. The same number and file checks as
    ''' Imprime_Voucher apply.
    ''' </summary>
    Friend Function Muestra_Voucher(d3xdnro As Integer) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")

        Dim recivoP2pName As String
        recivoP2pName = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i7\" & d3xdnro & ".txt"
        If My.Computer.FileSystem.FileExists(recivoP2pName) = False Then
            Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        End If

        Try
            Dim nlecturas$
            Dim stblotememo As String = ""
            ' A read error returns code 199, so partial text never comes back with code
            ' 201.
            Try

                FileOpen(1, recivoP2pName.ToString, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                Dim a$(6)

                Do While Not EOF(1)
                    nlecturas = LineInput(1)
                    ' Each line is joined with CRLF. Pipes in the voucher text would shift the
                    ' fields of the answer built below.
                    stblotememo &= nlecturas & vbCrLf

                Loop

                FileClose(1)


            Catch ex As Exception
                Return PreparaErrAnswer(199, "No se encontraron los Datos")
            Finally
                FileClose(1)
            End Try
            ' The whole voucher text goes into the message slot, field 3, of the PreparaErrAnswer
            ' layout under code 201.
            Return PreparaErrAnswer(201, stblotememo)

        Catch ex As Exception
            Return PreparaErrAnswer(199, "No se encontraron los Datos")
        End Try

    End Function


#End Region

    ''' <summary>
    ''' Turns a JSON transaction reply into a 16-field pipe-delimited LocalAnswer and returns True
    ''' only when the final status is "approved". Empty input returns False with LocalAnswer blank.
    ''' Processing errors show the message and return False.
    ''' </summary>
    Friend Function AdministraResultadosP2P(NkeyK As Byte, errltexto As String) As Boolean
        LocalAnswer = ""

        If errltexto = "" Then
            Return False
        End If

        Try
            ' Property names of DataContainer and Data must match the JSON keys for
            ' JavaScriptSerializer to fill them. Keys with no matching property are ignored.
            Dim serializer As New JavaScriptSerializer()

            ' Convertir la cadena JSON a un objeto DataContainer
            Dim dataContainerObj As DataContainer = serializer.Deserialize(Of DataContainer)(errltexto)

            Dim integratorid As Integer = 0
            ' A missing merchant_identify only shows a warning, and processing continues. A
            ' non-numeric integratorId makes the Deserialize call above fail instead, and that
            ' goes to the outer Catch.
            Try
                integratorid = dataContainerObj.data.merchant_identify.integratorId
            Catch ex As Exception
                MsgBox("Error de Datos de configuración de Credenciales", MsgBoxStyle.Exclamation, "Error de ID por Credenciales")
            End Try

            Dim huboErrores As Boolean = False
            ' Despite its name, huboErrores is True when error_list is absent, so the first branch
            ' handles replies without errors. If data itself is absent this line throws into the
            ' outer Catch.
            If IsNothing(dataContainerObj.data.error_list) Then
                huboErrores = True
            End If
            Dim vdatosValidos As Boolean = False
            Dim vdatosofrecidor As Boolean = False
            Dim Pprocessing_date As String = dataContainerObj.data.processing_date
            Dim Ptrx_status As String = ""
            Dim Ptrx_type As String = ""
            Dim Ppayment_method As String = ""
            Dim Ppayment_reference As String = ""
            Dim Pamount As String = ""
            Dim Pcurrency As String = ""
            Dim PinvoiceNumber As String = ""
            Dim PAuthorizationCode As String = ""
            Dim Perror_code As String = ""
            Dim Pmensajelatin As String = ""
            Dim Pdestination_bank As String = ""
            Dim Platiestado As String = ""
            If huboErrores = True Then

                ' Both blocks can run. When a reply has both parts, values from transaction_list
                ' overwrite those from the C2P response.
                If IsNothing(dataContainerObj.data.transaction_list) = False Then
                    vdatosofrecidor = True
                End If
                If IsNothing(dataContainerObj.data.transaction_c2p_response) = False Then
                    vdatosValidos = True
                End If
                If vdatosValidos Then

                    ' Read by key from a dictionary, so any missing key raises
                    ' KeyNotFoundException into the outer Catch. Numeric values such as amount
                    ' become their text form on assignment.
                    Pprocessing_date = dataContainerObj.data.transaction_c2p_response("processing_date")
                    'datetime	Fecha y hora de la transacción
                    Ptrx_status = dataContainerObj.data.transaction_c2p_response("trx_status")
                    'string	Estado de la transacción ("verified" o "rejected")
                    Ptrx_type = dataContainerObj.data.transaction_c2p_response("trx_type")
                    'string	Tipo de transacción ("Debit" o "Credit")
                    Ppayment_method = dataContainerObj.data.transaction_c2p_response("payment_method")
                    'string	Método de pago
                    Ppayment_reference = dataContainerObj.data.transaction_c2p_response("payment_reference")
                    'string	Número de referencia
                    Pamount = dataContainerObj.data.transaction_c2p_response("amount")
                    'decimal	Monto de la transacción
                    Pcurrency = dataContainerObj.data.transaction_c2p_response("currency")
                    'string	Moneda (Ej: "VES")
                    PinvoiceNumber = dataContainerObj.data.transaction_c2p_response("invoice_number")
                    'string	Número de factura
                    PAuthorizationCode = dataContainerObj.data.transaction_c2p_response("authorization_code")
                    'string	Código de Autorización
                    If Ptrx_status = "verified" Then Ptrx_status = "approved"

                End If

                ' Only the first list element is used. An empty list throws into the outer Catch.
                If vdatosofrecidor Then

                    ' Only the exact text "marcada" counts as approved. Any other value, including
                    ' an absent one, marks the reference as already validated and the method
                    ' returns False.
                    Platiestado = dataContainerObj.data.marcada

                    Pprocessing_date = dataContainerObj.data.transaction_list(0).trx_date
                    'datetime	Fecha y hora de la transacción
                    Ptrx_type = dataContainerObj.data.transaction_list(0).trx_type
                    'string	Tipo de transacción ("Debit" o "Credit")
                    PAuthorizationCode = dataContainerObj.data.transaction_list(0).authorization_code
                    'string	Código de Autorización


                    Ppayment_reference = dataContainerObj.data.transaction_list(0).payment_reference
                    'string	Número de referencia
                    PinvoiceNumber = dataContainerObj.data.transaction_list(0).invoice_number
                    'string	Número de factura
                    Ppayment_method = dataContainerObj.data.transaction_list(0).payment_method
                    'string	Método de pago
                    Pdestination_bank = dataContainerObj.data.transaction_list(0).destination_bank_id
                    'string	Banco Destino
                    Pamount = dataContainerObj.data.transaction_list(0).amount
                    'decimal	Monto de la transacción
                    Pcurrency = dataContainerObj.data.transaction_list(0).currency
                    'string	Moneda (Ej: "VES")

                    If Platiestado = "marcada" Then
                        Ptrx_status = "approved"
                    Else
                        Ptrx_status = "verified"
                        Pmensajelatin = "Ya fue marcada esta referencia como validada previamente"
                        MsgBox(Pmensajelatin, MsgBoxStyle.Exclamation, "Referencia ya verificada")
                    End If

                End If
            Else
                ' Only the first error is reported. Its status "Rechazado" never equals
                ' "approved", so the result is False.
                Pmensajelatin = dataContainerObj.data.error_list(0).description
                Perror_code = dataContainerObj.data.error_list(0).error_code
                Ptrx_status = "Rechazado"
                MsgBox(Pmensajelatin, MsgBoxStyle.Exclamation, "Error " & Perror_code)
            End If
            Dim isOkey As Boolean = False
            If Ptrx_status = "approved" Then
                isOkey = True
            End If
            ' Layout: 0 status, 2 reference, 3 type, 4 invoice, 5 method, 6 authorization, 10
            ' date, 11 amount, 12 currency, 13 destination bank, 14 message. Fields 1, 7 to 9 and
            ' 15 are empty. An error reply gives "Rechazado", the processing date in field 10 and
            ' the description in field 14.
            LocalAnswer = Ptrx_status & "|" & "" & "|" & Ppayment_reference & "|" & Ptrx_type & "|" & PinvoiceNumber & "|" & Ppayment_method & "|" & PAuthorizationCode & "|" &
            "" & "|" & "" & "|" & "" & "|" &
            Pprocessing_date & "|" & Pamount & "|" &
            Pcurrency & "|" & Pdestination_bank & "|" & Pmensajelatin & "|" & ""
            Return isOkey

        Catch ex As Exception
            ' Exit Function returns the Boolean default, False, and LocalAnswer stays empty.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al procesar Datos")
            Exit Function

        End Try

    End Function


#Region "Funciones de Pago a Connect y Envio InfoMercant"

    ''' <summary>
    ''' Form-encodes each pair with Uri.EscapeDataString and joins them with "&amp;", so
    ''' {"username":"a b","password":"x&amp;y"} gives "username=a%20b&amp;password=x%26y".
    ''' EscapeDataString throws on a Nothing value.
    ''' </summary>
    Private Function BuildUrlEncodedString(parameters As Dictionary(Of String, String)) As String
        Dim encodedParams As New List(Of String)()

        For Each param As KeyValuePair(Of String, String) In parameters
            Dim escapedKey As String = Uri.EscapeDataString(param.Key)
            Dim escapedValue As String = Uri.EscapeDataString(param.Value)
            encodedParams.Add($"{escapedKey}={escapedValue}")
        Next

        Return String.Join("&", encodedParams)
    End Function

    ''' <summary>
    ''' Returns "201|body" for HTTP 200, "status|body" for other statuses that do not throw, and
    ''' "199|errnumber message" for any exception. HttpWebRequest throws WebException on 4xx and
    ''' 5xx, so those statuses arrive as 199.
    ''' </summary>
    Private Function PostComAutorizar(laadressStr As String, params As Dictionary(Of String, String)) As String
        Dim postDataStr As String
        postDataStr = BuildUrlEncodedString(params)
        Dim Strree As String = "Ninguna"
        Try
            ' Configurar el manejador de validación de certificados
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

            ' The certificate callback set just above lives on ServicePointManager and applies
            ' process-wide, so it covers every later HTTPS request in the process.
            Dim LaWeb As WebRequest = WebRequest.Create(laadressStr)
            LaWeb.Method = "POST"
            LaWeb.ContentType = "application/x-www-form-urlencoded"
            LaWeb.Headers.Add("Cookie", "ci_session=<SESSION_ID>") ' Pasar la entrada de sesión
            Dim Codificar As New UTF8Encoding()
            Dim byteJamDatin As Byte() = Codificar.GetBytes(postDataStr)
            Using StreamEsctritura As Stream = LaWeb.GetRequestStream()
                StreamEsctritura.Write(byteJamDatin, 0, byteJamDatin.Length)
            End Using

            Dim Estatuscode As Integer
            Dim resultado As String
            Using LarespuestaWEB As WebResponse = LaWeb.GetResponse()
                Estatuscode = CType(LarespuestaWEB, HttpWebResponse).StatusCode

                Using EsperaEnvio As StreamReader = New StreamReader(LarespuestaWEB.GetResponseStream())
                    resultado = EsperaEnvio.ReadToEnd()
                End Using
            End Using
            If Estatuscode = 200 Then

                Strree = "201|" & resultado

            Else

                Strree = Estatuscode & "|" & resultado

            End If
            Return Strree

        Catch ex As Exception

            Return "199|" & Err.Number & " " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Accepts a server certificate only when the SSL policy check reported no errors.
    ''' </summary>
    Private Function AcceptAllCertifications(sender As Object, certificate As X509Certificate, chain As X509Chain, erroresSsl As SslPolicyErrors) As Boolean
        Return erroresSsl = SslPolicyErrors.None
    End Function


    ''' <summary>
    ''' Unlike PostComAutorizar, it returns the raw body on HTTP 200 with no status prefix. Other
    ''' non-throwing statuses give "Ninguna" and exceptions give error JSON. Request setup runs
    ''' outside the Try, so a malformed address throws to the caller.
    ''' </summary>
    Private Function PostComEnviar(laadressStr As String, params As Dictionary(Of String, String), TokenBearer As String) As String
        Dim postDataStr As String
        postDataStr = BuildUrlEncodedString(params)

        ' Configurar el manejador de validación de certificados
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

        Dim LaWeb As WebRequest = WebRequest.Create(laadressStr)
        LaWeb.Method = "POST"
        LaWeb.ContentType = "application/x-www-form-urlencoded"
        ' The header is added only for a non-empty value. Callers here always pass text starting
        ' with "Bearer ".
        If TokenBearer <> "" Then
            LaWeb.Headers.Add("Authorization", TokenBearer)
        End If
        LaWeb.Headers.Add("Cookie", "ci_session=<SESSION_ID>") ' Pasar la entrada de sesión
        Dim Codificar As New UTF8Encoding()
        Dim byteJamDatin As Byte() = Codificar.GetBytes(postDataStr)

        Try


            Using StreamEsctritura As Stream = LaWeb.GetRequestStream()
                StreamEsctritura.Write(byteJamDatin, 0, byteJamDatin.Length)
            End Using

            Using LarespuestaWEB As WebResponse = LaWeb.GetResponse()
                Dim Strree As String = "Ninguna"

                Dim Estatuscode As Integer = CType(LarespuestaWEB, HttpWebResponse).StatusCode
                ' The 102 and 403 branches build error JSON, but the method returns Strree, which
                ' is still "Ninguna" for every status except 200.
                If Estatuscode = 200 Then

                    Using EsperaEnvio As StreamReader = New StreamReader(LarespuestaWEB.GetResponseStream())
                        Strree = EsperaEnvio.ReadToEnd()
                    End Using
                ElseIf Estatuscode = 102 Then

                    PreparaErrorJasonA(1, " // Post " & Estatuscode & " ERR_CONNECTION_REFUSED")
                ElseIf Estatuscode = 403 Then
                    PreparaErrorJasonA(1, " // Post " & Estatuscode & " Datos Invalidos")
                Else


                End If
                Return Strree
            End Using
        Catch ex As Exception

            ' Err.Number is passed as the code, so the JSON carries that number unless it equals
            ' 1, which maps to "ErrCom".
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try

    End Function

#End Region


    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean

        Return True

    End Function


    ''' <summary>
    ''' Always returns True; rifinfo is not read.
    ''' </summary>
    Friend Function ChecK_Status_legal(rifinfo As String) As Boolean

        Return True
    End Function


    ''' <summary>
    ''' Builds a fixed voucher-shaped JSON reply. Code 1 becomes codRespuesta "ErrCom" with "Error
    ''' del Servicio " before the message. Any other code is written as its number with the message
    ''' unchanged. All other fields are blank or fixed defaults.
    ''' </summary>
    Friend Function PreparaErrorJasonA(ulo As Integer, nmensaje As String) As String
        Dim ErrCommls As String = "MNotCont"
        Dim Mnss As String = "nmensaje"
        If ulo = 1 Then
            ErrCommls = "ErrCom"
            Mnss = "Error del Servicio " & nmensaje
        Else
            ErrCommls = ulo
            Mnss = nmensaje
        End If

        ' The message is placed between quotes as it is, so callers must not pass text containing
        ' quotes or backslashes.
        Return "{" & """" & "codRespuesta" & """" & ":" & """" & ErrCommls & """" & "," _
                & """" & "mensajeRespuesta" & """" & ":" & """" & Mnss & """" & "," _
                & """" & "nombreVoucher" & """" & ":" & """" & """" & "," _
                & """" & "numSeq" & """" & ":" & 0 & "," _
                & """" & "numeroTarjeta" & """" & ":" & """" & """" & "," _
                & """" & "cedula" & """" & ":" & """" & """" & "," _
                & """" & "montoTransaccion" & """" & ":" & """" & """" & "," _
                & """" & "montoAvance" & """" & ":" & """" & """" & "," _
                & """" & "montoServicios" & """" & ":" & """" & """" & "," _
                & """" & "montoServiciosAprobado" & """" & ":" & """" & """" & "," _
                & """" & "tipoCuenta" & """" & ":" & """" & """" & "," _
                & """" & "tipoTarjeta" & """" & ":" & """" & " " & """" & "," _
                & """" & "fechaExpiracion" & """" & ":" & """" & """" & "," _
                & """" & "existeCopiaVoucher" & """" & ":" & "false" & "," _
                & """" & "fechaTransaccion" & """" & ":" & """" & """" & "," _
                & """" & "horaTransaccion" & """" & ":" & """" & """" & "," _
                & """" & "terminalVirtual" & """" & ":" & """" & """" & "," _
                & """" & "tipoTransaccion" & """" & ":" & """" & """" & "," _
                & """" & "numeroAutorizacion" & """" & ":" & """" & """" & "," _
                & """" & "codigoAfiliacion" & """" & ":" & """" & """" & "," _
                & """" & "tid" & """" & ":" & """" & """" & "," _
                & """" & "numeroReferencia" & """" & ":" & """" & """" & "," _
                & """" & "nombreAutorizador" & """" & ":" & """" & """" & "," _
                & """" & "codigoAdquiriente" & """" & ":" & """" & "000" & """" & "," _
                & """" & "numeroLote" & """" & ":" & """" & """" & "," _
                & """" & "tipoProducto" & """" & ":" & """" & """" & "," _
                & """" & "bancoEmisorCheque" & """" & ":" & """" & """" & "," _
                & """" & "numeroCuenta" & """" & ":" & """" & """" & "," _
                & """" & "numeroCheque" & """" & ":" & """" & """" & "," _
                & """" & "archivoCierre" & """" & ":" & """" & """" _
                 & "}"
    End Function

    ''' <summary>
    ''' Builds the pipe-delimited answer that the payment and voucher methods return.
    ''' PreparaErrAnswer(199, "Monto Incorrecto") gives "199||TRANSACC|Monto Incorrecto|0|0|"
    ''' followed by empty fields, a final 0 and a trailing pipe.
    ''' </summary>
    Friend Function PreparaErrAnswer(ulo As Integer, nmensaje As String) As String
        Dim ErrCommls As String = "MNotCont"
        Dim Mnss As String = "nmensaje"

        ErrCommls = ulo
        Mnss = nmensaje


        Return ErrCommls & "|" _
                & "" & "|" & "TRANSACC" & "|" & Mnss & "|" & 0 & "|" & 0 & "|" _
                & "" & "|" _
                & "" & "|" _
                 & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                 & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" _
                & "" & "|" & 0 & "|"
    End Function

    ''' <summary>
    ''' Fills the caller's ComboBox with the full menu. The order here differs from the codes of
    ''' MerchanServiciosPropiosByte, so selections must be mapped by text rather than by index.
    ''' </summary>
    Friend Sub Funciones_listadas(oblo As Object)
        Dim elmerchandcombo As New ComboBox
        ' The late-bound conversion throws InvalidCastException if oblo is not a ComboBox. The new
        ' ComboBox created above is discarded.
        elmerchandcombo = oblo

        elmerchandcombo.Items.Clear()
        elmerchandcombo.Items.Add("Enviar Pago Movil P2P")
        elmerchandcombo.Items.Add("Enviar Vuelto Digital P2P")
        elmerchandcombo.Items.Add("Validar C2P")
        elmerchandcombo.Items.Add("Validar Pago Movil")
        elmerchandcombo.Items.Add("Imprimir Ultimo Voucher")
        elmerchandcombo.Items.Add("Consultar Balance de las Cuentas")
        elmerchandcombo.Items.Add("Reporte Histórico de Operaciones")
        elmerchandcombo.Items.Add("Imprimir Voucher por Nro. DordaBex")
        elmerchandcombo.Items.Add("Mostrar Voucher por Nro. DordaBex")


        '        Envios de P2P , Consultar Balance, Voucher de Interes.


    End Sub

    ''' <summary>
    ''' Maps codes 1 to 4 to menu labels and anything else to "". It must stay in step with
    ''' MerchanServiciosPropiosByte, which performs the reverse mapping.
    ''' </summary>
    Friend Function MerchanServiciosPropiosStr(nlongi As Byte) As String
        Dim lares As String = ""

        If nlongi = 1 Then
            lares = "Enviar Pago Movil P2P"
        ElseIf nlongi = 2 Then
            lares = "Validar C2P"
        ElseIf nlongi = 3 Then
            lares = "Enviar Vuelto Digital P2P"
        ElseIf nlongi = 4 Then
            lares = "Validar Pago Movil"
        Else
        End If

        Return lares
    End Function


    ''' <summary>
    ''' Inverse of MerchanServiciosPropiosStr: "Validar C2P" gives 2, and unknown text gives 0.
    ''' </summary>
    Friend Function MerchanServiciosPropiosByte(nlongi As String) As Byte
        Dim lares As Byte = 0

        If nlongi = "Enviar Pago Movil P2P" Then
            lares = 1
        ElseIf nlongi = "Validar C2P" Then
            lares = 2
        ElseIf nlongi = "Enviar Vuelto Digital P2P" Then
            lares = 3
        ElseIf nlongi = "Validar Pago Movil" Then
            lares = 4
        Else
        End If
        Return lares
    End Function

    ''' <summary>
    ''' Lists codes 1 to 4 in order, so in this combo the selected index plus one equals the code.
    ''' </summary>
    Friend Sub Funciones_listadasCobroPagos(oblo As Object)
        Dim elmerchandcombo As New ComboBox
        elmerchandcombo = oblo

        elmerchandcombo.Items.Clear()
        elmerchandcombo.Items.Add(MerchanServiciosPropiosStr(1))
        elmerchandcombo.Items.Add(MerchanServiciosPropiosStr(2))
        elmerchandcombo.Items.Add(MerchanServiciosPropiosStr(3))
        elmerchandcombo.Items.Add(MerchanServiciosPropiosStr(4))
        '        Envios de P2P , Consultar Balance, Voucher de Interes.
    End Sub

    ''' <summary>
    ''' Writes ticket text to Temp\vc_i7 and returns its path with the drive colon removed, or ""
    ''' for empty input, the no-data marker or a write failure.
    ''' </summary>
    Friend Function Save_TiquetePos(ento As String, Optional Nnametemp As Byte = 0) As String
        If ento = "" Then Return ""
        Dim nretobar As String = ""
        Dim numtomado As Boolean = False
        ' "COMPRA|Sin Datos" is exactly 16 characters, so only tickets starting with that marker
        ' are skipped.
        If Left(ento, 16) = "COMPRA|Sin Datos" Then Return ""
        Try


            Dim rutlog1 As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i7\"
            If My.Computer.FileSystem.DirectoryExists(rutlog1) = False Then
                My.Computer.FileSystem.CreateDirectory(rutlog1)
            End If
            ' Line feeds become CRLF so that each ticket line is its own line in the file.
            Dim nlecturas2$ = Replace(ento, vbLf, vbCrLf)
            Dim rarch2$ = "temp1"
            ' Nnametemp = 0 draws the next number from the "k" counter, names the file after it
            ' and appends a line "     NRO. DORDABEX:n" cut to 30 characters. Any other value
            ' reuses temp1.txt, overwriting it.
            If Nnametemp = 0 Then
                ' With counter value 12 the file is 12.txt, and its last line is "     NRO.
                ' DORDABEX:12", which is 21 characters and well under the 30-character cut.
                Dim ll1 As Integer = AumentarNumbers("k"c)
                numtomado = True
                rarch2$ = ll1.ToString
                nlecturas2 &= Left("     NRO. DORDABEX:" & ll1, 30) & vbCrLf
            End If

            Dim rarch1$ = rutlog1 & rarch2$ & ".txt"
            FileOpen(1, rarch1$, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
            If nlecturas2 <> "" Then
                PrintLine(1, nlecturas2)
            End If

            FileClose(1)
            ' Drops the second character, the colon of a drive path: "C:\T\vc_i7\12.txt" becomes
            ' "C\T\vc_i7\12.txt".
            nretobar = Left(rarch1$, 1) & Mid(rarch1$, 3)

            Return nretobar
        Catch ex As Exception
            FileClose(1)
            ' Returns the number drawn above, if any, to the counter, so a failed write does not use it up.
            If numtomado Then DisminuirNumbers("k"c)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns part nint of alm split on ":". The appended colon makes index 1 exist even without a
    ''' colon, giving "". An index out of range also gives "". DevStrSecond("""code"":200", 1)
    ''' returns "200".
    ''' </summary>
    Friend Function DevStrSecond(alm As String, nint As Integer) As String
        Dim myarrdatos() As String = Split(alm & ":", ":")
        Try
            Return myarrdatos(nint)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Posts QR payment data form-encoded with the current bearer token. When the reply parses as
    ''' JSON it may replace TokenAuth, and the method returns a four-field pipe string; any parse
    ''' failure returns "".
    ''' </summary>
    Friend Function ObtenerQR(Nmonto As Double, Ncedula As String, Ntelefono As String, nbanco As String) As String
        ' AbreConfInicial only reloads the configuration fields; it does not request a token.
        If TokenAuth = "" Then
            AbreConfInicial()

        End If
        Dim Cuentacomple As String = "John Dow"
        Dim Cuentaname As String = "Datos de Prueba"
        Dim querylidecuader As New StringBuilder
        querylidecuader.Clear()

        querylidecuader.Append("{""nombre"": """ & Cuentacomple & """," &
        """banco"":""" & nbanco & "," &
        """identificacion"":""" & Ncedula & "," &
        """telefono"":""" & Ntelefono & "," &
        """monto"":""" & My_Formati(Nmonto, DecTot, 0) & "," &
        """comentario"":""" & Cuentaname & "}")

        Dim resultadoLogin As String

        Dim metodoenviarup As String = linkApi & "pagos/qrcode"
        ' PostComEnviar sends the fields of the body above as form parameters.
        Dim paramsQR As New Dictionary(Of String, String) From {{"nombre", Cuentacomple}, {"banco", nbanco}, {"identificacion", Ncedula}, {"telefono", Ntelefono}, {"monto", My_Formati(Nmonto, DecTot, 0)}, {"comentario", Cuentaname}}
        resultadoLogin = PostComEnviar(metodoenviarup, paramsQR, "Bearer " & TokenAuth)


        ' The text after the first "|" is parsed as JSON. With no pipe in the reply that part is
        ' empty, deserialization fails and the Catch leads to "".
        Dim llermensajenuevo As String() = Split(resultadoLogin & "|", "|")
        Dim iscorrecto As Boolean = False
        Try

            Dim textrecibido As String = llermensajenuevo(1).Trim
            Dim json As New JavaScriptSerializer()
            Dim objetorespuestas As Dictionary(Of String, Object) = json.Deserialize(Of Dictionary(Of String, Object))(textrecibido)

            If objetorespuestas.ContainsKey("token") Then
                ' A "token" key in the reply replaces TokenAuth for every later call.
                TokenAuth = objetorespuestas("token")

            End If
            Dim formatotransF As String = ""
            Dim bancoTX As String = ""
            Dim montoTx As String = ""
            Dim mensajeTX As String = ""
            Dim clienteTX As String = ""
            Dim isOkeySns = False


            Return bancoTX & "|" & montoTx & "|" & mensajeTX & "|" & clienteTX
        Catch ex As Exception

        End Try
        Return ""

    End Function

    ''' <summary>
    ''' Root of the transaction reply that AdministraResultadosP2P deserializes; the JSON must have
    ''' a top-level "data" object.
    ''' </summary>
    Public Class DataContainer
        Public Property data As Data
    End Class

    ''' <summary>
    ''' Each part is optional. Absent parts stay Nothing, and AdministraResultadosP2P uses that to
    ''' pick its branch.
    ''' </summary>
    Public Class Data
        Public Property processing_date As String
        Public Property marcada As String
        Public Property merchant_identify As MerchantIdentify
        Public Property error_list As List(Of ErrorItem)

        Public Property transaction_list As List(Of transaction_list)
        ''' <summary>
        ''' Kept as a dictionary rather than the typed class below, so its values are read by key
        ''' and arrive as Object.
        ''' </summary>
        Public Property transaction_c2p_response As Dictionary(Of String, Object)
    End Class
    ''' <summary>
    ''' integratorId is Integer, so a non-numeric value in the JSON makes deserialization of the
    ''' whole reply fail.
    ''' </summary>
    Public Class MerchantIdentify
        Public Property integratorId As Integer
        Public Property merchantId As Integer
        Public Property terminalId As String
    End Class

    ''' <summary>
    ''' Only the first ErrorItem is read, for the dialog and the message field.
    ''' </summary>
    Public Class ErrorItem
        Public Property error_code As String
        Public Property description As String
    End Class

    ''' <summary>
    ''' Typed form of the C2P reply fields. Data holds that part as a dictionary instead.
    ''' </summary>
    Public Class transaction_c2p_response
        Public Property processing_date As String
        Public Property trx_status As String
        Public Property trx_internal_status As String
        Public Property trx_type As String
        Public Property authorization_code As String
        Public Property payment_method As String
        Public Property payment_reference As String
        Public Property invoice_number As String
        Public Property amount As String
        Public Property service_fee As String
        Public Property currency As String

    End Class

    ' Clases para modelar el objeto JSON de respuesta


    Public Class transaction_list
        ''' <summary>
        ''' Properties match the JSON keys of each list element; only element 0 is read.
        ''' </summary>
        Public Property trx_date As String
        Public Property trx_type As String
        Public Property authorization_code As String
        Public Property payment_reference As String
        Public Property invoice_number As String
        Public Property payment_method As String
        Public Property origin_mobile_number As String
        Public Property destination_mobile_number As String
        Public Property destination_id As String
        Public Property currency As String
        Public Property amount As String
        Public Property destination_bank_id As String


    End Class

    Public Class DataContainerCards
        Public Property transaction_cards_response As transaction_cards_response

    End Class

    Public Class transaction_cards_response
        Public Property BancoAdquiriente As String
        Public Property Fecha As String
        Public Property Lote As String
        Public Property Monto As String
        Public Property NrAutor As String
        Public Property NrOperac As String
        Public Property NumeroTarjeta As String
        Public Property Ticket As String
        Public Property codigo As String
        Public Property descripcion As String
        Public Property TipoTarjeta As String
        Public Property resultado As String
    End Class

    Public Class reports_response
        Public Property Ticket As String
        Public Property descripcion As String


    End Class


End Class
