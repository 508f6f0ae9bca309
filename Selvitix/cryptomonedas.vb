Imports Selvitix.ModMain
Imports System.IO

''' <summary>
''' Holds the configuration loaded by AbreConfInicial (key IDs, terminal, base address), a cached
''' key in LKeyWork_suf and the last parsed reply in LocalAnswer. Around them are HTTP GET, POST and
''' DELETE helpers, builders for pipe-delimited and JSON-shaped answers, and code that writes
''' voucher text files to, and reads them from, the temp folder's vc_i1 directory.
''' </summary>
Public Class cryptomonedas
    ''' <summary>
    ''' LuKeyID, LuPublicKeyID and Luterminal are filled from fields 0, 1 and 2 of the config line
    ''' by AbreConfInicial. They are joined unencoded into the query string in ChecK_Status_Run.
    ''' </summary>
    Dim LuKeyID As String = ""
    Dim LuPublicKeyID As String = ""
    Dim Luterminal As String = ""
    ''' <summary>
    ''' Once this is non-empty, ChecK_Status_Run returns True at once, without reading the config or
    ''' calling the server, for the rest of this instance's life.
    ''' </summary>
    Dim LKeyWork_suf As String = ""
    Dim SiCarguelallave As Int32 = 0
    Dim PinpadReady As Int32 = 0
    ''' <summary>
    ''' Base address prepended by GetCommVpos. AbreConfInicial replaces it with field 3 of the
    ''' config line when that line has at least four fields.
    ''' </summary>
    Dim DirWebMain As String = "http://api-price.petro.gob.ve/price/"

    ''' <summary>
    ''' Pipe-joined copy of the reply fields from index 1 onward, set by AdministraResultados and
    ''' AdministraResultadoLocal. Each of them clears it first, so it only means something right
    ''' after one of them returns.
    ''' </summary>
    Friend LocalAnswer As String = ""
    ''' <summary>
    ''' Hands a voucher file saved by Save_TiquetePos to ReciboAllPos, looked up by its number. The
    ''' path goes with its colons removed, four asterisks in front and a pipe at the end, e.g.
    ''' voucher 12 under C:\T gives ****C\T\vc_i1\12.txt|. The result is a PreparaErrAnswer string:
    ''' 199 for number 0 or a missing file, 201 otherwise.
    ''' </summary>
    Friend Function Imprime_Voucher(d3xdnro As Int32) As String

        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")

        Dim varchivo As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\vc_i1\" + CStr(d3xdnro) + ".txt"

        If Not My.Computer.FileSystem.FileExists(varchivo) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")

        ReciboAllPos("****" & Replace(varchivo, ":", "") + "|")
        Return PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")
    End Function

    ''' <summary>
    ''' Reads the same file as Imprime_Voucher and returns its whole text as the message field of a
    ''' 201 answer, with vbNewLine after each line. The text is inserted as is, so a pipe inside the
    ''' voucher adds fields to the answer.
    ''' </summary>
    Friend Function Muestra_Voucher(d3xdnro As Int32) As String

        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")

        Dim varchivo As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\vc_i1\" + CStr(d3xdnro) + ".txt"

        If Not My.Computer.FileSystem.FileExists(varchivo) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")

        Try
            Dim lnewR As String = ""
            Try
                ' File number 1 is also used by AbreConfInicial, CierraConfVpos and
                ' Save_TiquetePos, so these calls cannot run while another holds it open. The
                ' Finally closes it even when reading fails.
                FileOpen(1, varchivo.ToString, OpenMode.Input)
                Dim oStockItemLoc(6) As String

                While Not EOF(1) ' Lee linea por linea 
                    lnewR &= LineInput(1) & vbNewLine
                End While

                FileClose(1)
            Catch ex As Exception
                Return PreparaErrAnswer(199, "No se encontraron los Datos")
            Finally
                FileClose(1)
            End Try

            Return PreparaErrAnswer(201, lnewR)

        Catch ex As Exception
            Return PreparaErrAnswer(199, "No se encontraron los Datos")
        End Try
    End Function

    ''' <summary>
    ''' A cached key returns True at once. Otherwise the code loads the config, sends a GET to
    ''' DirWebMain plus the query below, and parses the reply with AdministraResultadoLocal. That
    ''' call only succeeds when the reply's first field has the value true, so the key is taken from
    ''' the reply's second field and the code from its third.
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean

        If LKeyWork_suf <> "" Then Return True

        ' A missing or unreadable config file ends the check with False before any network call.
        If Not AbreConfInicial() Then Return False

        'pos?KeyID=keyid&PublicKeyId=objetivo&Terminal=terminal&EMVKey=false
        'PosFuncionalresultado de ejemplo
        '{"keyWork":"272DEC1E0D77E84D8F9A05B841971BA9","responseCode":"00","responseDescription":"Claves Generadas","protocolData":"","pinPadSupported":""}

        Dim adressStr As String = "pos?KeyID=" + LuKeyID + "&PublicKeyId=" + LuPublicKeyID + "&Terminal=" + Luterminal + "&EMVKey=false"

        ' GetCommVpos does not throw. On failure it returns an ErrCom JSON text from
        ' PreparaErrorJasonA, which then goes through the same parsing as a real reply.
        Dim laRespuesta As String = GetCommVpos(DirWebMain, adressStr)

        Dim lretorno As Boolean = False

        If AdministraResultadoLocal(laRespuesta) Then

            ' Splitting LocalAnswer moves the indexes down by one: Starreglo(0) is the reply's
            ' second comma field and Starreglo(1) its third.
            Dim Starreglo() As String = Split(LocalAnswer, "|")
            ' Quotes are removed and the value is the part after the first colon, e.g.
            ' "responseCode":"201" gives 201. A field without a colon makes index 1 raise
            ' IndexOutOfRangeException out of this method.
            Dim DevostockItem() As String = Split(Replace(Starreglo(1), """", ""), ":")

            If Val(DevostockItem(1)) = 201 Then
                Dim oStockItem() As String = Split(Replace(Starreglo(0), """", ""), ":")
                ' Only the text between the first and second colon is kept, so a key value
                ' containing a colon would be cut short.
                LKeyWork_suf = oStockItem(1)
                lretorno = True

            End If


        End If

        Return lretorno


    End Function

    'caso de get 5
    Function GetCommVpos(laadressStr As String, paramSTR As String) As String
        ' Sends a GET to base address plus query text and returns the body unchanged. Any
        ' exception, including the WebException that GetResponse raises for an error status,
        ' becomes a PreparaErrorJasonA answer with code 1, so callers get either a body or an
        ' ErrCom JSON text.
        Try
            ' The two parts are concatenated as they are, so the base must end where the query
            ' begins and the query must already be URL-safe.
            Dim Parameter As String = laadressStr + paramSTR

            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(Parameter) 'crea la pichea de solicitud
            request.ContentType = "application/x-www-form-urlencoded"
            Using response As System.Net.WebResponse = request.GetResponse()
            Dim datastream As IO.Stream = response.GetResponseStream()
            Dim reader As New IO.StreamReader(datastream)
            Dim respuesta As String = reader.ReadToEnd()

            Return respuesta
            End Using
        Catch ex As Exception
            Return PreparaErrorJasonA(1, " // Get PR-" & Err.Number & " " + ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Posts paramSTR as a UTF-8 JSON body to laadressStr, with nothing appended to the address. It
    ''' returns the body on status 200 and the text Ninguna for any other status that reaches the
    ''' Select. Exceptions come back as PreparaErrorJasonA(Err.Number, Err.Description), whose
    ''' codRespuesta is that number as text unless the number is 1.
    ''' </summary>
    Private Function PostCommVpos(laadressStr As String, paramSTR As String) As String

        Dim requestUriString As String = laadressStr
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(requestUriString) 'crea la pichea de solicitud
        request.Method = "POST"

        request.ContentType = "application/json"

        Dim postData As String = New String(paramSTR.ToCharArray())

        Dim encoding As System.Text.UTF8Encoding = New System.Text.UTF8Encoding()
        ' UTF8Encoding.GetBytes emits no byte-order mark, and the byte count written below is the
        ' encoded length, not the character count.
        Dim byteData As Byte() = encoding.GetBytes(postData)

        Try

            ' The request stream has to be closed before GetResponse is called; the Using block
            ' does that.
            Using dataStream As Stream = request.GetRequestStream()

                dataStream.Write(byteData, 0, byteData.Length)

            End Using

            Using response As System.Net.WebResponse = request.GetResponse()
            Dim resultforResp As String = "Ninguna"

            Select Case CType(response, System.Net.HttpWebResponse).StatusCode
                Case 200 : 'use datos recibido en la variable 179
                    Dim datastream As IO.Stream = response.GetResponseStream()
                    Dim reader As New IO.StreamReader(datastream)
                    Dim responseFromServer As String = reader.ReadToEnd()

                    resultforResp = responseFromServer

                Case 102
                    PreparaErrorJasonA(1, " // Post " & CType(response, System.Net.HttpWebResponse).StatusCode & " ERR_CONNECTION_REFUSED")

                Case 403
                    PreparaErrorJasonA(1, " // Post " & CType(response, System.Net.HttpWebResponse).StatusCode & " Datos Invalidos")

            End Select

            Return resultforResp
            End Using

        Catch ex As Exception
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try


    End Function

    ''' <summary>
    ''' Same flow as PostCommVpos, but with DELETE and a form-encoded content type. The body is
    ''' still raw UTF-8 paramSTR, and the status is read once into Respuest as an integer, e.g. 200,
    ''' for the Select.
    ''' </summary>
    Private Function DeleteCommVpos(laadressStr As String, paramSTR As String) As String
        Dim requestUriString As String = laadressStr

        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(requestUriString) 'crea la pichea de solicitud 'HttpWebRequest

        request.Method = "DELETE"

        request.ContentType = "application/x-www-form-urlencoded"


        Dim postData As String = New String(paramSTR.ToCharArray())

        Dim encoding As System.Text.UTF8Encoding = New System.Text.UTF8Encoding()
        Dim byteData As Byte() = encoding.GetBytes(postData)

        Try

            Using dataStream As Stream = request.GetRequestStream()

                dataStream.Write(byteData, 0, byteData.Length)

            End Using

            Using response As System.Net.WebResponse = request.GetResponse()
            Dim resultforResp As String = "Ninguna"
            Dim Respuest As Int32 = CType(response, System.Net.HttpWebResponse).StatusCode

            Select Case Respuest
                Case 200 : 'use datos recibido en la variable 179
                    Dim datastream As IO.Stream = response.GetResponseStream()
                    Dim reader As New IO.StreamReader(datastream)
                    Dim responseFromServer As String = reader.ReadToEnd()
                    resultforResp = responseFromServer

                Case 102
                    PreparaErrorJasonA(1, " // Delete " & Respuest & " ERR_CONNECTION_REFUSED")

                Case 403
                    PreparaErrorJasonA(1, " // Post " & Respuest & " Datos Invalidos")

            End Select

            Return resultforResp
            End Using

        Catch ex As Exception
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try


    End Function

    ''' <summary>
    ''' Builds a JSON object shaped like a transaction reply. Every field is empty or zero except
    ''' codRespuesta, mensajeRespuesta, tipoTarjeta (one space) and codigoAdquiriente (000). Code 1
    ''' gives status ErrCom and prefixes the message with Error del Servicio; any other code is
    ''' written as decimal text, e.g. 53 gives "codRespuesta":"53". nmensaje goes in without JSON
    ''' escaping.
    ''' </summary>
    Friend Function PreparaErrorJasonA(ulo As Int32, nmensaje As String) As String

        Dim NSTATUS As String = "MNotCont" '--- "no subministrado"
        Dim NDESCRIPCION As String = "nmensaje" '--- "mensaje de falla"
        If ulo = 1 Then '----- error propio
            NSTATUS = "ErrCom"
            NDESCRIPCION = "Error del Servicio " & nmensaje
        Else
            NSTATUS = CStr(ulo)   '--- siguiente numero de registro a Usar 
            NDESCRIPCION = nmensaje '--- "mensaje de falla"
        End If

        ' Comma-splitting readers depend on this order: codRespuesta is field 0, mensajeRespuesta
        ' field 1 and numSeq field 3. Through AdministraResultados, field 3 gives 0, which falls
        ' to Case Else and shows the code and message. A comma inside the message shifts every
        ' later field.
        Dim Cdefault = "{""codRespuesta"":""" & NSTATUS & """," &
       """mensajeRespuesta"":""" & NDESCRIPCION & """," &
       """nombreVoucher"":""""," &
       """numSeq"":0," &
       """numeroTarjeta"":""" & """," &
       """cedula"":""""," &
       """montoTransaccion"":""""," &
       """montoAvance"":""""," &
       """montoServicios"":""""," &
       """montoServiciosAprobado"":""""," &
       """tipoCuenta"":""""," &
       """tipoTarjeta"":"" "","
        Cdefault &=         """fechaExpiracion"":"""","
        Cdefault &=         """existeCopiaVoucher"":false,"
        Cdefault &=         """fechaTransaccion"":"""","
        Cdefault &=         """horaTransaccion"":"""","
        Cdefault &=         """terminalVirtual"":"""","
        Cdefault &=         """tipoTransaccion"":"""","
        Cdefault &=         """numeroAutorizacion"":"""","
        Cdefault &=         """codigoAfiliacion"":"""","
        Cdefault &=         """tid"":"""","
        Cdefault &=         """numeroReferencia"":"""","
        Cdefault &=         """nombreAutorizador"":"""","
        Cdefault &=         """codigoAdquiriente"":""000"","
        Cdefault &=         """numeroLote"":"""","
        Cdefault &=         """tipoProducto"":"""","
        Cdefault &=         """bancoEmisorCheque"":"""","
        Cdefault &=         """numeroCuenta"":"""","
        Cdefault &=         """numeroCheque"":"""","
        Cdefault &=         """archivoCierre"":"""""

        Cdefault &= "}"

        Return Cdefault

    End Function

    ''' <summary>
    ''' Builds the pipe-delimited answer returned by the voucher functions. PreparaErrAnswer(199,
    ''' "x") begins 199||TRANSACC|x|0|0| and continues with empty fields. Splitting it on pipes
    ''' gives 30 items, with 0 at index 28 and an empty last item. A pipe inside nmensaje adds items
    ''' and moves every later one.
    ''' </summary>
    Friend Function PreparaErrAnswer(ulo As Int32, nmensaje As String) As String

        Dim NSTATUS As String = "MNotCont" '--- "no subministrado"
        Dim NDESCRIPCION As String = "nmensaje" '--- "mensaje de falla"
        NSTATUS = CStr(ulo)   '--- siguiente numero de registro a Usar 
        NDESCRIPCION = nmensaje '--- "mensaje de falla"

        'nuevo numseq = 6
        'voucher numseq == 7
        'aprobacion == 8
        'numeroref == 25

        Dim Cdefault =
            NSTATUS & "|" &
            "|" & 'Handle serial de seguridad
            "TRANSACC|" 'ID resultado de transaccion
            Cdefault &= NDESCRIPCION & "|" 'Mensaje de error del procesamiento
            Cdefault &= "0|" 'SERIAL DE SEGURIDAD nuevo numseq = 6
            Cdefault &= "0|" 'numero de localizacion del voucher "voucher numseq == 7"
            Cdefault &= "|" 'numeroReferencia 'swich para extraer numeroReferencia  "nombreVoucher"
            Cdefault &= "|" 'retrievalreferencinumer   'numero de la transaccion completa
            Cdefault &= "|" 'FECHA DE VALIDACION DE CUENTA
            Cdefault &= "|" 'HORA DE VALIDACION DE CUENTAR
            Cdefault &= "|" 'numeroTarjeta
            Cdefault &= "|" 'FECHA DE LA TRANSACCION
            Cdefault &= "|" 'numeroReferencia
            Cdefault &= "|" 'numeroCorrelativoSocket
            Cdefault &= "|" 'TID
            Cdefault &= "|" 'rif comercio
            Cdefault &= "|" 'numeroLote
            Cdefault &= "|" 'numeroLoteAsociado
            Cdefault &= "|" 'secuencialImpresion
            Cdefault &= "|" 'codAfiliacion
            Cdefault &= "|" 'montoTransaccion
            Cdefault &= "|" 'tipoTransaccion
            Cdefault &= "|" 'serialTerminal
            Cdefault &= "|" 'indicadorMonedaAlterna
            Cdefault &= "|" 'codigoRespuesta
            Cdefault &= "|" ' Contador OK
            Cdefault &= "|" 'Total Contador devuelto
            Cdefault &= "|" & 0 & "|" 'numerodeNumeChar

        Return Cdefault

    End Function

    ''' <summary>
    ''' Flattens a one-level JSON reply by removing braces and splitting on commas, so values must
    ''' not contain commas, braces or extra colons. Fourteen commas are appended, but LocalAnswer
    ''' reads up to index 27, so the reply must have at least 14 fields or IndexOutOfRangeException
    ''' is raised. Empty input returns False with no message.
    ''' </summary>
    Friend Function AdministraResultados(errltexto As String) As Boolean 'funciona con multiples respuestas PScont
        LocalAnswer = ""
        If errltexto = "" Then Return False

        Dim Starreglo() As String = Split(Replace(Replace(errltexto & ",,,,,,,,,,,,,,", "{", ""), "}", ""), ",")
        ' An empty first field means nothing came before the first comma. The value after the
        ' colon in field 1 is shown as a "no results" message.
        If Starreglo(0) = "" Then
            Dim SinResultado() As String = Split(Starreglo(1), ":")
            MsgBox(Replace(SinResultado(1), """", ""), MsgBoxStyle.Exclamation, "Sin Resultados")
            Return False
        End If

        ' Value of field 0 with quotes removed, e.g. "status":"true" splits into status and true.
        ' Only that exact lowercase true value counts as success.
        Dim DevostockItem() As String = Split(Replace(Starreglo(0), """", ""), ":")
        ' Field 0 is left out, and each kept item still carries its key and quotes, e.g.
        ' "responseCode":"400". LocalAnswer is set before the success test, so it is filled on
        ' failures too.
        LocalAnswer = Starreglo(1) & "|" & Starreglo(2) & "|" & Starreglo(3) & "|" & Starreglo(4) & "|" & Starreglo(5) & "|" & Starreglo(6) & "|" & Starreglo(7) & "|" & Starreglo(8) & "|" &
                          Starreglo(9) & "|" & Starreglo(10) & "|" & Starreglo(11) & "|" & Starreglo(12) & "|" & Starreglo(13) & "|" & Starreglo(14) & "|" & Starreglo(15) & "|" & Starreglo(16) & "|" &
                          Starreglo(17) & "|" & Starreglo(18) & "|" & Starreglo(19) & "|" & Starreglo(20) & "|" & Starreglo(21) & "|" & Starreglo(22) & "|" & Starreglo(23) & "|" & Starreglo(24) & "|" &
                          Starreglo(25) & "|" & Starreglo(26) & "|" & Starreglo(27)

        If DevostockItem(1) = "true" Then Return True

        ' DevStrSecond gives the text after the first colon of field 3, the quotes are removed,
        ' and Val converts it. Empty or non-numeric text becomes 0 and lands in Case Else.
        Select Case Val(Replace(DevStrSecond(Starreglo(3), 1), """", ""))
            Case 400
                'RESPUESTA FORMATO 19 "[ { "status": "false" }, { "responseCode": "400" }, { "responseDescription": "¡Error al procesar los datos enviados!" }, { "protocolData": "" }, { "pinPadSupported": "" } ]"
                MsgBox("¡Error al validar los datos enviados!", MsgBoxStyle.Exclamation, "Error de Validación ")

            Case 401
                'RESPUESTA FORMATO 19 "[ { "status": "false" }, { "responseCode": "401" }, { "responseDescription": "¡Error de Autenticación, acceso denegado!" }, { "protocolData": "" }, { "pinPadSupported": "" } ]"
                MsgBox("¡Error de autenticación, ha ocurrido un error con las llaves utilizadas!", MsgBoxStyle.Exclamation, "Error de Autenticación")

            Case 403
                'RESPUESTA FORMATO 19 "[ { "status": "false" }, { "responseCode": "403" }, { "responseDescription": "¡Transaccion Rechazada por el banco!" }, { "protocolData": "" }, { "pinPadSupported": "" } ]"
                MsgBox("¡Transsacción Rechazada por el banco!", MsgBoxStyle.Exclamation, "Error de Autenticación")

            Case 500
                'RESPUESTA FORMATO 19 "[ { "status": "false" }, { "responseCode": "500" }, { "responseDescription": "¡Ha Ocurrido un error interno dentro del servidor!" }, { "protocolData": "" }, { "pinPadSupported": "" } ]"
                MsgBox("¡Ha Ocurrido un error interno dentro del servidor!", MsgBoxStyle.Exclamation, "Error de Servidor")

            Case 503
                'RESPUESTA FORMATO 19 "[ { "status": "false" }, { "responseCode": "503" }, { "responseDescription": "¡Ha Ocurrido un error al procesar los parametros de entrada, revise los datos enviados y vuelva a intentarlo!" }, { "protocolData": "" }, { "pinPadSupported": "" } ]"
                MsgBox("¡Ha Ocurrido un error al procesar los parámetros de entrada. Revise los datos enviados y vuelva a intentarlo!", MsgBoxStyle.Exclamation, "Error de Procesamiento")

            Case Else
                ' Shows fields 0 to 5 joined by spaces with quotes removed, so unlisted codes,
                ' including ErrCom answers from PreparaErrorJasonA, still show their text.
                MsgBox("¡Error Tipicado " & Replace(Starreglo(0) & " " & Starreglo(1) & " " & Starreglo(2) & " " & Starreglo(3) & " " & Starreglo(4) & " " & Starreglo(5), """", "") & "!",
                   MsgBoxStyle.Exclamation, "Error no documentado")

        End Select

        Return False


    End Function

    ''' <summary>
    ''' Same parsing and messages as AdministraResultados. It pads with 28 commas, so every index
    ''' used here exists for any non-empty input. LocalAnswer keeps only fields 1 to 18 and ends
    ''' with a pipe, which is the layout ChecK_Status_Run splits.
    ''' </summary>
    Private Function AdministraResultadoLocal(errltexto As String) As Boolean 'funciona con multiples respuestas PScont
        LocalAnswer = ""
        If errltexto = "" Then Return False

        Dim Starreglo() As String = Split(Replace(Replace(errltexto & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,", "{", ""), "}", ""), ",")

        If Starreglo(0) = "" Then
            Dim SinResultado() As String = Split(Starreglo(1), ":")
            MsgBox(Replace(SinResultado(1), """", ""), MsgBoxStyle.Exclamation, "Sin Resultados")
            Return False
        End If

        Dim DevostockItem() As String = Split(Replace(Starreglo(0), """", ""), ":")
        LocalAnswer = Starreglo(1) & "|" & Starreglo(2) & "|" & Starreglo(3) & "|" & Starreglo(4) & "|" & Starreglo(5) & "|" & Starreglo(6) & "|" & Starreglo(7) & "|" & Starreglo(8) & "|" &
                          Starreglo(9) & "|" & Starreglo(10) & "|" & Starreglo(11) & "|" & Starreglo(12) & "|" & Starreglo(13) & "|" & Starreglo(14) & "|" & Starreglo(15) & "|" & Starreglo(16) & "|" &
                          Starreglo(17) & "|" & Starreglo(18) & "|"

        If DevostockItem(1) = "true" Then Return True

        Select Case Val(Replace(DevStrSecond(Starreglo(3), 1), """", ""))
            Case 400
                MsgBox("¡Error al validar los datos enviados!", MsgBoxStyle.Exclamation, "Error de Validación ")

            Case 401
                MsgBox("¡Error de autenticación, ha ocurrido un error con las llaves utilizadas!", MsgBoxStyle.Exclamation, "Error de Autenticación")

            Case 403
                MsgBox("¡Transsacción Rechazada por el banco!", MsgBoxStyle.Exclamation, "Error de Autenticación")

            Case 500
                MsgBox("¡Ha Ocurrido un error interno dentro del servidor!", MsgBoxStyle.Exclamation, "Error de Servidor")

            Case 503
                MsgBox("¡Ha Ocurrido un error al procesar los parámetros de entrada. Revise los datos enviados y vuelva a intentarlo!", MsgBoxStyle.Exclamation, "Error de Procesamiento")

            Case Else
                MsgBox("¡Error Tipicado " & Replace(Starreglo(0) & " " & Starreglo(1) & " " & Starreglo(2) & " " & Starreglo(3) & " " & Starreglo(4) & " " & Starreglo(5), """", "") & "!",
                   MsgBoxStyle.Exclamation, "Error no documentado")

        End Select

        Return False


    End Function

    'crear el codigo de validacion de resutado
    Private Function AdministraResultadoViejo(errltexto As String) As Boolean
        ' Splits the raw text on commas without removing braces, and pads with 30 commas so
        ' indexes 0 to 30 always exist. The value after the colon in field 0 decides the result,
        ' e.g. {"codRespuesta":"00" becomes {codRespuesta and 00, which returns True. The listed
        ' codes show a message and return False; any other value, ErrCom included, returns False
        ' silently.
        LocalAnswer = ""

        If errltexto = "" Then Return False

        Dim Starreglo() As String = Split(errltexto & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",")
        If Starreglo(0) = "" Then

            Dim DevostockItem() As String = Split(Starreglo(1), ":")
            MsgBox(Replace(DevostockItem(1), """", ""), MsgBoxStyle.Exclamation, "Sin Resultados")
            Return False 'RESUTADO REPARTO
        End If

        Dim DevostockItem1() As String = Split(Replace(Starreglo(0), """", ""), ":")
        LocalAnswer = Starreglo(1) & "|" & Starreglo(2) & "|" & Starreglo(3) & "|" & Starreglo(4) & "|" & Starreglo(5) & "|" & Starreglo(6) & "|" & Starreglo(7) & "|" & Starreglo(8) & "|" &
                          Starreglo(9) & "|" & Starreglo(10) & "|" & Starreglo(11) & "|" & Starreglo(12) & "|" & Starreglo(13) & "|" & Starreglo(14) & "|" & Starreglo(15) & "|" & Starreglo(16) & "|" &
                          Starreglo(17) & "|" & Starreglo(18) & "|" & Starreglo(19) & "|" & Starreglo(20) & "|" & Starreglo(21) & "|" & Starreglo(22) & "|" & Starreglo(23) & "|" & Starreglo(24) & "|" &
                          Starreglo(25) & "|" & Starreglo(26) & "|" & Starreglo(27) & "|" & Starreglo(28) & "|" & Starreglo(29) & "|" & Starreglo(30)


        Select Case DevostockItem1(1)
            Case "00"
                Return True

            Case "MComFail"
                'AUSENCIA DE COMUNICACION CON SERVICIO
                MsgBox("¡No hay comunicación con el Servicio Merchant!", MsgBoxStyle.Exclamation, "Sin Comunicación del servicio")
                Return False

            Case "MNotCont"
                'error por no contrato de servicio
                MsgBox("¡No esta contratado el servicio!", MsgBoxStyle.Exclamation, "Servicio no contratado")
                Return False

                'violacion de seguridad
            Case "UvSVErr"
                MsgBox("¡Violación de Seguridad del VPosWebServer!", MsgBoxStyle.Exclamation, "Error de Seguridad")
                Return False

            Case "CRefusErr"
                MsgBox("¡Conexión No establecida con el Servidor Merchant Remote!", MsgBoxStyle.Exclamation, "Servicio no encontrado")
                Return False

            Case "99"
                MsgBox("¡No se pudo completar la transacción solicitada!", MsgBoxStyle.Exclamation, "Resultado fallido")
                Return False

            Case Else
                Return False

        End Select

        Return False 'RECEPCION DE ERRORES PROPIOS

    End Function

    ''' <summary>
    ''' Takes the first three comma fields (braces removed) and adds each non-empty one's value
    ''' after the first colon to lresulSTR, then returns whether lresulSTR is non-empty. The
    ''' appended colon keeps index 1 valid: a field abc becomes abc: and adds just a pipe, which
    ''' still yields True.
    ''' </summary>
    Private Function VerificarStatus(errltexto As String) As Boolean
        Dim lresulSTR As String = ""
        If errltexto <> "" Then

            Dim Starreglo() As String = Split(Replace(Replace(errltexto & ",,,,,,,,,,,,,,,", "{", ""), "}", ""), ",")

            If Starreglo(0) <> "" Then
                Dim DEVOSMensaje() As String = Split(Replace(Starreglo(0) & ":", """", ""), ":")

                lresulSTR &= DEVOSMensaje(1) & "|"
            End If

            If Starreglo(1) <> "" Then
                Dim Amensaje() As String = Split(Replace(Starreglo(1) & ":", """", ""), ":")
                lresulSTR &= Amensaje(1) & "|"
            End If

            If Starreglo(2) <> "" Then
                Dim Cmensaje() As String = Split(Replace(Starreglo(2) & ":", """", ""), ":")
                lresulSTR &= Cmensaje(1) & "|"
            End If

        Else
            Return False 'RESUTADO REPARTO
        End If

        Return lresulSTR <> ""

    End Function

#Region "Funciones"

    ''' <summary>
    ''' Loads the connection settings from clmalm11.dat in RutaLocal. The settings are only set when
    ''' the split yields at least four fields; fewer keeps the current values but still returns
    ''' True. A missing file or a read error returns False.
    ''' </summary>
    Friend Function AbreConfInicial() As Boolean

        'OBTIENE NUEVAMENTE LOS DATOS NUEVO
        Dim lArcvpos As String = RutaLocal.ToString & "clmalm11.dat"

        If Not My.Computer.FileSystem.FileExists(lArcvpos) Then Return False

        Try
            FileOpen(1, lArcvpos, OpenMode.Input)
            Dim InputLine As String
            Dim daWtJson As String = ""

            Do While Not EOF(1)
                InputLine = LineInput(1)
                ' Only the last line survives the loop, and its first character is dropped: that
                ' is the x that CierraConfVpos writes. E.g. xA|B|C|D sets key A, public key B,
                ' terminal C and base D.
                daWtJson = Microsoft.VisualBasic.Mid(InputLine, 2)
            Loop

            FileClose(1)


            Dim orecivC() As String = Split(daWtJson, "|")

            If UBound(orecivC) > 2 Then
                DirWebMain = orecivC(3) 'DIRECCION DE GSWEB
                LuKeyID = orecivC(0)
                LuPublicKeyID = orecivC(1)
                Luterminal = orecivC(2)
            End If

            Return True

        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try


    End Function

    ''' <summary>
    ''' Overwrites clmalm11.dat with one line: x followed by nptovpos. For AbreConfInicial to load
    ''' it, nptovpos must be the pipe-separated key, public key, terminal and base address. Any file
    ''' error returns False.
    ''' </summary>
    Friend Function CierraConfVpos(nptovpos As String) As Boolean

        Try
            FileOpen(1, RutaLocal.ToString & "clmalm11.dat", OpenMode.Output)
            PrintLine(1, "x" & nptovpos)
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Clears the ComboBox passed in and fills it with nine fixed operation names, whose order
    ''' gives SelectedIndex values 0 to 8. Passing anything other than a ComboBox raises
    ''' InvalidCastException at the assignment.
    ''' </summary>
    Friend Sub Funciones_listadas(oblo As Object)


        Dim lCombo As New ComboBox
        lCombo = oblo

        lCombo.Items.Clear()
        lCombo.Items.Add("Compra con Tarjeta Débito")
        lCombo.Items.Add("Compra con Tarjeta Crédito")
        lCombo.Items.Add("Anulación Tarjeta Débito")
        lCombo.Items.Add("Anulación Tarjeta Crédito")
        lCombo.Items.Add("Verificar PinPad")
        lCombo.Items.Add("Obtener Serial del PinPad")
        lCombo.Items.Add("Imprimir Ultimo Voucher")
        lCombo.Items.Add("Imprimir Voucher por Nro. DordaBex")
        lCombo.Items.Add("Mostrar Voucher por Nro. DordaBex")

    End Sub

    ''' <summary>
    ''' Returns the nint-th colon-separated piece of alm, or empty text when nint is past the end.
    ''' The appended colon makes index 1 exist for any input: key gives empty text, and "code":"400"
    ''' with nint 1 gives "400" with its quotes kept.
    ''' </summary>
    Friend Function DevStrSecond(alm As String, ByVal nint As Int32) As String

        Dim DEVOSMensaje() As String = Split(alm & ":", ":")

        Try

            Return DEVOSMensaje(nint)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Writes a 40-column voucher from a pipe-delimited transaction answer. The file is
    ''' &lt;n&gt;.txt in temp vc_i1, with n drawn from AumentarNumbers, and the path comes back with
    ''' its second character removed, e.g. C:\T\vc_i1\7.txt becomes C\T\vc_i1\7.txt. Quotes are
    ''' removed before the split, and index 26 is read, so at least 27 fields are needed. On error
    ''' the handle is closed, DisminuirNumbers is called and empty text returned.
    ''' </summary>
    Friend Function Save_TiquetePos(ento As String) As String

        Dim Nombre_Archi As String = ""
        If ento = "" Then Return ""

        Try

            Dim NewRuta As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i1\"
            If My.Computer.FileSystem.DirectoryExists(NewRuta) = False Then My.Computer.FileSystem.CreateDirectory(NewRuta)

            Dim AllSales() As String = Split(Replace(ento, """", ""), "|")

            Dim NDimension As Int32 = 40
            Dim Operador As Prod_listados
            Operador = New Prod_listados


            ' Val of field 26 (0 when empty or non-numeric) picks the text that Prod_listados
            ' returns as the voucher's first line.
            Dim DatosTiquete As String = vbNewLine & Operador.DevOperadorBanciorSTR(CInt(Val(AllSales(26)))) & vbNewLine

            DatosTiquete &= Left(" " & AllSales(0), NDimension) & vbNewLine
            DatosTiquete &= Left(NombreEmpresa.ToString, NDimension) & vbNewLine
            ' A company name longer than 40 characters wraps onto one extra line. Anything past 80
            ' characters is not printed.
            If NombreEmpresa.ToString.Length > 40 Then
                DatosTiquete &= Mid(NombreEmpresa.ToString, NDimension + 1, NDimension) & vbNewLine
            End If
            ' The affiliation is the text after the first colon of field 15, or empty when that
            ' field has no colon.
            DatosTiquete &= Left(IDpais.ToString & " " & RifEmpresa.ToString & " AFIL: " & DevStrSecond(AllSales(15), 1), NDimension) & vbNewLine
            DatosTiquete &= Left("TER:" & AllSales(16) & " LOTE:" & AllSales(9) & " REF:" & AllSales(4), NDimension) & vbNewLine
            DatosTiquete &= Left("NRO.CTA:" & AllSales(23), NDimension) & vbNewLine

            DatosTiquete &= Left("FECHA:" & AllSales(12) & " APROB:" & AllSales(8), NDimension) & vbNewLine
            DatosTiquete &= Left("TVR:" & AllSales(19) & " ARQ:" & AllSales(17), NDimension) & vbNewLine
            DatosTiquete &= Left("TC:" & AllSales(18) & " TSI:" & AllSales(22) & " NA:" & AllSales(21), NDimension) & vbNewLine
            DatosTiquete &= Left("AID:" & AllSales(20) & " " & AllSales(25) & " " & AllSales(24), NDimension) & vbNewLine


            ' This number names the file and is printed on the voucher, and it is the number
            ' Imprime_Voucher and Muestra_Voucher take later.
            Dim newNumber As Integer = AumentarNumbers("k"c)


            DatosTiquete &= Left("SEC:" & AllSales(7) & " NRO. DORDABEX:" & newNumber, NDimension) & vbNewLine

            Dim MontoBS As String = ""
            ' Only COMPRA answers get an amount line; any other operation prints field 1 in its
            ' place.
            If AllSales(0) = "COMPRA" Then
                If AllSales(1) = "APROBADO" Then
                    ' Field 13 holds the amount in cents with no separator, e.g. 12345 prints as
                    ' MONTO followed by Mone and 123,45. Fewer than two characters gives Left a
                    ' negative length, which throws and sends the method to the Catch.
                    MontoBS = "MONTO " & Mone.ToString & Left(AllSales(13), Len(AllSales(13)) - 2) & "," & Right(AllSales(13), 2)
                Else
                    MontoBS = "RECHAZADO " & AllSales(1)

                End If

            Else
                MontoBS = AllSales(1)
            End If

            DatosTiquete &= Left(MontoBS, NDimension) & vbNewLine
            DatosTiquete &= Left(AllSales(2), NDimension) & vbNewLine

            ' Only when field 25 is CREDITO is a signature and ID line added.
            If AllSales(25) = "CREDITO" Then DatosTiquete &= Left("Firma:___________________ CI ___________", NDimension) & vbNewLine

            Dim RutaArchivo As String = NewRuta & newNumber & ".txt"
            FileOpen(1, RutaArchivo, OpenMode.Output)
            PrintLine(1, DatosTiquete)
            FileClose(1)

            ' Keeps the first character and skips the second, so a path like C:\... loses its
            ' drive colon.
            Nombre_Archi = Left(RutaArchivo, 1) & Mid(RutaArchivo, 3)
            Return Nombre_Archi


        Catch ex As Exception
            FileClose(1)
            DisminuirNumbers("k"c)
            Return ""
        End Try


    End Function

#End Region

End Class
