' Connects the point of sale to an external payment gateway over HTTP and turns its replies into
' pipe-separated answer strings. Settings come from a local .dat file whose last line holds six
' pipe-separated fields (URL, token, MID, RQU, phone, RQP). IniciarConf loads them, and
' ValidarDatosInfParam reloads them before gateway calls. Each payment operation first creates an
' order through GenerarOrdenInicial, which returns "status|body", and only on status 200 or 201
' sends a second request that carries that body as its "entry" value. Failures come back in the
' fixed layout built by PreparaErrAnswer, and tickets are saved as numbered text files in a temp
' folder that the voucher methods read back by number.
Imports System.Net
Imports System.IO
''' <summary>
''' Nueva Implementacions DordaBex Exclusivo de Pasarela de P´rovedores Externos
''' </summary>
Public Class Merchan_novared

    ''' <summary>
    ''' Filled by AdministraResultadoConsulta and AdministraResultadoPagoMovil with reply fields 1
    ''' to 30 joined by "|". Each call resets it to "" first, so it holds only the last result.
    ''' </summary>
    Friend LocalAnswer As String = ""
    ''' <summary>
    ''' Gateway settings, all empty until AbreConfInicial or AsignarVariables fills them. NovaURL is
    ''' joined to paths such as "e/compose" with no separator added, so any "/" must already be at
    ''' its end.
    ''' </summary>
    Private NovaURL As String = ""
    Private NovaToken As String = ""
    Private NovaMID As String = ""
    Private NovaRQU As String = ""
    Private NovaRQP As String = ""
    ''' <summary>
    ''' Passed to the payment dialog by Compra_PagoMovil and Cambio_customer.
    ''' </summary>
    Private PhoneNumberVinculed As String = ""
    Private NovaMen As String = "Pruebas de Sistemas DordaBex"
    ''' <summary>
    ''' Part of the settings file name: "clmalm11" &amp; 3 &amp; ".dat" gives "clmalm113.dat" under
    ''' RutaLocal.
    ''' </summary>
    Private Const NrumeroPasarellaInterna As Byte = 3 'Debe estar en module
    ''' <summary>
    ''' Holds the last line of the settings file without its first character. PreparaVariablesDatos
    ''' splits it, and ReAsignarVariablePrincipal copies it into Ndatamerchant.
    ''' </summary>
    Private PrincipalDataConf As String = ""

    ''' <summary>
    ''' Inicialita Los Parametros del Sistema 
    ''' iniciam los arametros de la pasarela
    ''' </summary>
    ''' <returns></returns>
    Friend Function IniciarConf() As Boolean
        ' Cleared first, so a failed load leaves Ndatamerchant empty rather than holding old
        ' settings. With Ndatamerchant empty, ValidarDatosInfParam skips AsignarVariables.
        Ndatamerchant.Length = 0
        Dim VarR As Boolean = AbreConfInicial()
        If VarR Then
            ReAsignarVariablePrincipal()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads the settings file into the Nova fields. Returns False when the file is missing or when
    ''' anything in the read or the parse throws.
    ''' </summary>
    Friend Function AbreConfInicial() As Boolean
#Disable Warning IDE0059 ' Asignación innecesaria a un valor
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Disable Warning BC42109 ' La función devuelve un valor en todas las rutas de acceso de código. ¿Faltan expresiones de retorno en algunas rutas de acceso de código?
        ' RutaLocal is joined with no separator, so it must already end with a path separator.
        Dim alctextX As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        If My.Computer.FileSystem.FileExists(alctextX) = False Then
            Return False
        End If
        Try
            ' VB file number 1 is also used by CierraConfVpos, Save_TiquetePos and
            ' Muestra_Voucher, so these calls must not overlap.
            FileOpen(1, alctextX, OpenMode.Input)
            Dim line As String
            ' Every line overwrites PrincipalDataConf, so only the last line counts. Mid(line, 2)
            ' drops the leading marker written by CierraConfVpos, so "xURL|T|M|U|P|Q" becomes
            ' "URL|T|M|U|P|Q". An empty file leaves PrincipalDataConf unchanged.
            Do Until EOF(1) = True
                line = LineInput(1)
                PrincipalDataConf = Mid(line, 2)
            Loop
            FileClose(1)
            PreparaVariablesDatos()
            Return True
        Catch ex As Exception
            ' Closing again frees file number 1 for later opens even when the read failed part
            ' way.
            FileClose(1)
            Return False
        End Try
#Enable Warning BC42109 ' La función devuelve un valor en todas las rutas de acceso de código. ¿Faltan expresiones de retorno en algunas rutas de acceso de código?
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Enable Warning IDE0059 ' Asignación innecesaria a un valor
    End Function

    ''' <summary>
    ''' Overwrites the settings file with one line: "x" followed by nptovpos. That "x" is the
    ''' character AbreConfInicial drops, so nptovpos should hold the six pipe-separated fields in
    ''' the order PreparaVariablesDatos reads them. The Nova fields are not reloaded here;
    ''' IniciarConf has to run afterwards for the new values to take effect.
    ''' </summary>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
#Disable Warning IDE0059 ' Asignación innecesaria a un valor
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
        Dim alctextX As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        Try
            ' OpenMode.Output creates the file or truncates an existing one, so earlier lines are
            ' lost.
            FileOpen(1, alctextX, OpenMode.Output)
            PrintLine(1, "x" & nptovpos)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso del código
#Enable Warning IDE0059 ' Asignación innecesaria a un valor
    End Function

    ''' <summary>
    ''' Actualizo la Variable Principal
    ''' </summary>
    Public Sub ReAsignarVariablePrincipal()
        ' Rebuilds Ndatamerchant as a fixed label, then "|", then the settings line. The label
        ' becomes field 0 and the six settings move to indexes 1 to 6, which is where
        ' AsignarVariables reads them.
        Ndatamerchant.Length = 0
        Ndatamerchant.Append("Sistemas DordaBex - Selvitix |" & PrincipalDataConf)
    End Sub


    ''' <summary>
    ''' Fills the settings before a gateway call. It first parses Ndatamerchant when both token and
    ''' MID are empty, then reads the file if the token is still empty. Once the token is non-empty
    ''' it does nothing, so later edits to the file are not read by this method.
    ''' </summary>
    Public Sub ValidarDatosInfParam()
        If NovaToken = "" And NovaMID = "" And Ndatamerchant.ToString <> "" Then
            AsignarVariables()
        End If
        If NovaToken = "" Then
            ' The Boolean result is not checked, so a failed load shows up only through the
            ' gateway reply that follows.
            AbreConfInicial()
        End If
    End Sub

    Private Sub AsignarVariables()
        ' A limit of -1 keeps every part, including empty ones.
        Dim sll As String() = Split(Ndatamerchant.ToString, "|", -1)
        ' This needs the label plus six fields, seven parts in all. A shorter string leaves the
        ' fields as they are.
        If UBound(sll) >= 6 Then
            NovaURL = sll(1)
            NovaToken = sll(2)
            NovaMID = sll(3)
            NovaRQU = sll(4)
            PhoneNumberVinculed = sll(5)
            NovaRQP = sll(6)
        End If
    End Sub

    Private Sub PreparaVariablesDatos()
        ' There is no label here, unlike in Ndatamerchant, so the fields are read from index 0.
        Dim sll As String() = Split(PrincipalDataConf, "|", -1)
        ' A line with no "|" gives UBound 0 and leaves the fields untouched. A line with one to
        ' four "|" throws at a later index, and AbreConfInicial catches that and returns False.
        If UBound(sll) > 0 Then
            NovaURL = sll(0)
            NovaToken = sll(1)
            NovaMID = sll(2)
            NovaRQU = sll(3)
            PhoneNumberVinculed = sll(4)
            NovaRQP = sll(5)
        End If
    End Sub

    ''' <summary>
    ''' Connection test: it creates an order for amount 1 with currency code 0 (VES) and returns
    ''' True only when the status part is 200 or 201. PostRestApi rewrites HTTP 200 as 201, so 201
    ''' is what a plain success gives. Any other status, including other 2xx codes or 199, gives
    ''' False.
    ''' </summary>
    Friend Function VerificarConexion() As Boolean
        ' The extra "|" makes index 1 exist even when the answer has no separator.
        Dim alms As String() = Split(GenerarOrdenInicial(1, 0, "ame", "", "") & "|", "|", -1)
        Dim getanswer As String = alms(1)
        ' Val reads only the leading number, so "201|..." gives 201 and a non-numeric start gives
        ' 0.
        Dim getMulti As Integer = Val(alms(0))

        Dim nman As Boolean = False
        If getMulti = 201 Then
            nman = True
        End If
        If getMulti = 200 Then
            nman = True
        End If

        Dim Fans As Boolean = False
        If nman Then
            Fans = True
        End If
        Return Fans
    End Function

    ''' <summary>
    ''' Creates a gateway order and returns "status|body". Settings are refreshed first, and the
    ''' order values are built from the amount, the currency code, the MID, the company name and the
    ''' RQU/RQP settings.
    ''' </summary>
    Friend Function GenerarOrdenInicial(ByVal Namount As Double, ByVal Nmoneda As Short, ByVal NIntrumentoPago As String, ByVal MoperadorCaja As String, ByVal Ndatos As String) As String
        ValidarDatosInfParam()
        Dim NovaGServices As String = "e/compose"
        Dim Burl As String = NovaURL & NovaGServices '
        ' Commas are removed, nine zeros are prefixed, and the last 12 characters are kept. If the
        ' formatted text were "1500.00", the padded text is "0000000001500.00" and Right keeps
        ' "000001500.00". Formatted text shorter than three characters yields fewer than 12.
        Dim Montorz As String = "000000000" & Replace(My_Formati(Namount, DecTot, 0), ",", "")
        Dim Nowamt12 As String = Right(Montorz, 12)
        Dim L_params As New List(Of ParametroRestApi)
        ' In .NET format strings "HH" is the 24-hour hour, so a morning time and the matching
        ' evening time give different six digits.
        Dim HoraCnt As String = Replace(Replace(Format(TimeOfDay, "HH:mm:ss"), ":", ""), "/", "")
        ' The value is the last six MID characters, then two-digit day, two-digit month and year,
        ' then six time digits. That is at most 6 + 8 + 6, so 20 characters, and the Left cut
        ' never removes anything.
        Dim NovaCnt As String = Left(Right(NovaMID, 6) & Format(Today.Date.Day, "00") & Format(Today.Date.Month, "00") & Today.Date.Year & HoraCnt, 20)
        Dim NovaCurr As String = "VES"
        ' Code 1 picks USD and code 2 picks EUR. Zero and every other value fall back to VES.
        If Nmoneda = 1 Then
            NovaCurr = "USD"
        Else
            If Nmoneda = 2 Then
                NovaCurr = "EUR"
            Else
                NovaCurr = "VES"
            End If
        End If
        ' These nine pairs go into PostRestApi's fourth argument, its query list, so they are
        ' URL-encoded into the query string. The empty L_params goes into the header argument, so
        ' this request carries no custom headers and no Authorization header.
        Dim L_headers As New List(Of ParametroRestApi) From
    {
        New ParametroRestApi("mid", NovaMID),
        New ParametroRestApi("men", NombreEmpresa.ToString),
        New ParametroRestApi("rqu", NovaRQU),
        New ParametroRestApi("rqp", NovaRQP),
        New ParametroRestApi("amt", Nowamt12),
        New ParametroRestApi("curr", NovaCurr),
        New ParametroRestApi("cnt", NovaCnt),
        New ParametroRestApi("url", ""),
        New ParametroRestApi("batch", "0")
    }
        Dim Methos1 As String = PostRestApi("post", Burl, L_params, L_headers)
        ' Appending "|" makes index 1 exist. Only the first two parts survive, so "201|a|b"
        ' returns "201|a".
        Dim Alls As String() = Split(Methos1 & "|", "|", -1)
        Dim Mid11 As String = Alls(1) 'answer
        Dim NAnsu As Integer = Val(Alls(0)) 'BY DEFAULT
        Return NAnsu & "|" & Mid11
    End Function
    ''' <summary>
    ''' Function Base de Conexiones al Servidors Externos
    ''' </summary>
    ''' <param name="Nmethod"></param>
    ''' <param name="Lurl"></param>
    ''' <param name="Lheaders"></param>
    ''' <param name="Lparametros"></param>
    ''' <returns></returns>
    Friend Function PostRestApi(Nmethod As String, Lurl As String, Lheaders As List(Of ParametroRestApi), Lparametros As List(Of ParametroRestApi)) As String
        ' Sends one HTTP request and returns "status|body", with status 200 rewritten as 201. When
        ' anything throws, it returns "199|" followed by the VB error number and description;
        ' error statuses that GetResponse raises as WebException also end up there. The method
        ' words "put" and "get" match only in lower case; any other value, such as "post" or
        ' "PUT", sends POST.
        Dim AnswerPostXX As String = ""
        '-----------------
        If Lparametros.Count > 0 Then
            Dim Query As String = ""
            For Each item In Lparametros
                Dim str2add As String = String.Format("{0}={1}", WebUtility.UrlEncode(item.CLaveX), WebUtility.UrlEncode(item.ValorX))
                If Query <> "" Then Query += "&"
                Query += str2add
            Next
            If Query <> "" Then Lurl = String.Format("{0}?{1}", Lurl, Query)
        End If
        '-----------------
        ' The request is created inside the Try, so a malformed NovaURL becomes a 199 answer.
        Try
        Dim requestPostX = DirectCast(System.Net.WebRequest.Create(Lurl), System.Net.HttpWebRequest)

        If Nmethod = "put" Then
            requestPostX.Method = "PUT"
        Else
            If Nmethod = "get" Then
                requestPostX.Method = "GET"
            Else
                requestPostX.Method = "POST"
            End If
        End If
        ' These are the defaults. A "Content-Type" entry in the header list replaces the content
        ' type.
        requestPostX.ContentType = "application/x-www-form-urlencoded"
        requestPostX.Accept = "application/x-www-form-urlencoded"

        'añadimos los headers
        For Each tutag In Lheaders
            ' HttpWebRequest refuses Content-Type through Headers.Add because it is a restricted
            ' header that must be set through the ContentType property. That key is therefore
            ' diverted, and the match ignores case.
            If String.Equals(tutag.CLaveX, "Content-Type", StringComparison.OrdinalIgnoreCase) Then
                requestPostX.ContentType = tutag.ValorX
            Else
                ' Headers.Add throws for other restricted names and for invalid characters. That
                ' exception ends in the 199 answer.
                requestPostX.Headers.Add(tutag.CLaveX, tutag.ValorX)
            End If
        Next
            ' No request body is written, even for POST and PUT, so all data travels in the query
            ' string and headers.
            Using respuesta = DirectCast(requestPostX.GetResponse(), HttpWebResponse)
                Dim statusCode = CInt(respuesta.StatusCode) '
                Using sr = New StreamReader(respuesta.GetResponseStream())
                    Dim resultAPI = sr.ReadToEnd()
                    ' Status 200 becomes "201". Any other status that does not throw keeps its own
                    ' number.
                    If statusCode = 200 Then
                        AnswerPostXX = "201|" & resultAPI
                    Else
                        AnswerPostXX = statusCode & "|" & resultAPI
                    End If
                End Using
            End Using
            Return AnswerPostXX
        Catch ex As Exception
            ' Err reflects the exception caught here. The leading 199 makes callers treat the
            ' answer as a failure.
            Return "199|" & Err.Number & " " & Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Checks a customer payment in two steps. It creates an order, then sends a PUT to "it/entry"
    ''' with the order body as "entry" plus the instrument, reference, phone, e-mail and source
    ''' address. The answer of the second request is returned as is. If the order fails, the answer
    ''' is in PreparaErrAnswer layout instead.
    ''' </summary>
    Friend Function VerificarPagosMain(ByVal Namount As Double, ByVal Nmoneda As Short, ByVal NIntrumentoPago As String, ByVal Nreferencia As String, ByVal MoperadorCaja As String, ByVal NNumeroPhone As String, ByVal Nemail As String, ByVal Nipadd As String, ByVal Ndatos As String) As String
        Dim alms As String() = Split(GenerarOrdenInicial(Namount, Nmoneda, NIntrumentoPago, MoperadorCaja, Ndatos) & "|", "|", -1)
        Dim getanswer As String = alms(1)
        Dim getMulti As Integer = Val(alms(0))

        Dim nman As Boolean = False
        If getMulti = 201 Then
            nman = True
        End If
        If getMulti = 200 Then
            nman = True
        End If

        ' A 199 from a thrown exception has no entry in AdministraListadeErrores, so that answer
        ' carries the default unknown-error message.
        If nman = False Then
            Return PreparaErrAnswer(getMulti, AdministraListadeErrores(getMulti))
        End If
        '------AHORA VERIFICAMOS EL PAGO PRINT
        Dim NovaGServices As String = "it/entry"
        Dim Burl As String = NovaURL & NovaGServices '

        ' An empty source address is sent as the loopback address.
        If Nipadd = "" Then Nipadd = "127.0.0.1"
        Dim L_params As New List(Of ParametroRestApi) From
        {
            New ParametroRestApi("entry", getanswer),
            New ParametroRestApi("type", NIntrumentoPago),
            New ParametroRestApi("ref", Nreferencia),
            New ParametroRestApi("con", NNumeroPhone),
            New ParametroRestApi("email", Nemail),
            New ParametroRestApi("src", Nipadd),
            New ParametroRestApi("expect", "false")
        }

        ' Here the lists follow PostRestApi's own argument order, so the token goes out as the
        ' Authorization header and the seven fields go into the query string.
        Dim L_headers As New List(Of ParametroRestApi) From
        {
            New ParametroRestApi("Authorization", NovaToken),
            New ParametroRestApi("Content-Type", "application/x-www-form-urlencoded")
        }
        Return PostRestApi("put", Burl, L_headers, L_params)
    End Function
    ''' <summary>
    '''  VERDADERA FUNCIÓN DE INICIAR UNA CONEXION CON PAGO MOVIL
    '''  Compra Pago Movil es el Envio  
    ''' </summary>
    Friend Function Compra_PagoMovil(ByVal Namount As Double, ByVal Nmoneda As Short, ByVal NIntrumentoPago As String, ByVal Nreferencia As String, ByVal MoperadorCaja As String, ByVal NNumeroPhone As String, ByVal Nemail As String, ByVal Nipadd As String, ByVal Ndatos As String) As String
        ' Rejects a non-positive amount with both a message box and a 199 answer. Otherwise it
        ' opens the modal payment dialog in mode 1 and returns NMerchantParam as it stands after
        ' the dialog closes.
        If Namount <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        ' Refreshing first ensures PhoneNumberVinculed is filled when it is passed to the dialog.
        ValidarDatosInfParam()
        Tpay_GetdatosPmovil.PrepararEspacio("", Namount, 1, DevMonedaSTR(Nmoneda), Nreferencia, NIntrumentoPago, PhoneNumberVinculed, "", "", 3)
        Tpay_GetdatosPmovil.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString
    End Function

    ''' <summary>
    ''' Sends change to a customer. It creates an order with instrument "Tvuelto" and the cashier
    ''' from OperadorDiariodeTurno, then POSTs bank, phone and ID document to "t/cb" with the order
    ''' body as "entry".
    ''' </summary>
    Friend Function EnviarVuelto(ByVal Namount As Double, ByVal Nmoneda As Short, ByVal Nbanco As String, ByVal NroPhone As String, ByVal NCedula As String, ByVal Ndatos As String) As String
        Dim alms As String() = Split(GenerarOrdenInicial(Namount, Nmoneda, "Tvuelto", OperadorDiariodeTurno, Ndatos) & "|", "|", -1)
        Dim getanswer As String = alms(1)
        Dim getMulti As Integer = Val(alms(0))

        Dim nman As Boolean = False
        If getMulti = 201 Then
            nman = True
        End If
        If getMulti = 200 Then
            nman = True
        End If

        If nman = False Then
            Return PreparaErrAnswer(getMulti, AdministraListadeErrores(getMulti))
        End If

        '------AHORA VERIFICAMOS EL PAGO PRINT
        Dim NovaGServices As String = "t/cb"
        Dim Burl As String = NovaURL & NovaGServices
        Dim L_params As New List(Of ParametroRestApi) From
        {
            New ParametroRestApi("entry", getanswer),
            New ParametroRestApi("type", "Tvuelto"),
            New ParametroRestApi("bank", Nbanco),
            New ParametroRestApi("phone", NroPhone),
            New ParametroRestApi("doc", NCedula)
        }

        Dim L_headers As New List(Of ParametroRestApi) From
        {
            New ParametroRestApi("Authorization", NovaToken),
            New ParametroRestApi("Content-Type", "application/x-www-form-urlencoded")
        }
        Return PostRestApi("post", Burl, L_headers, L_params)
    End Function

    Friend Function PreparaErrAnswer(ByVal ulo As Integer, ByVal nmensaje As String) As String
        ' Joins 29 separators, so a split gives 30 fields: the code, a fixed title, the message,
        ' two zeros, 23 empty fields, a zero, and a trailing empty field. The voucher methods also
        ' use this layout for success with code 201, so the code, not the title, tells the
        ' outcome. A message containing "|" adds fields.
        Dim nbill As String = ulo & "|ERROR EN TRANSACCION|" & nmensaje & "|0|0|" &
                     "|" &
                     "|" &
                     "|" &
                    "|" &
                    "|" &
                    "|" &
                    "|" & "|" &
                    "|" &
                    "|" & "|" &
                    "|" &
                    "|" &
                    "|" &
                    "|" &
                    "|" &
                    "|" &
                    "|" & "|" &
                    "|" &
                    "|" & "|"
        Return nbill & "|" & 0 & "|"
    End Function

    ''' <summary>
    ''' Builds a JSON text shaped like a reply, with codRespuesta chosen by ulo: 1 gives MComFail, 2
    ''' gives UvSVErr, 3 gives CRefusErr, and any other value gives MNotCont. The other fields are
    ''' empty or zero. These are codes that the AdministraResultado methods recognise.
    ''' </summary>
    Friend Function PreparaErrorXY(ByVal ulo As Integer) As String
        Dim CodRe As String = "MNotCont" 'Codigo de Respuesta
        Dim msgRe As String = "Servicio No Contratado con Agencia"
        If ulo = 1 Then
            CodRe = "MComFail"
            msgRe = "Error de Comunicación con el Servicio Vpos"
        Else
            If ulo = 2 Then
                CodRe = "UvSVErr"
                msgRe = "Violación de Seguridad del VPosWebServer"
            Else
                If ulo = 3 Then
                    CodRe = "CRefusErr"
                    msgRe = "Error conexión Rechazada del Servicios"
                Else

                End If

            End If
        End If
        Return "{""codRespuesta"":""" & CodRe & """,""mensajeRespuesta"":""" & msgRe & """,""nombreVoucher"":""" & """,""numSeq"":0,""numeroTarjeta"":""" & """,""cedula"":""" & """,""montoTransaccion"":""" & """,""montoAvance"":""" & """,""montoServicios"":""" & """,""montoServiciosAprobado"":""" & """,""tipoCuenta"":""" & """,""tipoTarjeta"":"" "",""fechaExpiracion"":""" & """,""existeCopiaVoucher"":false,""fechaTransaccion"":""" & """,""horaTransaccion"":""" & """,""terminalVirtual"":""" & """,""tipoTransaccion"":""" & """,""numeroAutorizacion"":""" & """,""codigoAfiliacion"":""" & """,""tid"":""" & """,""numeroReferencia"":""" & """,""nombreAutorizador"":""" & """,""codigoAdquiriente"":""000"",""numeroLote"":""" & """,""tipoProducto"":""" & """,""bancoEmisorCheque"":""" & """,""numeroCuenta"":""" & """,""numeroCheque"":""" & """,""archivoCierre"":""" & """}"
    End Function

    Friend Function AdministraListadeErrores(ByVal Lerror1 As Integer) As String

        ' Case 402 has no body, and the second Select has no 402, so it reaches the default
        ' message. The empty Cases 407, 408 and 501 also fall through, as do unlisted codes such
        ' as 199 or 0.
        Select Case Lerror1
            Case 400 'Petición mal construida	Revisar parámetros, enlace, cabeceras HTTP
                Return "Petición mal construida" & vbTab & "Revisar parámetros, enlace, cabeceras HTTP"
            Case 401 'Usuario/cliente no autorizado	Revisar llave de API, usuario y contraseña, cabecera Authorization
                Return "Usuario/cliente no autorizado, Revisar llave de API, usuario y contraseña, cabecera Authorization"
            Case 402
        End Select

        Select Case Lerror1
            Case 403 'Acceso prohibido	Revisar permisos de usuario/aplicación
                Return "Acceso prohibido, Revisar permisos de usuario/aplicación"
            Case 404 'Recurso no encontrado	Revisar enlace al servicio, existencia del recurso que se quiere acceder
                Return "Recurso no encontrado" & vbTab & "Revisar enlace al servicio, existencia del recurso que se quiere acceder"
            Case 405 'Método no permitido	Revisar uso de método http GET, POST, etc.
                Return "Método no permitido" & vbTab & "Revisar uso de método http GET, POST, etc."
            Case 406 'Solicitud no aceptable	Revisar parámetros
                Return "Solicitud no aceptable" & vbTab & "Revisar parámetros"
            Case 407
            Case 408
            Case 409 'Conflicto	Revisar duplicidad de transacción (ej. número de contrato) y si la transacción ya se está procesando
                Return "Conflicto" & vbTab & "Revisar duplicidad de transacción (ej. número de contrato) y si la transacción ya se está procesando"
            Case 410 'El recurso solicitado no se puede utilizar más	Solicitar un nuevo recurso
                Return "El recurso solicitado no se puede utilizar más" & vbTab & "Solicitar un nuevo recurso"
            Case 500 'Error interno del servidor	Contactar a Proveedor de Servicio
                Return "Error interno del servidor, Contactar a Proveedor de Servicio"
            Case 501
            Case 502 'Un servicio intermedio o de tercero no ha respondido exitosamente	Contactar a Proveedor de Servicio
                Return "Un servicio intermedio o de tercero no ha respondido exitosamente, Contactar a Proveedor de Servicio"
            Case 503 'Un servicio intermedio o de tercero ha tardado demasiado en responder	Contactar a Proveedor de Servicio
                Return "Un servicio intermedio o de tercero ha tardado demasiado en responder, Contactar a Proveedor de Servicio"
        End Select
        Return "Error desconocido o No documentado"
    End Function

    Friend Sub Funciones_listadas(ByVal oblo As Object)
        ' The late-bound assignment replaces the new ComboBox, so oblo must be a ComboBox or the
        ' conversion throws. Its list is replaced by seven fixed entries; the first three use the
        ' texts of Mone, Monex1 and Monex2.
        Dim nlo As New ComboBox
        nlo = oblo
        nlo.Items.Clear()
        nlo.Items.Add("Validar Pago en " & Mone.ToString)
        nlo.Items.Add("Validar Pago en " & Monex1.ToString)
        nlo.Items.Add("Validar Pago en " & Monex2.ToString)
        nlo.Items.Add("Cambio")
        nlo.Items.Add("Imprimir Ultimo Voucher")
        nlo.Items.Add("Imprimir Voucher por Nro. DordaBex")
        nlo.Items.Add("Mostrar Voucher por Nro. DordaBex")
    End Sub

    ''' <summary>
    ''' Maps codes 1 to 5 to menu texts, and any other value to "". MerchanServiciosPropiosByte
    ''' performs the reverse mapping.
    ''' </summary>
    Friend Function MerchanServiciosPropiosStr(ByVal nlongi As Byte) As String
        Dim RtS1 As String = ""
        If nlongi = 1 Then
            RtS1 = "Validar Pago en " & Mone.ToString
        Else
            If nlongi = 2 Then
                RtS1 = "Validar Pago en " & Monex1.ToString
            Else
                If nlongi = 3 Then
                    RtS1 = "Validar Pago en " & Monex2.ToString
                Else
                    If nlongi = 4 Then
                        RtS1 = "Validar Zelle"
                    Else
                        If nlongi = 5 Then
                            RtS1 = "Emitir Pago Movil"
                        Else

                        End If
                    End If
                End If
            End If
        End If
        Return RtS1
    End Function

    ''' <summary>
    ''' Compares whole strings exactly, and unknown text gives 0. If Mone and Monex1 had the same
    ''' text, both 1 and 2 would match and 1 is returned, because it is tested first.
    ''' </summary>
    Friend Function MerchanServiciosPropiosByte(ByVal nlongi As String) As Byte
        Dim RtS1 As Byte = 0
        If nlongi = "Validar Pago en " & Mone.ToString Then
            RtS1 = 1
        Else
            If nlongi = "Validar Pago en " & Monex1.ToString Then
                RtS1 = 2
            Else
                If nlongi = "Validar Pago en " & Monex2.ToString Then
                    RtS1 = 3
                Else
                    If nlongi = "Validar Zelle" Then
                        RtS1 = 4
                    Else
                        If nlongi = "Emitir Pago Movil" Then
                            RtS1 = 5
                        Else

                        End If
                    End If
                End If
            End If
        End If
        Return RtS1
    End Function

    ''' <summary>
    ''' Esta Funcion se encarga de Colocar todas las opciones autroizadas para CobroPago List
    ''' </summary>
    ''' <param name="oblo"></param>
    Friend Sub Funciones_listadasCobroPagos(ByVal oblo As Object)
        ' Items are added in code order 1 to 5, so SelectedIndex + 1 equals the code
        ' MerchanServiciosPropiosByte returns for the chosen item.
        Dim nlo As New ComboBox
        nlo = oblo
        nlo.Items.Clear()
        nlo.Items.Add(MerchanServiciosPropiosStr(1))
        nlo.Items.Add(MerchanServiciosPropiosStr(2))
        nlo.Items.Add(MerchanServiciosPropiosStr(3))
        nlo.Items.Add(MerchanServiciosPropiosStr(4))
        nlo.Items.Add(MerchanServiciosPropiosStr(5))
    End Sub

    ''' <summary>
    ''' Returns the nint-th ":"-separated part of alm, or "" when that part does not exist. The
    ''' appended ":" makes part 1 exist: "abc" gives "abc" and "", while "codigo:00" gives "00" at
    ''' part 1. With more colons, only the text up to the next colon is returned.
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, nint As Integer) As String
        Dim SLTS As String = ""
        Dim PAM() As String = Split(alm & ":", ":", -1)
        Try
            SLTS = PAM(nint)
        Catch ex As Exception
            SLTS = ""
        End Try
        Return SLTS
    End Function

    Friend Function Save_TiquetePos(ByVal ento As String) As String
        Dim Nreturn As String = ""
        Dim numeroTomado As Boolean = False
        If ento = "" Then Return ""
        Try
            Dim nFoldertemp As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i1\"
            If My.Computer.FileSystem.DirectoryExists(nFoldertemp) = False Then My.Computer.FileSystem.CreateDirectory(nFoldertemp)
            Dim Cadfinfin As String() = Split(Replace(ento, """", ""), "|", -1)
            Dim DefinerSize As Integer = 40
            Dim contentCallship As String = DevStrSecond(Cadfinfin(10), 1)
            If contentCallship = "00" Then
                contentCallship = DevStrSecond(Cadfinfin(6), 1)
                contentCallship = Replace(contentCallship, "\u003d", "=")
            End If
            Dim Basestext As String = ""
            Try
                ' Undecodable text is not an error: the file is still written, holding a fixed
                ' placeholder message.
                Basestext += System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(contentCallship))
            Catch ex As Exception
                Basestext = "No se encontraron los datos del Ticket"
            End Try
            ' Takes the next number from counter "k". numeroTomado lets the Catch return the
            ' number only if it was taken.
            Dim Mk As Integer = AumentarNumbers("k"c)
            numeroTomado = True
            Dim Drealtext As String = Left("SEC: NRO. DORDABEX:" & Mk, DefinerSize) & vbCrLf
            Basestext = Basestext & vbCrLf & Drealtext
            ' The number names the file, so 57 gives "<temp>\vc_i1\57.txt", which Imprime_Voucher
            ' and Muestra_Voucher look up by the same number.
            Dim nLtexforw As String = nFoldertemp & Mk & ".txt"
            FileOpen(1, nLtexforw, OpenMode.Output)
            PrintLine(1, Basestext)
            FileClose(1)
            ' Keeps character 1 and everything from character 3 on. For "C:\Temp\vc_i1\57.txt"
            ' this gives "C\Temp\vc_i1\57.txt", the same colon-free form Imprime_Voucher builds.
            Nreturn = Left(nLtexforw, 1) & Mid(nLtexforw, 3)
            Return Nreturn
        Catch ex As Exception
            ' Any failure, including a reply with fewer than 11 fields, returns "". DisminuirNumbers
            ' gives back counter "k" only when a number was taken.
            FileClose(1)
            If numeroTomado Then DisminuirNumbers("k"c)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reloads settings when needed and then runs the order-based connection test.
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean
        ValidarDatosInfParam()
        Return VerificarConexion()
    End Function

    Friend Function ChecK_Status_legal(ByVal rifinfo As String) As Boolean
        ' Returns True for any input; rifinfo is not read.
        Return True
    End Function
    Public Function TiposdePagoSTR(ByVal Ntl As Integer) As String
        ' Indexes 0 to 8 give fixed names, and every other index gives the same name as 0.
        Select Case Ntl
            Case 0
                Return "Interbank"
            Case 1
                Return "Zelle"
            Case 2
                Return "President"
            Case 3
                Return "PresidentDollar"
            Case 4
                Return "PresidentEuro"
            Case 5
                Return "Mony"
            Case 6
                Return "Sodexo"
            Case 7
                Return "Pipol"
            Case 8
                Return "Zinli"
            Case Else
                Return "Interbank"
        End Select
    End Function

    Friend Sub Dev_TiposPagosNovaREd_ListAdd(ByVal oblo As Object, ByVal Noption As Short)
        ' Works through late binding on any object with an Items collection, clearing it first.
        ' Option 1 adds the names for 1, 2, 3, 5, 7 and 8; option 2 adds only 4; any other value
        ' adds 0 and 6.
        Dim xlom As Object = oblo
        xlom.Items.Clear()
        If Noption = 1 Then
            xlom.Items.Add(TiposdePagoSTR(1))
            xlom.Items.Add(TiposdePagoSTR(2))
            xlom.Items.Add(TiposdePagoSTR(3))
            xlom.Items.Add(TiposdePagoSTR(5))
            xlom.Items.Add(TiposdePagoSTR(7))
            xlom.Items.Add(TiposdePagoSTR(8))
        Else
            If Noption = 2 Then
                xlom.Items.Add(TiposdePagoSTR(4))
            Else
                xlom.Items.Add(TiposdePagoSTR(0))
                xlom.Items.Add(TiposdePagoSTR(6))
            End If
        End If
    End Sub

    Friend Function GetInstrumentoPay(ByVal Noption As String) As Boolean
        Dim Finx As Integer
        Dim AnsX As Boolean = False
        ' Indexes 9 and 10 fall into Case Else and repeat the name for 0, so only the nine names
        ' are checked. The match ignores case, so any name in lower case also returns True.
        For Finx = 0 To 10
            If TiposdePagoSTR(Finx).ToUpper = Noption.ToUpper Then
                AnsX = True
                Exit For
            End If
        Next
        Return AnsX
    End Function

    ''' <summary>
    ''' Parses a comma-separated, JSON-like reply. Thirty commas are appended so that indexes 0 to
    ''' 30 exist for short text. When field 0 is non-empty, field 12, with quotes removed, is split
    ''' on ":". For example, "codRespuesta":"00" becomes "codRespuesta:00", and part 1, "00",
    ''' returns True. Five known failure codes show a message and return False, and any other code
    ''' returns False silently. When field 0 is empty, the text after the first colon of field 1 is
    ''' shown.
    ''' </summary>
    Friend Function AdministraResultadoConsulta(ByVal errltexto As String) As Boolean
        LocalAnswer = ""
        If errltexto <> "" Then
            Dim sallx As String() = Split(errltexto & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",", -1)
            If sallx(0) <> "" Then
                Dim laempo As String() = Split(Replace(sallx(12), """", ""), ":", -1)
                ' LocalAnswer is set before the code is tested, so it is filled on both success
                ' and failure; field 0 is left out. Commas inside a value also split it and shift
                ' later fields.
                LocalAnswer = sallx(1) & "|" & sallx(2) & "|" & sallx(3) & "|" & sallx(4) & "|" & sallx(5) & "|" & sallx(6) & "|" & sallx(7) &
            "|" & sallx(8) & "|" & sallx(9) & "|" & sallx(10) & "|" & sallx(11) & "|" & sallx(12) & "|" & sallx(13) &
            "|" & sallx(14) & "|" & sallx(15) & "|" & sallx(16) & "|" & sallx(17) & "|" & sallx(18) & "|" & sallx(19) &
            "|" & sallx(20) & "|" & sallx(21) & "|" & sallx(22) & "|" & sallx(23) & "|" & sallx(24) & "|" & sallx(25) &
            "|" & sallx(26) & "|" & sallx(27) & "|" & sallx(28) & "|" & sallx(29) & "|" & sallx(30)
                If laempo(1) = "00" Then
                    Return True
                Else
                    If laempo(1) = "MComFail" Then
                        MsgBox("¡No hay comunicación con el Servicio VPos! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Sin Comunicación del servicio")
                        Return False
                    Else
                        If laempo(1) = "MNotCont" Then
                            MsgBox("¡No esta contratado el servicio! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Servicio no contratado")
                            Return False
                        Else
                            If laempo(1) = "UvSVErr" Then
                                MsgBox("¡Violación de Seguridad del VPosWebServer! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error de Seguridad")
                                Return False
                            Else
                                If laempo(1) = "CRefusErr" Then
                                    MsgBox("¡conexión No establecida con el Servidor Vpos Remote! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Servicio no encontrado")
                                    Return False
                                Else
                                    If laempo(1) = "99" Then
                                        MsgBox("¡No se pudo completar la transacción solicitada! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Resultado fallido")
                                        Return False
                                    Else

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                Dim alllotexts As String() = Split(sallx(1), ":", -1)
                MsgBox(Replace(alllotexts(1), """", ""), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Sin Resultados")
                Return False
            End If
        Else
            Return False
        End If
        Return False
    End Function

    ''' <summary>
    ''' Works like AdministraResultadoConsulta, except that the result code is read from field 10
    ''' instead of 12.
    ''' </summary>
    Friend Function AdministraResultadoPagoMovil(ByVal errltexto As String) As Boolean
        LocalAnswer = ""
        If errltexto <> "" Then
            Dim sallx As String() = Split(errltexto & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",", -1)
            If sallx(0) <> "" Then
                Dim laempo As String() = Split(Replace(sallx(10), """", ""), ":", -1)
                LocalAnswer = sallx(1) & "|" & sallx(2) & "|" & sallx(3) & "|" & sallx(4) & "|" & sallx(5) & "|" & sallx(6) & "|" & sallx(7) &
            "|" & sallx(8) & "|" & sallx(9) & "|" & sallx(10) & "|" & sallx(11) & "|" & sallx(12) & "|" & sallx(13) &
            "|" & sallx(14) & "|" & sallx(15) & "|" & sallx(16) & "|" & sallx(17) & "|" & sallx(18) & "|" & sallx(19) &
            "|" & sallx(20) & "|" & sallx(21) & "|" & sallx(22) & "|" & sallx(23) & "|" & sallx(24) & "|" & sallx(25) &
            "|" & sallx(26) & "|" & sallx(27) & "|" & sallx(28) & "|" & sallx(29) & "|" & sallx(30)
                If laempo(1) = "00" Then
                    Return True
                Else
                    If laempo(1) = "MComFail" Then
                        MsgBox("¡No hay comunicación con el Servicio VPos! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Sin Comunicación del servicio")
                        Return False
                    Else
                        If laempo(1) = "MNotCont" Then
                            MsgBox("¡No esta contratado el servicio! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Servicio no contratado")
                            Return False
                        Else
                            If laempo(1) = "UvSVErr" Then
                                MsgBox("¡Violación de Seguridad del VPosWebServer! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error de Seguridad")
                                Return False
                            Else
                                If laempo(1) = "CRefusErr" Then
                                    MsgBox("¡conexión No establecida con el Servidor Vpos Remote! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Servicio no encontrado")
                                    Return False
                                Else
                                    If laempo(1) = "99" Then
                                        MsgBox("¡No se pudo completar la transacción solicitada! " & sallx(0) & " // " & sallx(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Resultado fallido")
                                        Return False
                                    Else

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                Dim alllotexts As String() = Split(sallx(1), ":", -1)
                MsgBox(Replace(alllotexts(1), """", ""), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Sin Resultados")
                Return False
            End If
        Else
            Return False
        End If
        Return False
    End Function

    ''' <summary>
    ''' EL Cambio del Customer por su Pago Movil
    ''' </summary>
    Friend Function Cambio_customer(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMoneda As String, ByVal nropedidofactura As String) As String
        ' Gives change to a customer through the payment dialog in mode 2. It passes the ID
        ' document, amount, token, MID, linked phone and order number, and returns NMerchantParam
        ' after the dialog closes. Non-positive amounts are rejected as in Compra_PagoMovil.
        If Nmonto <= 0 Then '
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim NamountIn As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim AnumberIon As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(AnumberIon) = False Then AnumberIon = ""
        Dim tmoneda As String = "VES"

        If TipoMoneda = Monex1.ToString Then
            tmoneda = "USD"
        Else
            If TipoMoneda = Monex2.ToString Then
                tmoneda = "EUR"
            End If
        End If

        'Ingresamos el Monto Recibido
        ValidarDatosInfParam()
        ' The ValidarDatosInfParam call just before makes sure NovaToken and NovaMID are loaded
        ' when they are passed.
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 2, NovaToken, NovaMID, "", PhoneNumberVinculed, nropedidofactura, "", 3)
        Tpay_GetdatosPmovil.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString
    End Function

    ''' <summary>
    ''' Prints a saved ticket by number; 0 is rejected and a missing file gives 199. For 57,
    ''' ReciboAllPos receives "****" plus the path with every colon removed plus "|". A 201 answer
    ''' in PreparaErrAnswer layout is then returned.
    ''' </summary>
    Friend Function Imprime_Voucher(ByVal d3xdnro As Integer) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        Dim nFoldertemp As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i1\" & d3xdnro & ".txt"
        If My.Computer.FileSystem.FileExists(nFoldertemp) = False Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        ReciboAllPos("****" & Replace(nFoldertemp, ":", "") & "|")
        Return PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")
    End Function

    ''' <summary>
    ''' Returns the ticket text as the message field of a 201 answer, each line ending in CR LF,
    ''' with the same 0 and missing-file checks as Imprime_Voucher. A ticket containing "|" adds
    ''' fields to that layout.
    ''' </summary>
    Friend Function Muestra_Voucher(ByVal d3xdnro As Integer) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        Dim nFoldertemp As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i1\" & d3xdnro & ".txt"
        If My.Computer.FileSystem.FileExists(nFoldertemp) = False Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        Try
            Dim ndatrx As String = ""
            ' A read error returns 199, so a partly read voucher is not returned with 201.
            Try
                FileOpen(1, nFoldertemp.ToString, OpenMode.Input)
                Dim strdatax(6) As String
                Do Until EOF(1) = True
                    ndatrx = ndatrx & LineInput(1) & vbCrLf
                Loop
                FileClose(1)
            Catch ex As Exception
                Return PreparaErrAnswer(199, "No se encontraron los Datos")
            Finally
                FileClose(1)
            End Try
            Return PreparaErrAnswer(201, ndatrx)
        Catch ex As Exception
            Return PreparaErrAnswer(199, "No se encontraron los Datos")
        End Try
    End Function

    ''' <summary>
    ''' A name/value pair. PostRestApi sends it either as a query-string field or as a request
    ''' header, depending on which list it is passed in.
    ''' </summary>
    Public Class ParametroRestApi
        Public Property CLaveX As String
        Public Property ValorX As String
        Sub New()
        End Sub
        Sub New(_clave As String, _valor As String)
            CLaveX = _clave
            ValorX = _valor
        End Sub
    End Class
End Class
