' Connects the point-of-sale program to a card and mobile-payment service in two ways. JSON is
' posted to a local service for card, menu and report operations, and token-authenticated JSON is
' posted to a remote API for mobile payments, transfer checks, lot closing and instalment orders.
' Credentials and merchant fields come from a local .dat file or from the pipe-separated text in
' Ndatamerchant; they are held in private fields that ValidarDatosInfParam reloads when Sitefuser
' is empty. Purchase methods check the amount, open a modal form and return NMerchantParam as it
' stands afterwards. Replies are parsed with JavaScriptSerializer or by splitting on commas and
' colons; parsers leave a pipe-separated summary in LocalAnswer, and callers get pipe strings led
' by a status code such as 199 or 201.
Imports System.Drawing.Printing
Imports System.Text
Imports System.Web.Script.Serialization

''' <summary>
''' Clase de Manejo de Pagos SITEF LM Manejados por Terceros
''' </summary>
''' <remarks></remarks>
Public Class Merchan_sitef
    Private PinpadReady As Integer = 0
    ''' <summary>
    ''' Shared scratch result. Each AdministraResultados parser clears it and then writes its
    ''' pipe-separated summary, and callers such as ValidarOtrosMedios and Imprime_ReporteSitef read
    ''' it right after the parse, so any other call in between overwrites it.
    ''' </summary>
    Friend LocalAnswer As String = ""

    ''' <summary>
    ''' Base address for the remote API; Set_PreparaEndPontSitef appends a relative path such as
    ''' sitefAuth/getBusqueda to it to build each remote endpoint.
    ''' </summary>
    Const linkApi As String = "https://api.sitefdevenezuela.com/prod/s4/"
    ''' <summary>
    ''' Linked phone number and receiving-banks text, taken from file fields 5 and 6 or
    ''' Ndatamerchant elements 6 and 7, and passed unchanged to the mobile-payment form and the bank
    ''' selector.
    ''' </summary>
    Dim PhoneNumberVinculed As String = ""
    Dim BancosReciben As String = ""

    ''' <summary>
    ''' User and password sent to the token endpoint. ValidarDatosInfParam treats an empty Sitefuser
    ''' as not loaded and reloads every credential field.
    ''' </summary>
    Dim Sitefuser As String = ""
    Dim SitefPass As String = ""
    ''' <summary>
    ''' Branch id and stall code are copied into every remote JSON body and into the pipe string
    ''' handed to the mobile-payment form.
    ''' </summary>
    Dim Idbranch As String = ""
    Dim CodeStall As String = ""
    Dim Bparamaditt As String = ""


    ''' <summary>
    ''' Fixed gateway number. Concatenated as text it forms part of the config file name, giving
    ''' clmalm115.dat, and it is passed to every form this class opens.
    ''' </summary>
    Const NrumeroPasarellaInterna As Byte = 5

    ''' <summary>
    ''' Last line of the config file without its first character. PreparaVariablesDatos splits it on
    ''' pipes, and ReAsignarVariablePrincipal copies it into Ndatamerchant behind a label field.
    ''' </summary>
    Dim PrincipalDataConf As String = ""
    ''' <summary>
    ''' Inicializar Configuraciones
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function IniciarConf() As Boolean
        ' Clearing Ndatamerchant first means a failed load leaves it empty, so
        ' ValidarDatosInfParam will fall back to the file instead of parsing stale text.
        Ndatamerchant.Length = 0
        ' On success two steps run in order: AbreConfInicial reads the file and fills the
        ' credential fields, then ReAsignarVariablePrincipal rebuilds Ndatamerchant with a leading
        ' label, which shifts every file field one index to the right.
        If AbreConfInicial() Then
            ReAsignarVariablePrincipal()
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Leer Informacion del Pinpad
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function AbreConfInicial() As Boolean
        ' The Byte constant is concatenated as text, so the path is RutaLocal followed by
        ' clmalm115.dat.
        Dim niloRut As String = RutaLocal.ToString() & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        ' A missing file returns False without touching the fields, leaving any credentials
        ' already loaded in place.
        If My.Computer.FileSystem.FileExists(niloRut) = False Then Return False
        Try
            ' File number 1 is a fixed handle also used by CierraConfVpos, Muestra_Voucher and
            ' Save_TiquetePos; opening it while another of these still has it open raises an
            ' error, so these must not be nested.
            FileOpen(1, niloRut, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Dim almx As String
            ' Every line read overwrites PrincipalDataConf, so only the last line of the file
            ' counts. Mid from position 2 drops the leading character that CierraConfVpos writes
            ' as x: the line xU|P|c|B|S|F|K gives U|P|c|B|S|F|K.
            While Not EOF(1)
                almx = LineInput(1)
                PrincipalDataConf = Mid(almx, 2)
            End While
            FileClose(1)

            ' Parsing happens only after the file is closed. An exception while parsing is caught
            ' below and returns False, and fields assigned before the failure keep their new
            ' values.
            PreparaVariablesDatos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Cerrar Configuración Inicial de Pinpad
    ''' </summary>
    ''' <param name="nptovpos"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
        ' Writes the same file that AbreConfInicial reads, replacing its whole content with a
        ' single line.
        Dim niloRut As String = RutaLocal.ToString() & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        Try
            FileOpen(1, niloRut, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            ' The x prefix is the character that AbreConfInicial strips with Mid; nptovpos must
            ' hold the pipe-separated fields that PreparaVariablesDatos reads at indices 0 to 6.
            PrintLine(1, "x" & nptovpos)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Volcado de Datos Principales
    ''' </summary>
    ''' <remarks></remarks>
    Sub ReAsignarVariablePrincipal()
        ' Ndatamerchant becomes a fixed label, a pipe, then the config fields, so config field 0
        ' ends up as element 1 when AsignarVariables splits it.
        Ndatamerchant.Length = 0
        Ndatamerchant.Append("Sistemas DordaBex - Selvitix |" + PrincipalDataConf)
    End Sub
    ''' <summary>
    ''' Validar Configuracion
    ''' </summary>
    ''' <remarks></remarks>
    Sub ValidarDatosInfParam()
        ' Order matters: first the in-memory Ndatamerchant text is parsed, and only if Sitefuser
        ' is still empty is the file read. Once Sitefuser is non-empty neither step runs, so
        ' changed settings are not picked up by later calls.
        If Sitefuser = "" And Ndatamerchant.ToString() <> "" Then AsignarVariables()
        If Sitefuser = "" Then AbreConfInicial()
    End Sub
    ''' <summary>
    ''' Asignación de Variables por Recepción de Parametros
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AsignarVariables()
        ' Expects at least eight pipe-separated elements, indices 0 to 7, where element 0 is the
        ' label added by ReAsignarVariablePrincipal; fewer elements raise an index error that is
        ' not caught here.
        Dim validador() As String = Split(Ndatamerchant.ToString(), "|")
        If validador.Length > 0 Then
            Dim InclusionCredencias As Boolean = False
            ' jchek is the 1-based position of the first semicolon in element 2, or 0 when element
            ' 2 has none.
            Dim jchek As Int16 = Val(InStr(1, validador(2), ";"))
            If jchek > 0 Then InclusionCredencias = False

            If InclusionCredencias Then
                If validador(2) <> "" Then
                    Dim viloCrendcia() As String = Split(validador(2) + ";", ";")
                    Sitefuser = viloCrendcia(0)
                    SitefPass = viloCrendcia(1)
                End If

            Else
                ' With the label at index 0, elements 1 and 2 are user and password, the same
                ' layout PreparaVariablesDatos reads at 0 and 1, shifted by one.
                Sitefuser = validador(1)
                SitefPass = validador(2)

            End If

            ' Elements 4 to 7 here match file fields 3 to 6; element 3, between password and
            ' branch, is not read. Example: L|u|p|x|b|s|f|k sets branch b, stall s, phone f and
            ' banks k.
            Idbranch = validador(4)
            CodeStall = validador(5)

            PhoneNumberVinculed = validador(6)
            BancosReciben = validador(7)

        End If
    End Sub
    ''' <summary>
    ''' Preparar Variables con Datos de Configuracion
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PreparaVariablesDatos()
        ' Reads the raw file layout without the label: 0 user, 1 password, 3 branch, 4 stall code,
        ' 5 phone, 6 receiving banks; field 2 is skipped. Example: a|b|c|d|e|f|g sets user a,
        ' password b, branch d, stall e, phone f, banks g. Fewer than seven fields raise an index
        ' error, which AbreConfInicial catches.
        Dim validador() As String = Split(PrincipalDataConf, "|")
        If validador.Length > 0 Then
            Sitefuser = validador(0)
            SitefPass = validador(1)

            Idbranch = validador(3)
            CodeStall = validador(4)

            PhoneNumberVinculed = validador(5)
            BancosReciben = validador(6)

        End If
    End Sub

    Private Function QuitarConectaraSitef() As Boolean

        Return False
    End Function

    ''' <summary>
    ''' Compra con Tajeta Debito y Credito
    ''' </summary>
    ''' <param name="TiPoCard">Debito o Credito</param>
    ''' <param name="Nmonto">Monto de la Operación</param>
    ''' <param name="Ncedula">Cedula</param>
    ''' <returns>Retorna Datos del Abono</returns>
    ''' <remarks></remarks>
    Friend Function Compra_TarjetaS(ByVal TiPoCard As Int16, ByVal Nmonto As Double, ByVal Ncedula As String, ByVal OrderNumber As String) As String

        ' Zero or negative amounts stop here with a message box and a 199 answer from
        ' PreparaErrAnswer; the caption mentions a minimum of 1, but any value above 0 passes this
        ' check.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nloCI As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(nloCI) = False Then nloCI = ""
        ' Ensures credentials are loaded before the form opens, since the form is given the
        ' gateway number rather than the credential fields.
        ValidarDatosInfParam()

        ' The card form gets the type, id, amount and order number; the fourth argument 0 is what
        ' differs from the void call in AnulaCompra_TarjetaS, which passes 1.
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 0, "", "", "", "", "", OrderNumber, NrumeroPasarellaInterna, 0)
        ' ShowDialog blocks until the form closes; the answer is whatever NMerchantParam holds
        ' afterwards, and this method does not reset NMerchantParam beforehand.
        Tpay_GetDatosCard.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function
    ''' <summary>
    ''' Compra con Tajeta Debito y Credito
    ''' </summary>
    ''' <param name="Nmonto">Monto de la Operación</param>
    ''' <param name="Ncedula">Cedula</param>
    ''' <returns>Retorna Datos del Abono</returns>
    ''' <remarks></remarks>
    Friend Function Compra_BioPago(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal OrderNumber As String) As String

        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nloCI As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(nloCI) = False Then nloCI = ""
        ValidarDatosInfParam()
        ' The card type is fixed at 3 here, where Compra_TarjetaS takes it from the caller; every
        ' other argument to PrepararEspacios is the same.
        Dim TiPoCard As Byte = 3
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 0, "", "", "", "", "", OrderNumber, NrumeroPasarellaInterna, 0)
        Tpay_GetDatosCard.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function
    ''' <summary>
    ''' Compra con Tajeta Debito y Credito Internacional
    ''' </summary>
    ''' <param name="TiPoCard">Debito o Credito</param>
    ''' <param name="Nmonto">Monto de la Operación</param>
    ''' <param name="Ncedula">Cedula</param>
    ''' <returns>Retorna Datos del Abono</returns>
    ''' <remarks></remarks>

    Friend Function Compra_TarjetaSInternacional(ByVal TiPoCard As Int16, ByVal Nmonto As Double, ByVal Ncedula As String, ByVal OrderNumber As String) As String

        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nloCI As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(nloCI) = False Then nloCI = ""
        ValidarDatosInfParam()

        ' The call to PrepararEspacios is the same as in Compra_TarjetaS, so the caller's TiPoCard
        ' is the only input that can set this operation apart.
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 0, "", "", "", "", "", OrderNumber, NrumeroPasarellaInterna, 0)
        Tpay_GetDatosCard.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Anulación Tarjeta Debito y Credito
    ''' </summary>
    ''' <param name="TiPoCard">Condiciona el Tipo de tarjeta de Debito o Credito</param>
    ''' <param name="Nmonto">Monton de la Operación</param>
    ''' <param name="IDDEvol">Nro de Operación a Anular</param>
    ''' <returns>Retorna los Datos del Proceso</returns>
    ''' <remarks></remarks>
    Friend Function AnulaCompra_TarjetaS(ByVal TiPoCard As Int16, ByVal Nmonto As Double, ByVal Ncedula As String, ByVal IDDEvol As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim nloCI As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If IsNumeric(nloCI) = False Then nloCI = ""
        ValidarDatosInfParam()
        ' Differs from the purchase call in two places: 1 instead of 0 in the fourth position, and
        ' the operation number to void in the slot where purchases pass OrderNumber.
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 1, "", "", "", "", "", IDDEvol, NrumeroPasarellaInterna, 0)
        Tpay_GetDatosCard.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Configurar Parámetros SiTef
    ''' </summary>
    ''' <param name="nopcion">(0) SiTef T.Debito/Credito ; (1) SiTef Menu de Transacciones</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Set_PaymentPostSitef(ByVal nopcion As Int16, ByVal aldata As String) As String
        ' Any nopcion outside 0 to 3 keeps this configuration endpoint; 0, 1, 2 and 3 each pick
        ' one of the other local endpoints below.
        Dim linx As String = "http://localhost:5000/api/ConfiguraIntSiTefInterativo"

        If nopcion = 0 Then
            linx = "http://localhost:5000/api/ventaTransaccion"
        ElseIf nopcion = 1 Then
            linx = "http://localhost:5000/api/menuTransaccion"
        ElseIf nopcion = 2 Then
            linx = "http://localhost:5000/api/MercantilPanama"
        ElseIf nopcion = 3 Then
            linx = "http://localhost:5000/api/Biopago"
        End If

        ValidarDatosInfParam()
        ' No bearer token is sent to the local service, and aldata must already be the complete
        ' JSON body.
        Return PostComEnviar(linx, aldata, "")
    End Function

    ''' <summary>
    ''' Establecer Menús SiTef
    ''' </summary>
    ''' <param name="nopcion">(0) ESTADO ; (1) Reporte o (2) Si Tef </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Set_MenusitefX(ByVal nopcion As Int16) As String
        Dim linx As String = "http://localhost:5000/api/menuTransaccion"
        Dim sdxb As New Text.StringBuilder
        sdxb.Length = 0
        ' The label text is converted to Date implicitly using the current culture; text that does
        ' not parse raises an exception that this method does not catch.
        Dim fecax As Date = Main.LblFecaja.Text
        ' nsds is two-digit day, two-digit month, then the last two digits of the year: day 5 of
        ' month 3 gives 0503 followed by the year digits.
        Dim nsds As String = Format(fecax.Day, "00") & Format(fecax.Month, "00") & Right(fecax.Year, 2)
        ' Options differ only in opmenu and doc: 0 uses opmenu 1; 1, 2 and 3 use 2, 5 and 6; 4 and
        ' 5 repeat 5 and 6 with doc FORZADO; 6 and 7 use 11 and 12 with doc totales; 8 and 9 use
        ' 11 and 12 with doc detallado; 10 uses 14. Any other nopcion posts an empty body.
        If nopcion = 0 Then 'Estado
            ' The JSON is built by hand, and numeric fields are sent as quoted strings, for
            ' example "opmenu":"1" and "monto":"0".
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 1 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": """ & 0 & """, ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 1 Then 'Imprimir debito Detallado y Totales
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 2 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": """ & 0 & """, ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 2 Then 'Imprimir Credito Detallado y Totales
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 5 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": """ & 0 & """, ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 3 Then 'Imprimir Creito2 Detallado y Totales
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 6 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": """ & 0 & """, ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 4 Then
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 5 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": ""FORZADO"", ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 5 Then 'Forzado de tarjeta de Credito
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 6 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": ""FORZADO"", ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 6 Then 'Imprimir reportes Credito Totales
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 11 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": ""totales"", ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 7 Then 'Imprimir reportes Credito Totales
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 12 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": ""totales"", ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 8 Then 'Imprimir reportes Detallados
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 11 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": ""detallado"", ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 9 Then 'Imprimir reportes Detallados
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 12 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": ""detallado"", ""fecha"": """ & nsds & """}")
        ElseIf nopcion = 10 Then
            sdxb.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""opmenu"":""" & 14 & """,""tarjeta"": """", ""monto"": """ & 0 & """, ""doc"": """ & 0 & """, ""fecha"": """ & nsds & """}")
        End If

        ValidarDatosInfParam()
        ' Returns the raw body of a 200 reply, Ninguna for other statuses that do not raise, or an
        ' error JSON from PreparaErrorJasonA when the request throws.
        Return PostComEnviar(linx, sdxb.ToString(), "")
    End Function


    ''' <summary>
    ''' Verificar estado en árbol de Sitef
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ChecK_Status_Run() As Boolean
        ValidarDatosInfParam()
        Dim esono As Boolean = False
        Dim numer As String = Set_MenusitefX(0)
        ' Only the exact reply text SITEF ACTIVO counts as active; anything else, including an
        ' error JSON, falls back to a remote token request, so the check passes if either channel
        ' answers.
        If numer = "SITEF ACTIVO" Then
            esono = True
        Else
            esono = ChecK_Status_Run_P2PandMore()

        End If
        Return esono
    End Function

    ''' <summary>
    ''' Actualizar Info de Reglas
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function UpdateTablasSitef_Status() As Boolean

        ValidarDatosInfParam()
        Dim esono As Boolean = False
        ' Option 10 posts opmenu 14, and success needs the exact reply REGLAS ACTUALIZADAS; any
        ' other text, including an error JSON, gives False.
        Dim numer As String = Set_MenusitefX(10)
        If numer = "REGLAS ACTUALIZADAS" Then esono = True

        Return esono
    End Function

    ''' <summary>
    ''' Verificar la Conexión del PinPad
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ProbarPinpad() As Boolean
        Try
            Dim linx As String = "http://localhost:5000/api/verificarPinPad"
            ' Method is not set, so WebRequest uses its default; no request body is written.
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(linx)
            request.ContentType = "application/x-www-form-urlencoded"
            Dim nPartes() As String
            Using response As System.Net.WebResponse = request.GetResponse()
                Dim dataStream As System.IO.Stream = response.GetResponseStream()
                Using reader As New System.IO.StreamReader(dataStream)
                    ' The reply is split on single spaces and its third word is tested, so a reply
                    ' such as PINPAD ESTA CONECTADO. passes, while a different word order or a
                    ' missing trailing period fails.
                    nPartes = Split(reader.ReadToEnd(), " ")
                End Using
            End Using
            Dim conectado As Boolean = False
            If UBound(nPartes) > 1 Then
                If nPartes(2) = "CONECTADO." Then conectado = True
            End If
            Return conectado
        Catch ex As Exception
            ' Any network or read failure, including the local service not running, reports the
            ' pinpad as not connected.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Imprimir Voucher Guardado por Número
    ''' </summary>
    ''' <param name="d3xdnro"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Imprime_Voucher(ByVal d3xdnro As Int32) As String
        ' Zero is rejected before any disk access; other numbers, including negative ones, go on
        ' to the file existence test.
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        ' Vouchers are stored in the user's temp folder under vc_i5, named by number as
        ' Save_TiquetePos writes them when it draws a number: voucher 42 is vc_i5\42.txt.
        Dim rutaVoucher As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i5\" & d3xdnro & ".txt"
        If My.Computer.FileSystem.FileExists(rutaVoucher) = False Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        ' Colons are removed from the path before it is sent, which gives the same form
        ' Save_TiquetePos returns, a drive letter followed directly by a backslash; the four
        ' asterisks and closing pipe match every ReciboAllPos call in this class.
        ReciboAllPos("****" & Replace(rutaVoucher, ":", "") & "|")
        ' The 201 answer does not depend on anything ReciboAllPos returns.
        Return PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")
    End Function

    ''' <summary>
    ''' Imprimir el Ultimo Voucher
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Imprime_VoucherUltimo() As String
        ValidarDatosInfParam()
        ' Option 1 posts opmenu 2 to the local menu endpoint and returns its raw reply.
        Dim vRespuesta As String = Set_MenusitefX(1)
        Dim SubTomes As String = ""
        ' Appending 28 line feeds before turning all of them into pipes gives at least 29 pipes: a
        ' two-line reply A and B becomes A|B followed by 28 pipes.
        Dim nTicket As String = Replace(vRespuesta & StrDup(28, vbLf), vbLf, "|")
        LocalAnswer = nTicket
        ' An empty reply, the Ninguna text from PostComEnviar and an error JSON from
        ' PreparaErrorJasonA count as failure; any other text is treated as ticket content.
        If vRespuesta <> "" And vRespuesta <> "Ninguna" And Not vRespuesta.StartsWith("{""codRespuesta"":") Then
            ' Passing 1 saves it as temp1.txt without drawing a new voucher number, so each such
            ' call overwrites the previous temporary ticket.
            Dim NameaTemp As String = Save_TiquetePos(nTicket, 1)
            ReciboAllPos("****" & NameaTemp & "|")
            SubTomes = "201|" & LocalAnswer
        Else
            SubTomes = "199|" & LocalAnswer
        End If
        Return SubTomes
    End Function

    ''' <summary>
    ''' Mostrar Voucher Guardado por Número
    ''' </summary>
    ''' <param name="d3xdnro"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Muestra_Voucher(ByVal d3xdnro As Int32) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        Dim rutaVoucher As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i5\" & d3xdnro & ".txt"
        If My.Computer.FileSystem.FileExists(rutaVoucher) = False Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        Try
            Dim contenido As String = ""
            Try
                FileOpen(1, rutaVoucher.ToString(), OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
                Dim lineas(6) As String
                While Not EOF(1)
                    ' vbNewLine is added after every line, so the returned text ends with a line
                    ' break.
                    contenido = contenido & LineInput(1) & vbNewLine
                End While
                FileClose(1)
            Catch exLectura As Exception
                Return PreparaErrAnswer(199, "No se encontraron los Datos")
            Finally
                ' A read error returns 199, so a partly read voucher is not returned with 201.
                FileClose(1)
            End Try
            ' The voucher text goes into the fourth pipe field of the answer, after the code 201,
            ' an empty field and TRANSACC.
            Return PreparaErrAnswer(201, contenido)
        Catch ex As Exception
            Return PreparaErrAnswer(199, "No se encontraron los Datos")
        End Try
    End Function

    ''' <summary>
    ''' Imprimir Reportes de SiTef
    ''' </summary>
    ''' <param name="NmenuSend"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Imprime_ReporteSitef(ByVal NmenuSend As Byte) As String
        ValidarDatosInfParam()
        ' NmenuSend goes straight to Set_MenusitefX, so values 0 to 10 choose the opmenu and doc
        ' pairs described there.
        Dim vRespuesta As String = Set_MenusitefX(NmenuSend)
        ' Starts as failure with the raw reply, so a reply that cannot be parsed comes back as 199
        ' followed by that text.
        Dim SubTomes As String = "199|" & vRespuesta
        ' On success AdministraResultados_Reportes has left the ticket text in LocalAnswer, which
        ' is read here before LocalAnswer is overwritten below.
        If AdministraResultados_Reportes(vRespuesta) Then
            Dim nTicket As String = LocalAnswer
            Dim NameaTemp As String = Save_TiquetePos(nTicket, 1)
            ' Unlike the other print calls in this class, the ticket text itself follows the file
            ' name after the pipe.
            ReciboAllPos("****" & NameaTemp & "|" & nTicket)
            SubTomes = "201|" & nTicket
        End If
        ' LocalAnswer ends up holding the same string as the return value.
        LocalAnswer = SubTomes
        Return SubTomes
    End Function

    ''' <summary>
    ''' Procesar Respuesta de Reportes
    ''' </summary>
    ''' <param name="errltexto"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function AdministraResultados_Reportes(ByVal errltexto As String) As Boolean
        ' An empty reply returns False before LocalAnswer is cleared, so a previous value stays in
        ' LocalAnswer in that case.
        If errltexto = "" Then Return False
        LocalAnswer = ""
        Try
            Dim serializer As New JavaScriptSerializer
            ' Expects a JSON object with Ticket and descripcion keys; keys that are absent leave
            ' their properties as Nothing, and JSON that does not parse lands in the Catch and
            ' returns False.
            Dim reporte As reports_response = serializer.Deserialize(Of reports_response)(errltexto)
            Dim isOK As Boolean = False
            Dim nTicket As String = reporte.Ticket
            ' A non-empty Ticket is the only success signal. In Visual Basic a Nothing string
            ' equals an empty one, so a missing Ticket also fails, and descripcion becomes the
            ' message in LocalAnswer.
            If nTicket <> "" Then
                isOK = True
            Else
                Try
                    nTicket = reporte.descripcion
                Catch ex As Exception
                End Try
            End If
            LocalAnswer = nTicket
            Return isOK
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Procesar Respuesta de Tarjetas
    ''' </summary>
    ''' <param name="errltexto"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function AdministraResultados_Cards(ByVal errltexto As String) As Boolean
        LocalAnswer = ""
        If errltexto = "" Then Return False

        Try
            Dim serializer As New JavaScriptSerializer
            Dim contenedor As DataContainerCards = serializer.Deserialize(Of DataContainerCards)(errltexto)
            ' The reply is read as a flat object whose keys map by name onto the
            ' transaction_cards_response properties.
            Dim tarjeta As transaction_cards_response = serializer.Deserialize(Of transaction_cards_response)(errltexto)
            Dim descripciones As String = ""
            Dim Cerro As String = ""
            Dim statux2 As String = "rechazado"
            Dim nResultado As String = ""
            Try
                ' ToLower on a missing resultado throws; the Catch leaves nResultado empty, which
                ' then counts as rejected.
                nResultado = tarjeta.resultado.ToLower()
            Catch ex As Exception
            End Try
            Dim nBanco As String = tarjeta.BancoAdquiriente
            Dim nFecha As String = tarjeta.Fecha
            Dim nLote As String = tarjeta.Lote
            Dim nMonto As String = tarjeta.Monto
            Dim nAutor As String = tarjeta.NrAutor
            Dim nOperac As String = tarjeta.NrOperac
            Dim nTarjeta As String = tarjeta.NumeroTarjeta
            Dim nTicket As String = tarjeta.Ticket
            Dim nTipoTarjeta As String = tarjeta.TipoTarjeta
            Dim isOK As Boolean = False
            ' Only the exact text transaccion aprobada, in any letter case, is approved; every
            ' other result shows descripcion in a message box titled with codigo.
            If nResultado.Equals("transaccion aprobada") Then
                statux2 = "approved"
                isOK = True
            Else
                descripciones = tarjeta.descripcion
                Cerro = tarjeta.codigo
                MsgBox(descripciones, MsgBoxStyle.Exclamation, "Error " & Cerro)
            End If
            ' The check is needed because Replace on Nothing would throw; the SELECCIONADO: prefix
            ' is removed and the rest trimmed, so SELECCIONADO: DEBITO becomes DEBITO.
            If nTipoTarjeta <> Nothing Then nTipoTarjeta = nTipoTarjeta.Replace("SELECCIONADO:", "").Trim()
            ' A non-numeric acquirer bank value is blanked, so a name such as BANCO becomes empty
            ' while 123 is kept.
            If IsNumeric(nBanco) = False Then nBanco = ""

            ' Sixteen pipe fields: 0 approved or rechazado, 1 operation, 2 lot, 3 card, 4
            ' authorization, 5 date, 6 amount, 7 bank, 8 description, 10 ticket, 11 card type;
            ' fields 9 and 12 to 15 are empty.
            LocalAnswer = statux2 & "|" & nOperac & "|" & nLote & "|" & nTarjeta & "|" & nAutor & "|" & nFecha & "|" & nMonto & "|" & nBanco & "|" & descripciones & "|" & "" & "|" & nTicket & "|" & nTipoTarjeta & "|" & "" & "|" & "" & "|" & "" & "|" & ""

            Return isOK

        Catch ex As Exception
            ' Any parse failure shows the exception text and falls through to False, leaving
            ' LocalAnswer empty.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al procesar Datos")

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Procesar Respuesta de Tarjetas en Texto
    ''' </summary>
    ''' <param name="errltexto"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function AdministraResultadosCardOLD(ByVal errltexto As String) As Boolean
        ' Line feeds and semicolons both become separators, and 28 padding separators give at
        ' least 29 elements, so indices 0 to 27 below are in range even for a one-line reply.
        Dim subsalArray() As String = Split(Replace(errltexto & StrDup(28, vbLf), vbLf, ";"), ";")
        ' For an empty reply element 1 becomes Sin Datos, so LocalAnswer carries that text even
        ' though the method then shows a message and returns False.
        If errltexto = "" Then subsalArray(1) = "Sin Datos"
        ' LocalAnswer always receives the first 28 trimmed elements joined by pipes, before any
        ' success test is made.
        LocalAnswer = subsalArray(0).Trim() & "|" & subsalArray(1).Trim() & "|" & subsalArray(2).Trim() & "|" & subsalArray(3).Trim() & "|" & subsalArray(4).Trim() & "|" & subsalArray(5).Trim() & "|" & subsalArray(6).Trim() & "|" & subsalArray(7).Trim() & "|" & subsalArray(8).Trim() & "|" & subsalArray(9).Trim() & "|" &
            subsalArray(10).Trim() & "|" & subsalArray(11).Trim() & "|" & subsalArray(12).Trim() & "|" & subsalArray(13).Trim() & "|" & subsalArray(14).Trim() & "|" & subsalArray(15).Trim() & "|" & subsalArray(16).Trim() & "|" & subsalArray(17).Trim() & "|" & subsalArray(18).Trim() & "|" & subsalArray(19).Trim() & "|" &
            subsalArray(20).Trim() & "|" & subsalArray(21).Trim() & "|" & subsalArray(22).Trim() & "|" & subsalArray(23).Trim() & "|" & subsalArray(24).Trim() & "|" & subsalArray(25).Trim() & "|" & subsalArray(26).Trim() & "|" & subsalArray(27).Trim()

        If errltexto <> "" Then
            Dim isOK As Boolean = False
            If UBound(subsalArray) > 0 Then
                Dim nrefer As String = ""
                Dim citd As Int32
                Dim encontrado As Boolean = False
                ' Scans for the first line containing Nr Operac. or REF; finding either one is the
                ' only way this method returns True.
                For citd = 0 To UBound(subsalArray)
                    Dim lineaAct As String = Trim(subsalArray(citd))
                    If lineaAct <> "" Then
                        Dim posOperac As Int32 = InStrRev(lineaAct, "Nr Operac.")
                        Dim posRef As Int32 = InStrRev(lineaAct, "REF")
                        If posOperac > 0 Then
                            encontrado = True
                            ' For Nr Operac. the value is read from the next element, starting at
                            ' the column where the label began on this line; the padding ensures
                            ' the next element exists.
                            nrefer = Mid(Trim(subsalArray(citd + 1)), posOperac)
                            Exit For
                        End If
                        If posRef > 0 Then
                            encontrado = True
                            nrefer = Mid(Trim(subsalArray(citd)), posRef)
                            ' For REF the text from REF onward loses its REF: label and keeps
                            ' seven characters: REF:1234567890 gives 1234567.
                            nrefer = Trim(Left(Replace(nrefer, "REF:", ""), 7))
                            Exit For
                        End If
                    End If
                Next
                If Not encontrado Then
                    errltexto = ""
                    For citd = 0 To UBound(subsalArray)
                        Dim lineaErr As String = Trim(subsalArray(citd))
                        If lineaErr <> "" Then
                            If InStrRev(lineaErr, "CLAVE") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "TARJETA") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "SALDO") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "NEGADA") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "ERROR") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "FALLA") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "INVALIDA") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "INVALIDO") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "INCORRECTO") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                            If InStrRev(lineaErr, "EXCEDIDO") > 0 Then
                                errltexto = lineaErr
                                Exit For
                            End If
                        End If
                    Next
                    If errltexto = "" Then errltexto = "Ha ocurrido un error no documentado con el proceso"
                End If
                If encontrado Then isOK = True
            End If
            If isOK Then
                Return True
            Else
                Dim causa As String = "Causa: " & errltexto
                Return False
            End If
        Else
            ' An empty reply shows a message instead of being parsed.
            MsgBox("Sin Datos procesados", MsgBoxStyle.Exclamation, "Sin Resultados")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Obtener el Token de Conexión P2P
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConectarP2P_Sitef() As String
        ' Posts the stored user and password as JSON to the token endpoint. The token returned is
        ' what every call through Set_PreparaEndPontSitef sends as Authorization, and its
        ' GenerarMD5 value goes into those request bodies.
        Dim linx As String = "https://api.sitefdevenezuela.com/prod/s4/sitef/apiToken"
        Dim sdxb As New Text.StringBuilder
        sdxb.Clear()
        sdxb.Append("{""username"":""" & Sitefuser & """,""password"":""" & SitefPass & """}")
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(linx)
        request.Method = "POST"
        request.ContentType = "application/json"
        Dim codificador As New System.Text.UTF8Encoding()
        Dim datos As Byte() = codificador.GetBytes(sdxb.ToString())
        Try
            Using stream As System.IO.Stream = request.GetRequestStream()
                stream.Write(datos, 0, datos.Length)
            End Using
            Dim respuesta As String = ""
            Using response As System.Net.WebResponse = request.GetResponse()
                Dim codEstado As Int32 = CType(response, System.Net.HttpWebResponse).StatusCode
                ' Error statuses make GetResponse throw and land in the Catch; other non-200
                ' statuses leave respuesta empty, so the code check below fails and an empty
                ' string is returned.
                If codEstado = 200 Then
                    Using reader As New System.IO.StreamReader(response.GetResponseStream())
                        respuesta = reader.ReadToEnd()
                    End Using
                End If
            End Using
            ' Braces are removed and the text split on commas, with 20 padding commas so elements
            ' 0 and 3 exist. Reading is positional: the status code must be the first pair and the
            ' token the fourth, and a comma inside any value shifts the pairs.
            Dim subsalArray() As String = Split(Replace(Replace(respuesta & StrDup(20, ","), "{", ""), "}", ""), ",")
            If UBound(subsalArray) > 0 Then
                ' DevStrSecond keeps the text between the first and second colon of the pair and
                ' Val reads its leading digits, so "code":200 gives 200.
                Dim CodeResp As Int32 = Val(Replace(DevStrSecond(subsalArray(0), 1), """", ""))
                ' For {"a":200,"b":1,"c":2,"d":"xyz"}, pair 0 gives 200 and pair 3 gives xyz. When
                ' the code is anything other than 200, "" is returned.
                If CodeResp = 200 Then
                    respuesta = Replace(DevStrSecond(subsalArray(3), 1), """", "")
                Else
                    respuesta = ""
                End If
            End If
            Return respuesta
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Clases de Respuestas 
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Data
        Public Property processing_date As String
        Public Property marcada As String
        ''' <summary>
        ''' The parsers read integratorId from this block only as a presence check; a missing block
        ''' shows a credentials message but parsing continues.
        ''' </summary>
        Public Property merchant_identify As MerchantIdentify
        ''' <summary>
        ''' A Nothing error_list is how the parsers recognise a reply without errors; when the list
        ''' is present only its first item is read.
        ''' </summary>
        Public Property error_list As List(Of ErrorItem) 'para Zelle
        Public Property transaction_list As List(Of transaction_list) 'Para Zelle
        ''' <summary>
        ''' A dictionary, unlike the transaction_c2p_response class, also holds keys such as
        ''' invoice_amount, amount_usd, financed_amount and rate that AdministraResultadoCashea
        ''' reads; a lookup of a missing key throws.
        ''' </summary>
        Public Property transaction_c2p_response As Dictionary(Of String, Object)  'para C2P

    End Class

    Public Class MerchantIdentify
        Public Property integratorId As Integer
        Public Property merchantId As Integer
        Public Property terminalId As String
    End Class

    Public Class ErrorItem
        Public Property error_code As String
        Public Property description As String
    End Class

    Public Class transaction_c2p_response 'para C2P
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

    ''' <summary>
    ''' Item type of Data.transaction_list; the parsers read only the first item, and its presence
    ''' is what marks a transaction as found.
    ''' </summary>
    Public Class transaction_list 'Para Zelle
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
    ''' <summary>
    ''' Flat card reply read by AdministraResultados_Cards; JSON keys are mapped onto these
    ''' properties by name.
    ''' </summary>
    Public Class transaction_cards_response 'Para las Tarjetas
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
    ''' <summary>
    ''' Report reply: a non-empty Ticket means success, otherwise descripcion is used as the
    ''' message.
    ''' </summary>
    Public Class reports_response 'Para Los Reportes de Sitef
        ' Propiedades que coinciden con las claves en el JSON
        Public Property Ticket As String
        Public Property descripcion As String

    End Class

    ''' <summary>
    ''' Top level of remote replies. AdministraResultadosP2P, AdministraResultadosZelle and
    ''' AdministraResultadoCashea read everything under data, so a reply without it first shows the
    ''' credentials message and then fails into their outer Catch.
    ''' </summary>
    Public Class DataContainer
        Public Property data As Data
    End Class

    ''' <summary>
    ''' Verificar el Estado del P2P antes de Pagos
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ChecK_Status_Run_P2PandMore() As Boolean
        ValidarDatosInfParam()
        Dim esono As Boolean = False
        ' Any non-empty token counts as reachable; the token itself is discarded, so each payment
        ' method requests its own.
        If ConectarP2P_Sitef() <> "" Then esono = True
        Return esono
    End Function

    ''' <summary>
    ''' Establecer la Comunicacion Final al SiTef
    ''' </summary>
    ''' <param name="aldata"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Set_PreparaEndPontSitef(ByVal aldata As String, ByVal BearerTokenstr As String, ByVal ParameytroExtra As String) As String
        ' ParameytroExtra is the relative path, for example sitefAuth/getHistoryByStall; the token
        ' is added to the Authorization header exactly as given, with no prefix added here.
        Dim linx As String = linkApi & ParameytroExtra

        Return PostComEnviar(linx, aldata, BearerTokenstr)
    End Function


    ''' <summary>
    ''' Realizar Compra Pago Movil sobre la Data Sitef
    ''' </summary>
    ''' <param name="Nmonto"></param>
    ''' <param name="Ncedula"></param>
    ''' <param name="VoperadorCaja"></param>
    ''' <param name="MontoDonativo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Compra_PagoMovil(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        ValidarDatosInfParam()
        ' A fresh token is requested for each payment, and without one the form is not opened.
        Dim visu As String = ConectarP2P_Sitef()
        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If

        ' saldo packs user, token, branch and stall into one pipe string for the form: user u,
        ' token t, branch b and stall s give u|t|b|s.
        Dim saldo As String = Sitefuser & "|" & visu & "|" & Idbranch & "|" & CodeStall

        ' The third argument selects the operation: 1 here, 4 in Compra_TransferenciaBank, 5 in
        ' Compra_C2P, 6 in Compra_Zelle and 2 in Cambio_customer; phone and banks come from the
        ' loaded configuration.
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 1, saldo, "", "", PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Verificación del Pago por Transferencia
    ''' </summary>
    ''' <param name="Nmonto"></param>
    ''' <param name="Ncedula"></param>
    ''' <param name="VoperadorCaja"></param>
    ''' <param name="MontoDonativo"></param>
    ''' <param name="Ndescribe"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Compra_TransferenciaBank(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        ValidarDatosInfParam()
        Dim visu As String = ConectarP2P_Sitef()
        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If

        Dim saldo As String = Sitefuser & "|" & visu & "|" & Idbranch & "|" & CodeStall

        ' Same flow as Compra_PagoMovil, with operation number 4 in the call to PrepararEspacio.
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 4, saldo, "", "", PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Verificación de C2P
    ''' </summary>
    ''' <param name="Nmonto"></param>
    ''' <param name="Ncedula"></param>
    ''' <param name="VoperadorCaja"></param>
    ''' <param name="MontoDonativo"></param>
    ''' <param name="Ndescribe"></param>
    ''' <param name="NrodeOrden"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Compra_C2P(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String, ByVal NrodeOrden As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        ValidarDatosInfParam()
        Dim visu As String = ConectarP2P_Sitef()
        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If

        Dim saldo As String = Sitefuser & "|" & visu & "|" & Idbranch & "|" & CodeStall

        ' NrodeOrden goes into the slot that Compra_PagoMovil leaves empty.
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 5, saldo, "", "", PhoneNumberVinculed, NrodeOrden, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Verificar Compra por Zelle
    ''' </summary>
    ''' <param name="Nmonto"></param>
    ''' <param name="Ncedula"></param>
    ''' <param name="VoperadorCaja"></param>
    ''' <param name="MontoDonativo"></param>
    ''' <param name="Ndescribe"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Compra_Zelle(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        ValidarDatosInfParam()
        Dim visu As String = ConectarP2P_Sitef()
        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If

        Dim saldo As String = Sitefuser & "|" & visu & "|" & Idbranch & "|" & CodeStall

        ' No receiving banks are passed here, unlike the other form-based payments in this class.
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 6, saldo, "", "", PhoneNumberVinculed, "", "", NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Pago Movil Dual
    ''' </summary>
    ''' <param name="Nmonto"></param>
    ''' <param name="Ncedula"></param>
    ''' <param name="TipoMOnedal"></param>
    ''' <param name="Detallestr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function HacerCambioPagoMovil(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMOnedal As String, ByVal Detallestr As String, ByVal RecibosioNO As Boolean, ByVal nropedidofactura As String) As Boolean
        Dim nloRecibo As String = ""
        Dim nChekError As Boolean = False

        ' "Cons" plus a 24-hour HHmmss time plus the register date without slashes. Time 03:25:09
        ' gives "Cons032509…", and 15:25:09 gives "Cons152509…".
        Dim Idcomprodu As String = "Cons" & Replace(Format(TimeOfDay(), "HH:mm:ss"), ":", "") & Replace(Main.LblFecaja.Text, "/", "")

        ' A pedido of "0" is replaced by the generated Cons id, so two calls in the same second on
        ' the same register date produce the same id.
        If nropedidofactura = "0" Then nropedidofactura = Idcomprodu
        ' Cambio_customer opens the form with operation 2 and returns its pipe answer, or a 199
        ' answer from PreparaErrAnswer for a bad amount or missing token.
        Dim NdatComprop As String = Cambio_customer(Nmonto, Ncedula, TipoMOnedal, nropedidofactura)

        Dim subsalArray() As String = Split(NdatComprop, "|")

        Dim nellamex As String = "", NumReferencia As String = "", statux As String = "Por Aprobar", Cereal As String = ""
        Dim nloChekResultado As Boolean = False
        ' A 201 first field is success; the reference is read from field 9 with its Referencia:
        ' label removed, so Referencia: 123456 gives 123456. A success answer with fewer than ten
        ' fields raises an index error.
        If subsalArray(0) = "201" Then
            nellamex = "Cambio Pago Movil"
            NumReferencia = subsalArray(9).Replace("Referencia: ", "")
            statux = "Aprobado"
            Cereal = subsalArray(1)
            nloChekResultado = True

        Else
            Dim nerr As String = "Error de datos, No se ha recibido Información del Proceso"
            Dim Ronda As Int32 = UBound(subsalArray)
            ' On failure each field after the code that is not empty after trimming and removing
            ' quotes becomes a line of the message: a PreparaErrAnswer string for Monto Incorrecto
            ' lists TRANSACC, Monto Incorrecto and three 0 fields.
            If Ronda > 1 Then
                For NroneusGens = 1 To Ronda
                    Dim posUnitar As String = Replace(subsalArray(NroneusGens).Trim(), """", "")
                    If posUnitar <> Nothing Then
                        nerr += posUnitar & vbNewLine

                    End If
                Next
                nerr += ""
            End If

            MsgBox(nerr, MsgBoxStyle.Exclamation, "Error al procesar")

            Cereal = ""
            nChekError = True
        End If
        ' Only the 201 path returns True.
        Return nloChekResultado
    End Function

    ''' <summary>
    ''' Realizar Compra Pago Movil en SiTef
    ''' </summary>
    ''' <param name="Nmonto"></param>
    ''' <param name="Ncedula"></param>
    ''' <param name="TipoMoneda"></param>
    ''' <param name="Nropedidofactura"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Cambio_customer(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMoneda As String, ByVal Nropedidofactura As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim newnmon As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")

        Dim nloCI As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ValidarDatosInfParam()
        Dim visu As String = ConectarP2P_Sitef()

        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If

        Dim saldo As String = Sitefuser & "|" & visu & "|" & Idbranch & "|" & CodeStall

        ' Operation 2 with Nropedidofactura as the order, which HacerCambioPagoMovil fills with
        ' its generated id when it receives "0".
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 2, saldo, "", "", PhoneNumberVinculed, Nropedidofactura, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Imprimir Reporte de Pago Movil
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Imprime_ReporteSitefMovil() As String
        ValidarDatosInfParam()
        Dim visu As String = ConectarP2P_Sitef()
        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If
        ' Start and end are both the register date, so the history covers that single day, sent as
        ' year, two-digit month and two-digit day joined by dashes.
        Dim fech0 As Date = Main.LblFecaja.Text
        Dim fec2 As Date = Main.LblFecaja.Text
        Dim nsds0 As String = fech0.Year & "-" & Format(fech0.Month, "00") & "-" & Format(fech0.Day, "00")
        Dim nsds1 As String = fec2.Year & "-" & Format(fec2.Month, "00") & "-" & Format(fec2.Day, "00")

        Dim plusval As New Correo
        ' The body carries the GenerarMD5 value of the token, while the token itself goes in the
        ' Authorization header.
        Dim plushash As String = plusval.GenerarMD5(visu)
        Dim sdxb As New Text.StringBuilder
        sdxb.Clear()

        sdxb.Append("{""username"":""" & Sitefuser & """,""token"":""" & plushash & """,""trxDateIni"":""" & nsds0 & """,""idBranch"":""" & Idbranch & """,""code"":""" & CodeStall & """,""trxDateEnd"":""" & nsds1 & """}")

        Dim vFeftestec As String = Set_PreparaEndPontSitef(sdxb.ToString(), visu, "sitefAuth/getHistoryByStall")
        ' Braces are removed and the reply split on commas with 33 padding commas; element 0 holds
        ' the status pair and elements 3 onward are printed.
        Dim subsalArray() As String = Split(Replace(Replace(vFeftestec & StrDup(33, ","), "{", ""), "}", ""), ",")

        ' CodeResp is the text after the first colon of the first pair with quotes removed and
        ' trimmed; only 200 is success here, while Cierre_LoteMovil also accepts 204.
        Dim CodeResp As String = Trim(Replace(DevStrSecond(subsalArray(0), 1), """", ""))
        Dim SubTomes As String = ""
        ' LocalAnswer is the whole reply with braces removed and commas turned into pipes, padding
        ' included, so {"a":1} becomes "a":1 followed by 33 pipes.
        LocalAnswer = Replace(Replace(Replace(vFeftestec & StrDup(33, ","), "{", ""), "}", ""), ",", "|")

        If CodeResp = "200" Then 'GOOD JOB
            Dim nesuntresas As String = ""
            ' Each non-empty element from index 3 becomes a ticket line with quotes removed, so
            ' "fecha":"x" prints as fecha:x; elements 1 and 2 are left out.
            For citd As Int32 = 3 To UBound(subsalArray)
                If Trim(subsalArray(citd)) <> "" Then
                    nesuntresas &= Replace(subsalArray(citd), """", "") & vbLf
                End If
            Next
            ' Saved as temp1.txt without drawing a voucher number, then sent to ReciboAllPos with
            ' the usual asterisk prefix.
            Dim NameaTemp As String = Save_TiquetePos(nesuntresas, 1)
            ReciboAllPos("****" & NameaTemp & "|")
            SubTomes = "201|" & LocalAnswer
        Else
            SubTomes = "199|" & LocalAnswer
        End If

        Return SubTomes
    End Function

    ''' <summary>
    ''' Cerrar el Lote Movil Actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Cierre_LoteMovil() As String

        ValidarDatosInfParam()
        'SELECCION DEL MENU
        BankListSelection.PreparaEspacios(NrumeroPasarellaInterna, BancosReciben, "Seleccione el Banco")
        ' The bank selector is modal; its choice is read afterwards from the first four characters
        ' of NMerchantParam.
        BankListSelection.ShowDialog()
        Dim nselect As Integer = 0
        ' Val stops at the first character that is not a digit, so 0007X gives 7 and text starting
        ' with a letter gives 0.
        If NMerchantParam.ToString <> "" Then nselect = Val(Left(NMerchantParam.ToString, 4))
        ' NMerchantParam and LocalAnswer are cleared right after reading, so the selection text
        ' does not appear in later results.
        NMerchantParam.Length = 0
        LocalAnswer = ""
        ' An empty or cancelled selection gives 0 and stops here without sending the close request.
        If nselect = 0 Then Return PreparaErrAnswer(199, "Operación Cancelada")
        ' The token is requested only after a bank has been chosen.
        Dim visu As String = ConectarP2P_Sitef()
        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If


        Dim plusval As New Correo
        Dim plushash As String = plusval.GenerarMD5(visu)
        Dim sdxb As New Text.StringBuilder
        sdxb.Clear()
        ' nselect is already an Integer, so adquiriente carries the number without leading zeros,
        ' for example 7 rather than 0007.
        sdxb.Append("{""username"":""" & Sitefuser & """,""token"":""" & plushash & """,""idBranch"":""" & Idbranch & """,""adquiriente"":""" & Val(nselect) & """,""codeStall"":""" & CodeStall & """}")

        Dim vFeftestec As String = Set_PreparaEndPontSitef(sdxb.ToString(), visu, "sitefAuth/getCloseByStallSitef")
        Dim subsalArray() As String = Split(Replace(Replace(vFeftestec & StrDup(33, ","), "{", ""), "}", ""), ",")

        Dim CodeResp As String = Trim(Replace(DevStrSecond(subsalArray(0), 1), """", ""))
        Dim SubTomes As String = ""

        LocalAnswer = Replace(Replace(Replace(vFeftestec & StrDup(33, ","), "{", ""), "}", ""), ",", "|")



        ' Both 200 and 204 count as a closed lot and print the pairs from index 3 onward as a
        ' ticket; any other code returns 199 with the flattened reply.
        If CodeResp = "200" Or CodeResp = "204" Then 'GOOD JOB
            Dim nesuntresas As String = ""
            For citd As Int32 = 3 To UBound(subsalArray)
                If Trim(subsalArray(citd)) <> "" Then
                    nesuntresas &= Replace(subsalArray(citd), """", "") & vbLf
                End If
            Next
            Dim NameaTemp As String = Save_TiquetePos(nesuntresas, 1)
            ReciboAllPos("****" & NameaTemp & "|")
            SubTomes = "201|" & LocalAnswer
        Else
            SubTomes = "199|" & LocalAnswer
        End If

        Return SubTomes
    End Function

    ''' <summary>
    ''' Reads either the C2P dictionary or the first transaction_list item of a search reply,
    ''' decides the status, shows a message box for errors and leaves a 16-field pipe summary in
    ''' LocalAnswer.
    ''' </summary>
    Friend Function AdministraResultadosP2P(ByVal NkeyK As Byte, ByVal errltexto As String) As Boolean

        LocalAnswer = ""
        If errltexto = "" Then Return False

        Try
            Dim serializer As New JavaScriptSerializer
            ' Deserializar el JSON en DataContainer
            Dim contenedor As DataContainer = serializer.Deserialize(Of DataContainer)(errltexto)

            Dim integratorId As Integer = 0
            Try
                ' integratorId is read only as a presence check; a missing block shows a message
                ' and parsing continues.
                integratorId = contenedor.data.merchant_identify.integratorId
            Catch ex As Exception
                MsgBox("Error de Datos de configuración de Credenciales", MsgBoxStyle.Exclamation, "Error de ID por Credenciales")
            End Try

            Dim error_list As Boolean = False
            ' The flag named error_list is True when the reply has no error list, which selects
            ' the success branch below.
            If IsNothing(contenedor.data.error_list) Then error_list = True
            Dim ischekt As Boolean = False

            Dim resultexists As Boolean = False
            Dim ProcesingDate As String = contenedor.data.processing_date
            Dim statux2 As String = ""
            Dim Tipotr As String = ""
            Dim methodPagosel As String = ""
            Dim indicelito As String = ""
            Dim nrodeRef As String = ""
            Dim nroinvoice As String = ""
            Dim amountP2P As String = ""
            Dim currencyr As String = ""
            Dim descripciones As String = ""
            Dim Cerro As String = ""
            Dim CodError As String = ""
            Dim nMarcada As String = ""
            If error_list Then
                If IsNothing(contenedor.data.transaction_list) = False Then resultexists = True
                ' Both shapes can be read; when both exist, transaction_list is read second and
                ' its values replace the C2P ones, including the status.
                If IsNothing(contenedor.data.transaction_c2p_response) = False Then ischekt = True
                If ischekt Then
                    ' Dictionary lookups throw for a missing key, which the outer Catch turns into
                    ' a message box and False.
                    ProcesingDate = contenedor.data.transaction_c2p_response("processing_date")
                    statux2 = contenedor.data.transaction_c2p_response("trx_status")
                    Tipotr = contenedor.data.transaction_c2p_response("trx_type")
                    methodPagosel = contenedor.data.transaction_c2p_response("payment_method")
                    nrodeRef = contenedor.data.transaction_c2p_response("payment_reference")
                    amountP2P = contenedor.data.transaction_c2p_response("amount")
                    currencyr = contenedor.data.transaction_c2p_response("currency")
                    nroinvoice = contenedor.data.transaction_c2p_response("invoice_number")
                    Cerro = contenedor.data.transaction_c2p_response("authorization_code")
                End If
                If resultexists Then
                    nMarcada = contenedor.data.marcada
                    ProcesingDate = contenedor.data.transaction_list.Item(0).trx_date
                    Tipotr = contenedor.data.transaction_list.Item(0).trx_type
                    Cerro = contenedor.data.transaction_list.Item(0).authorization_code
                    nrodeRef = contenedor.data.transaction_list.Item(0).payment_reference
                    nroinvoice = contenedor.data.transaction_list.Item(0).invoice_number
                    methodPagosel = contenedor.data.transaction_list.Item(0).payment_method
                    indicelito = contenedor.data.transaction_list.Item(0).destination_bank_id
                    amountP2P = contenedor.data.transaction_list.Item(0).amount
                    currencyr = contenedor.data.transaction_list.Item(0).currency
                    ' Only the value marcada approves; any other value, including a missing one,
                    ' sets verified, shows the already-validated message and is not approved.
                    If nMarcada = "marcada" Then
                        statux2 = "approved"

                    Else
                        statux2 = "verified"
                        descripciones = "Ya fue marcada esta referencia como validada previamente"
                        MsgBox(descripciones, MsgBoxStyle.Exclamation, "Referencia ya verificada")

                    End If

                End If

            Else
                ' Only the first error item is shown and reported, and the status becomes
                ' Rechazado.
                descripciones = contenedor.data.error_list.Item(0).description
                CodError = contenedor.data.error_list.Item(0).error_code
                statux2 = "Rechazado"
                MsgBox(descripciones, MsgBoxStyle.Exclamation, "Error " & CodError)
            End If

            Dim isOK As Boolean = False
            ' isOK depends only on the exact text approved, so a C2P-only reply is approved only
            ' when its trx_status is exactly approved.
            If statux2 = "approved" Then isOK = True

            ' Sixteen fields: 0 status, 2 reference, 3 type, 4 invoice, 5 method, 6 authorization,
            ' 10 date, 11 amount, 12 currency, 13 destination bank, 14 description; fields 1, 7,
            ' 8, 9 and 15 are empty.
            LocalAnswer = statux2 & "|" & "" & "|" & nrodeRef & "|" & Tipotr & "|" & nroinvoice & "|" & methodPagosel & "|" & Cerro & "|" & "" & "|" & "" & "|" & "" & "|" & ProcesingDate & "|" & amountP2P & "|" & currencyr & "|" & indicelito & "|" & descripciones & "|" & ""

            Return isOK

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al procesar Datos")

        End Try
        Return False


    End Function
    ''' <summary>
    ''' Searches the remote API for a payment by reference, amount and date, and returns a
    ''' receipt-style pipe string that is also left in NMerchantParam.
    ''' </summary>
    Friend Function ValidarOtrosMedios(ByVal Nmonto As Double, NfechaTr As String, nref As String) As String
        ValidarDatosInfParam()
        Dim visu As String = ConectarP2P_Sitef()
        If visu = "" Then
            MsgBox("¡Imposible validar las credenciales de conexión!", MsgBoxStyle.Exclamation, "Error de credenciales")
            Return PreparaErrAnswer(199, "Error de credenciales")
        End If

        ' Decimal.Parse uses the current culture, and a format exception here is not caught in
        ' this method.
        Dim newnmon As Decimal = Decimal.Parse(My_Formati(Nmonto, DecTot, 0))
        Dim nloRecibo As String = PreparaErrAnswer(199, "Error No definido")
        Dim nchekResult As Boolean

        ' NfechaTr is converted to Date implicitly; trxDate is then sent as year, two-digit month
        ' and two-digit day joined by dashes.
        Dim indsc As Date = NfechaTr

        Dim sdxb As New Text.StringBuilder
        Dim plusval As New Correo
        Dim plushash As String = plusval.GenerarMD5(visu)
        sdxb.Clear()

        ' The amount goes through PrepararMontosDBLparaDB; reference, amount and date come from
        ' the caller, while user, hash, branch and stall come from the loaded configuration.
        sdxb.Append("{""username"":""" & Sitefuser & """,""token"":""" & plushash & """,""idBranch"":""" & Idbranch & """,""codeStall"":""" & CodeStall & """,""amount"":""" & PrepararMontosDBLparaDB(newnmon) & """,""telefonoDebito"":""5800000000000"",""destinationMobileNumber"":""5800000000000"",""paymentReference"":""" + nref + """,""trxDate"":""" & indsc.Year & "-" & Format(indsc.Month, "00") & "-" & Format(indsc.Day, "00") & """}")

        Dim volSitef As String = Set_PreparaEndPontSitef(sdxb.ToString(), visu, "sitefAuth/getBusqueda")

        Dim EstatusResp As String = "199|"
        Dim ChekResults As Boolean = False
        ' The parser leaves its 16-field summary in LocalAnswer, which the receipt below reads.
        If AdministraResultadosP2P(0, volSitef) Then
            EstatusResp = "201|"
            ChekResults = True
        Else
            EstatusResp = "199|"
            ChekResults = False
        End If

        If ChekResults Then
            Dim salvadita As String = LocalAnswer
            Dim saldin() As String = Split(LocalAnswer, "|")
            ' With more than twelve fields the summary is reshaped into receipt lines: three
            ' header lines, then fields 0, 3, 7, 11 and 12 with quotes removed, then 25 empty
            ' pipes.
            If UBound(saldin) > 11 Then
                salvadita = StrDup(26, "=") & "|"
                salvadita &= "  SITEF de Venezuela" & "|"
                salvadita &= StrDup(26, "=") & "|"
                salvadita &= Replace(saldin(0), """", "") & "|"
                salvadita &= Replace(saldin(3), """", "") & "|"
                salvadita &= Replace(saldin(7), """", "") & "|"
                salvadita &= Replace(saldin(11), """", "") & "|"
                salvadita &= Replace(saldin(12), """", "") & "|"
                salvadita &= StrDup(25, "|")

            End If
            Dim NLast As String = "OTROS PAGOS|" & salvadita
            Dim nLastDox As String = ""
            ' Final layout is an empty field, OTROS PAGOS, then the receipt, so a success answer
            ' begins 201||OTROS PAGOS| followed by a line of equals signs.
            LocalAnswer = nLastDox & "|" & NLast

        End If

        ' On failure LocalAnswer still holds whatever the parser left, which may be empty, and is
        ' returned after 199|.
        nloRecibo = EstatusResp & LocalAnswer
        NMerchantParam.Length = 0
        NMerchantParam.Append(nloRecibo)
        ValidarDatosInfParam()
        Return NMerchantParam.ToString()
    End Function

    ''' <summary>
    ''' Probar La capacidad y conectividad de zelle con Sitef
    ''' </summary>
    ''' <param name="NkeyK"></param>
    ''' <param name="errltexto"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function AdministraResultadosZelle(ByVal NkeyK As Byte, ByVal errltexto As String) As Boolean

        LocalAnswer = ""
        If errltexto = "" Then Return False


        Try
            Dim serializer As New JavaScriptSerializer
            ' Deserializar el JSON en DataContainer
            Dim contenedor As DataContainer = serializer.Deserialize(Of DataContainer)(errltexto)

            Dim integratorId As Integer = 0
            Try
                integratorId = contenedor.data.merchant_identify.integratorId
            Catch ex As Exception
                MsgBox("Error de Datos de configuración de Credenciales", MsgBoxStyle.Exclamation, "Error de ID por Credenciales")
            End Try

            Dim error_list As Boolean = False
            If IsNothing(contenedor.data.error_list) Then error_list = True

            Dim ProcesingDate As String = contenedor.data.processing_date
            Dim statux2 As String = ""
            Dim Tipotr As String = ""
            Dim methodPagosel As String = ""
            Dim indicelito As String = ""
            Dim nrodeRef As String = ""
            Dim nroinvoice As String = ""
            Dim amountP2P As String = ""
            Dim currencyr As String = ""
            Dim descripciones As String = ""
            Dim Cerro As String = ""
            Dim CodError As String = ""
            Dim nMarcada As String = ""
            ' Unlike AdministraResultadosP2P, a reply without errors is read only through
            ' transaction_list; if that list is Nothing the access throws and the outer Catch
            ' returns False.
            If error_list Then
                nMarcada = contenedor.data.marcada
                ProcesingDate = contenedor.data.transaction_list.Item(0).trx_date
                Tipotr = contenedor.data.transaction_list.Item(0).trx_type
                Cerro = contenedor.data.transaction_list.Item(0).authorization_code
                nrodeRef = contenedor.data.transaction_list.Item(0).payment_reference
                nroinvoice = contenedor.data.transaction_list.Item(0).invoice_number
                methodPagosel = contenedor.data.transaction_list.Item(0).payment_method
                indicelito = contenedor.data.transaction_list.Item(0).destination_bank_id
                amountP2P = contenedor.data.transaction_list.Item(0).amount
                currencyr = contenedor.data.transaction_list.Item(0).currency
                ' Only the value marcada approves; any other value is reported as already
                ' verified.
                If nMarcada = "marcada" Then
                    statux2 = "approved"

                Else
                    statux2 = "verified"
                    descripciones = "Ya fue marcada esta referencia como validada previamente"
                    MsgBox(descripciones, MsgBoxStyle.Exclamation, "Referencia ya verificada")

                End If

            Else
                descripciones = contenedor.data.error_list.Item(0).description
                CodError = contenedor.data.error_list.Item(0).error_code
                statux2 = "Rechazado"
                MsgBox(descripciones, MsgBoxStyle.Exclamation, "Error " & CodError)
            End If

            Dim isOK As Boolean = False
            If statux2 = "approved" Then isOK = True

            ' Same sixteen-field layout as AdministraResultadosP2P, so callers can read either
            ' summary by the same positions.
            LocalAnswer = statux2 & "|" & "" & "|" & nrodeRef & "|" & Tipotr & "|" & nroinvoice & "|" & methodPagosel & "|" & Cerro & "|" & "" & "|" & "" & "|" & "" & "|" & ProcesingDate & "|" & amountP2P & "|" & currencyr & "|" & indicelito & "|" & descripciones & "|" & ""

            Return isOK

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al procesar Datos")

        End Try
        Return False

    End Function

    ''' <summary>
    ''' Procesar Cashea de Forma Automática
    ''' </summary>
    ''' <param name="Nmonto"></param>
    ''' <param name="Ncedula"></param>
    ''' <param name="NroPedido"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ProcesarCasheaM(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal NroPedido As String) As String

        ' Returns 197 answers, not PreparaErrAnswer strings, for a bad amount or an empty id.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString())
            Return "197|Monto Incorrecto"
        End If
        Dim nloCI As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ' Only dashes and dots are removed before this check, so V-123.456 becomes V123456 and
        ' passes.
        If nloCI = "" Then
            MsgBox("Numero de Identificación inválido", MsgBoxStyle.Exclamation, "Campo Requerido")
            Return "197|Cédula Incorrecto"
        End If

        ' NMerchantParam is cleared before the form opens, so the return stays empty unless
        ' something sets it while the form is shown.
        NMerchantParam.Length = 0


        Tpay_Cashea.SetInfoData(Nmonto, nloCI, NroPedido, NrumeroPasarellaInterna)
        Tpay_Cashea.ShowDialog()

        Return NMerchantParam.ToString()

    End Function

    ''' <summary>
    ''' Pagos por Cashea
    ''' </summary>
    ''' <param name="Ncedula"></param>
    ''' <param name="NMonto"></param>
    ''' <param name="Npedido"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function CasheaNewOrden(ByVal Ncedula As String, ByVal NMonto As Double, ByVal Npedido As Int32) As String

        Dim nloRecibo As String = PreparaErrAnswer(199, "Error No definido")
        Dim nchekResult As Boolean
        ' An id starting with a digit is replaced by V plus the id as given; other ids keep the
        ' cleaned text, so 12345 gives V12345 and E-123 gives E123.
        Dim validnsod As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim Justinits As String = Left(Ncedula.ToUpper, 1)
        If IsNumeric(Justinits) Then validnsod = "V" & Ncedula
        ValidarDatosInfParam()
        Dim plusval As New Correo
        ' A fresh token is requested; it is sent as Authorization and its GenerarMD5 value goes
        ' into the body.
        Dim pilon As String = ConectarP2P_Sitef()
        Dim plushash As String = plusval.GenerarMD5(pilon)
        Dim sdxb As New Text.StringBuilder
        sdxb.Clear()

        ' The amount is formatted with two decimals before PrepararMontosDBLparaDB.
        Dim numeroredondo As String = My_Formati(NMonto, 2, 0)
        sdxb.Append("{""username"":""" & Sitefuser & """,""token"":""" & plushash & """,""idBranch"":""" & Idbranch & """,""codeStall"":""" & CodeStall & """,""destinationid"":""" & validnsod & """,""invoiceNumber"":""" & Npedido & """,""amount"":""" & PrepararMontosDBLparaDB(numeroredondo) & """}")
        Dim posllDtakes As String = Set_PreparaEndPontSitef(sdxb.ToString(), pilon, "sitefAuth/setCasheaSitef")

        Dim EstatusResp As String = "199|"
        Dim ChekResults As Boolean = False
        ' Success here is code 200, not the 201 used by other remote methods, followed by the pipe
        ' summary from AdministraResultadoCashea.
        If AdministraResultadoCashea(posllDtakes) Then
            EstatusResp = "200|"
            ChekResults = True
        Else
            EstatusResp = "199|"
            ChekResults = False
        End If

        If ChekResults Then
            Return EstatusResp & LocalAnswer

        End If

        Return EstatusResp & LocalAnswer
    End Function

    ''' <summary>
    ''' Confirmar La Generación de la Orden Cashea para el Pago
    ''' </summary>
    ''' <param name="Ncedula"></param>
    ''' <param name="NroOdenAprobada"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function CasheaConfirmarOrden(ByVal Ncedula As String, ByVal NroOdenAprobada As Int32) As String

        Dim nloRecibo As String = PreparaErrAnswer(199, "Error No definido")

        ValidarDatosInfParam()
        Dim validnsod As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim Justinits As String = Left(Ncedula.ToUpper, 1)
        ' Same id rule as CasheaNewOrden: a leading digit gets a V prefix on the id as given.
        If IsNumeric(Justinits) Then validnsod = "V" & Ncedula
        Dim plusval As New Correo
        Dim pilon As String = ConectarP2P_Sitef()
        Dim plushash As String = plusval.GenerarMD5(pilon)
        Dim sdxb As New Text.StringBuilder
        sdxb.Clear()
        ' invoiceNumber carries the action word CONFIRMATION and orden the approved order number;
        ' CasheaCancelOrden and CasheaAprobarOrden post to the same path with CANCEL and
        ' CLOSE_ORDEN.
        sdxb.Append("{""username"":""" & Sitefuser & """,""token"":""" & plushash & """,""idBranch"":""" & Idbranch & """,""codeStall"":""" & CodeStall & """,""destinationid"":""" & validnsod & """,""invoiceNumber"":""CONFIRMATION"",""orden"":""" & NroOdenAprobada & """}")
        Dim posllDtakes As String = Set_PreparaEndPontSitef(sdxb.ToString(), pilon, "sitefAuth/setCasheaSitef")

        Dim EstatusResp As String = "199|"
        Dim ChekResults As Boolean = False
        ' Success is code 200 followed by the summary in LocalAnswer; failure is 199 with the same
        ' summary or an empty one.
        If AdministraResultadoCashea(posllDtakes) Then
            EstatusResp = "200|"
            ChekResults = True
        Else
            EstatusResp = "199|"
            ChekResults = False
        End If

        If ChekResults Then
            Return EstatusResp & LocalAnswer

        End If

        Return EstatusResp & LocalAnswer
    End Function

    ''' <summary>
    ''' Cancelar Transacción Cashea
    ''' </summary>
    ''' <param name="Ncedula"></param>
    ''' <param name="NroOdenAprobada"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function CasheaCancelOrden(ByVal Ncedula As String, ByVal NroOdenAprobada As Int32) As String

        Dim nloRecibo As String = PreparaErrAnswer(199, "Error No definido")

        ValidarDatosInfParam()
        Dim validnsod As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim Justinits As String = Left(Ncedula.ToUpper, 1)
        If IsNumeric(Justinits) Then validnsod = "V" & Ncedula
        Dim plusval As New Correo
        Dim pilon As String = ConectarP2P_Sitef()
        Dim plushash As String = plusval.GenerarMD5(pilon)
        Dim sdxb As New Text.StringBuilder
        sdxb.Clear()
        ' Same body as the confirmation request except for the action word CANCEL.
        sdxb.Append("{""username"":""" & Sitefuser & """,""token"":""" & plushash & """,""idBranch"":""" & Idbranch & """,""codeStall"":""" & CodeStall & """,""destinationid"":""" & validnsod & """,""invoiceNumber"":""CANCEL"",""orden"":""" & NroOdenAprobada & """}")
        Dim posllDtakes As String = Set_PreparaEndPontSitef(sdxb.ToString(), pilon, "sitefAuth/setCasheaSitef")

        Dim EstatusResp As String = "199|"
        Dim ChekResults As Boolean = False
        If AdministraResultadoCashea(posllDtakes) Then
            EstatusResp = "200|"
            ChekResults = True
        Else
            EstatusResp = "199|"
            ChekResults = False
        End If

        If ChekResults Then
            Return EstatusResp & LocalAnswer

        End If

        Return EstatusResp & LocalAnswer
    End Function

    ''' <summary>
    ''' Pagos por Cashea
    ''' </summary>
    ''' <param name="Ncedula"></param>
    ''' <param name="NroOdenAprobada"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function CasheaAprobarOrden(ByVal Ncedula As String, ByVal Nmonto As Double, ByVal NroOdenAprobada As Int32) As String

        Dim nloRecibo As String = PreparaErrAnswer(199, "Error No definido")

        ValidarDatosInfParam()
        Dim validnsod As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        Dim Justinits As String = Left(Ncedula.ToUpper, 1)
        If IsNumeric(Justinits) Then validnsod = "V" & Ncedula
        Dim plusval As New Correo
        Dim pilon As String = ConectarP2P_Sitef()
        Dim plushash As String = plusval.GenerarMD5(pilon)

        Dim numeroredondo As String = My_Formati(Nmonto, 2, 0)

        Dim sdxb As New Text.StringBuilder
        sdxb.Clear()
        ' Adds the two-decimal amount alongside the order number, with the action word
        ' CLOSE_ORDEN.
        sdxb.Append("{""username"":""" & Sitefuser & """,""token"":""" & plushash & """,""idBranch"":""" & Idbranch & """,""codeStall"":""" & CodeStall & """,""destinationid"":""" & validnsod & """,""invoiceNumber"":""CLOSE_ORDEN"",""amount"":""" & PrepararMontosDBLparaDB(numeroredondo) & """,""orden"":""" & NroOdenAprobada & """}")
        Dim posllDtakes As String = Set_PreparaEndPontSitef(sdxb.ToString(), pilon, "sitefAuth/setCasheaSitef")

        Dim EstatusResp As String = "199|"
        Dim ChekResults As Boolean = False
        If AdministraResultadoCashea(posllDtakes) Then
            EstatusResp = "200|"
            ChekResults = True
        Else
            EstatusResp = "199|"
            ChekResults = False
        End If

        If ChekResults Then
            Return EstatusResp & LocalAnswer

        End If

        Return EstatusResp & LocalAnswer
    End Function

    ''' <summary>
    ''' Probar La capacidad y conectividad de cashea con Sitef
    ''' </summary>
    ''' <param name="errltexto"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function AdministraResultadoCashea(ByVal errltexto As String) As Boolean
        LocalAnswer = ""
        If errltexto = "" Then Return False

        Try
            Dim serializer As New JavaScriptSerializer
            ' Deserializar el JSON en DataContainer
            Dim contenedor As DataContainer = serializer.Deserialize(Of DataContainer)(errltexto)

            Dim integratorId As Integer = 0
            Try
                ' integratorId is read only as a presence check; a missing block shows a message
                ' and parsing continues.
                integratorId = contenedor.data.merchant_identify.integratorId
            Catch ex As Exception
                MsgBox("Error de Datos de configuración de Credenciales", MsgBoxStyle.Exclamation, "Error de ID por Credenciales")
            End Try

            Dim error_list As Boolean = False
            If IsNothing(contenedor.data.error_list) Then error_list = True
            Dim ischekt As Boolean = False
            Dim resultexists As Boolean = False
            Dim ProcesingDate As String = contenedor.data.processing_date
            Dim statux2 As String = ""
            Dim Tipotr As String = ""
            Dim methodPagosel As String = ""
            Dim nrodeRef As String = ""
            Dim Trimpos As String = "0"
            Dim TamountUsd As String = "0"
            Dim FxFinanciado As String = "0"
            Dim RATE As String = "0"
            Dim currencyr As String = ""
            Dim nroinvoice As String = ""
            Dim Cerro As String = ""
            Dim CodError As String = ""
            Dim descripciones As String = ""
            Dim Dcomision As String = ""
            Dim nMarcada As String = ""
            If error_list Then
                If IsNothing(contenedor.data.transaction_list) = False Then resultexists = True
                If IsNothing(contenedor.data.transaction_c2p_response) = False Then ischekt = True
                ' Only the C2P dictionary fills the fields here; a lookup of a missing key throws
                ' into the outer Catch.
                If ischekt Then
                    ProcesingDate = contenedor.data.transaction_c2p_response("processing_date")
                    statux2 = contenedor.data.transaction_c2p_response("trx_status")
                    Tipotr = contenedor.data.transaction_c2p_response("trx_type")
                    methodPagosel = contenedor.data.transaction_c2p_response("payment_method")
                    currencyr = contenedor.data.transaction_c2p_response("currency")
                    nroinvoice = contenedor.data.transaction_c2p_response("invoice_number")
                    Cerro = contenedor.data.transaction_c2p_response("authorization_code")
                    Dcomision = contenedor.data.transaction_c2p_response("service_fee")

                    ' The amount keys read depend on the status: SCAN_NOW reads invoice_amount;
                    ' SUCCESS_CONFIRMATION reads amount, amount_usd, financed_amount and rate.
                    ' Other statuses keep the "0" defaults.
                    If statux2 = "SCAN_NOW" Then
                        Trimpos = contenedor.data.transaction_c2p_response("invoice_amount")
                    ElseIf statux2 = "SUCCESS_CONFIRMATION" Then
                        Trimpos = contenedor.data.transaction_c2p_response("amount")
                        TamountUsd = contenedor.data.transaction_c2p_response("amount_usd")
                        FxFinanciado = contenedor.data.transaction_c2p_response("financed_amount")
                        RATE = contenedor.data.transaction_c2p_response("rate")
                    End If


                End If

            Else
                descripciones = contenedor.data.error_list.Item(0).description
                CodError = contenedor.data.error_list.Item(0).error_code
                statux2 = "Rechazado"
                MsgBox(descripciones, MsgBoxStyle.Exclamation, "Error " & CodError)
            End If

            Dim isOK As Boolean = False
            ' Both SCAN_NOW and SUCCESS_CONFIRMATION count as success, so callers tell them apart
            ' by field 0 of the summary.
            If statux2 = "SUCCESS_CONFIRMATION" Then
                isOK = True
            ElseIf statux2 = "SCAN_NOW" Then
                isOK = True
            End If

            ' Same sixteen positions as the P2P summary, but fields 7, 8, 11 and 13 hold financed
            ' amount, rate, amount and USD amount; field 9 is empty.
            LocalAnswer = statux2 & "|" & "" & "|" & nrodeRef & "|" & Tipotr & "|" & nroinvoice & "|" & methodPagosel & "|" & Cerro & "|" & FxFinanciado & "|" & RATE & "||" & ProcesingDate & "|" & Trimpos & "|" & currencyr & "|" & TamountUsd & "|" & descripciones & "|" & ""

            Return isOK

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al procesar Datos")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Postear los datos de conexion
    ''' </summary>
    ''' <param name="laadressStr"></param>
    ''' <param name="paramSTR"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PostComEnviar(ByVal laadressStr As String, ByVal paramSTR As String, ByVal TokenBearer As String) As String
        ' Crear la solicitud HTTP POST
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(laadressStr)
        ' Method, content type and header are set before GetRequestStream, because a WebRequest
        ' does not accept these changes once the body stream is open.
        request.Method = "POST"
        request.ContentType = "application/json"

        ' The token is added exactly as given; callers pass the token from ConectarP2P_Sitef, and
        ' the local endpoints pass an empty string so no header is sent.
        If TokenBearer <> "" Then request.Headers.Add("Authorization", TokenBearer)

        ' Convierte el JSON en bytes para enviarlo
        Dim codificador As New System.Text.UTF8Encoding()
        Dim datos As Byte() = codificador.GetBytes(paramSTR)

        Try

            ' Envía el JSON en la solicitud y obtiene la respuesta
            Using stream As System.IO.Stream = request.GetRequestStream()
                stream.Write(datos, 0, datos.Length)
            End Using

            Dim response As System.Net.WebResponse = request.GetResponse()

            ' Leer la respuesta de la solicitud
            Dim respuesta As String = "Ninguna"
            Dim codEstado As Int32 = CType(response, System.Net.HttpWebResponse).StatusCode

            ' Only a 200 reply has its body read; any other status that GetResponse does not raise
            ' for returns the text Ninguna.
            If codEstado = 200 Then
                Using reader As New System.IO.StreamReader(response.GetResponseStream())
                    respuesta = reader.ReadToEnd()
                End Using
            ElseIf codEstado = 102 Then
                PreparaErrorJasonA(1, " // Post " & codEstado & " ERR_CONNECTION_REFUSED")
            ElseIf codEstado = 403 Then
                PreparaErrorJasonA(1, " // Post " & codEstado & " Datos Invalidos")
            End If
            Return respuesta

        Catch ex As Exception
            ' Network failures and error statuses that make GetResponse throw come back as an
            ' error JSON built from Err.Number and Err.Description, which Imprime_VoucherUltimo
            ' recognises by its leading codRespuesta key.
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try

    End Function

    ''' <summary>
    ''' Verificar Legalidad de Documento
    ''' </summary>
    ''' <param name="rifinfo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ChecK_Status_legal(ByVal rifinfo As String) As Boolean


        Return True

    End Function

    ''' <summary>
    ''' Builds a fixed-shape JSON object with codRespuesta and mensajeRespuesta filled, every other
    ''' field blank, zero or false, and codigoAdquiriente set to 000.
    ''' </summary>
    Friend Function PreparaErrorJasonA(ByVal ulo As Int32, ByVal nmensaje As String) As String
        Dim coderr As String = "MNotCont"
        Dim moaid As String = "nmensaje"
        ' Code 1 becomes ErrCom with Error del Servicio before the message; any other number
        ' becomes the code text, so 5 gives codRespuesta 5 with the message unchanged.
        If ulo = 1 Then
            coderr = "ErrCom"
            moaid = "Error del Servicio " & nmensaje
        Else
            coderr = ulo
            moaid = nmensaje
        End If

        Return "{""codRespuesta"":""" & coderr & """,""mensajeRespuesta"":""" & moaid & """,""nombreVoucher"":""" & "" & """,""numSeq"":0,""numeroTarjeta"":""" & "" & """,""cedula"":""" & "" & """,""montoTransaccion"":""" & "" & """,""montoAvance"":""" & "" & """,""montoServicios"":""" & "" & """,""montoServiciosAprobado"":""" & "" & """,""tipoCuenta"":""" & "" & """,""tipoTarjeta"":"" ""," &
                """fechaExpiracion"":""" & "" & """,""existeCopiaVoucher"":false,""fechaTransaccion"":""" & "" & """,""horaTransaccion"":""" & "" & """,""terminalVirtual"":""" & "" & """,""tipoTransaccion"":""" & "" & """,""numeroAutorizacion"":""" & "" & """,""codigoAfiliacion"":""" & "" & """,""tid"":""" & "" & """,""numeroReferencia"":""" & "" & """,""nombreAutorizador"":""" & "" & """,""codigoAdquiriente"":""000"",""numeroLote"":""" & "" & """,""tipoProducto"":""" & "" & """,""bancoEmisorCheque"":""" & "" & """,""numeroCuenta"":""" & "" & """,""numeroCheque"":""" & "" & """,""archivoCierre"":""" & "" & """}"
    End Function

    ''' <summary>
    ''' Builds the pipe answer used for failures and simple results: code, an empty field, TRANSACC,
    ''' message, 0, 0, a run of empty fields, then 0 and a trailing pipe. Example: 199 and Monto
    ''' Incorrecto give 199||TRANSACC|Monto Incorrecto|0|0| followed by the empty fields.
    ''' </summary>
    Friend Function PreparaErrAnswer(ByVal ulo As Int32, ByVal nmensaje As String) As String
        Dim coderr As String = "MNotCont"
        Dim moaid As String = "nmensaje"
        ' The defaults set on the two lines above are replaced at once; ulo becomes its decimal
        ' text.
        coderr = ulo
        moaid = nmensaje

        Return coderr & "|" & "|" & "TRANSACC|" & moaid & "|" & "0|" & "0|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & CByte(0) & "|"

    End Function

    Friend Sub Funciones_listadas(ByVal oblo As Object)
        Dim cmbp As New ComboBox
        ' oblo is converted to ComboBox at run time, so passing any other control type raises an
        ' invalid cast exception here.
        cmbp = oblo
        ' Clearing first means repeated calls leave one copy of each operation name rather than
        ' appending duplicates.
        cmbp.Items.Clear()
        cmbp.Items.Add("Biopago")
        cmbp.Items.Add("Compra con Tarjeta Débito")
        cmbp.Items.Add("Compra con Tarjeta Crédito")
        cmbp.Items.Add("Validar Pago Movil")
        cmbp.Items.Add("Validar Transferencia")
        cmbp.Items.Add("Validar C2P")
        cmbp.Items.Add("Validar Zelle")
        cmbp.Items.Add("T. Internacional")
        cmbp.Items.Add("Cashea")

        cmbp.Items.Add("Cambio")
        cmbp.Items.Add("Anulación Tarjeta Débito")
        cmbp.Items.Add("Anulación Tarjeta Crédito")

        cmbp.Items.Add("Verificar PinPad")
        cmbp.Items.Add("Imprimir Ultimo Voucher")
        cmbp.Items.Add("Inicialización forzada")
        cmbp.Items.Add("Cierre de Lote Platco")
        cmbp.Items.Add("Cierre de Lote Consorcio")
        cmbp.Items.Add("Cierre de Lote Movil")
        cmbp.Items.Add("Cierre forzado de Lote Platco")
        cmbp.Items.Add("Cierre forzado de Lote Consorcio")
        cmbp.Items.Add("Reporte Detallado Platco")
        cmbp.Items.Add("Reporte Detallado Consorcio")
        cmbp.Items.Add("Reporte de Totales Platco")
        cmbp.Items.Add("Reporte de Totales Consorcio")
        cmbp.Items.Add("Configurar Info del PinPad")
        cmbp.Items.Add("Reporte Transacciones Moviles")
        cmbp.Items.Add("Imprimir Voucher por Nro. DordaBex")
        cmbp.Items.Add("Mostrar Voucher por Nro. DordaBex")
    End Sub
    ''' <summary>
    ''' Maps codes 1 to 10 to display names; any other code gives an empty string.
    ''' MerchanServiciosPropiosByte maps the same names back, so both lists must change together.
    ''' </summary>
    Friend Function MerchanServiciosPropiosStr(ByVal nlongi As Byte) As String
        Dim nrtp As String = ""
        If nlongi = 1 Then
            nrtp = "T. Debito"
        ElseIf nlongi = 2 Then
            nrtp = "T. Credito"
        ElseIf nlongi = 3 Then
            nrtp = "Validar Pago Movil"
        ElseIf nlongi = 4 Then
            nrtp = "Validar Transferencia"
        ElseIf nlongi = 5 Then
            nrtp = "Emitir Pago Movil"
        ElseIf nlongi = 6 Then
            nrtp = "Validar C2P"
        ElseIf nlongi = 7 Then
            nrtp = "Validar Zelle"
        ElseIf nlongi = 8 Then
            nrtp = "Cashea"
        ElseIf nlongi = 9 Then
            nrtp = "Biopago"
        ElseIf nlongi = 10 Then
            nrtp = "T. Internacional"
        End If
        Return nrtp
    End Function
    ''' <summary>
    ''' Inverse of MerchanServiciosPropiosStr; only the exact display text matches, and any other
    ''' text gives 0.
    ''' </summary>
    Friend Function MerchanServiciosPropiosByte(ByVal nlongi As String) As Byte
        Dim nrtp As Byte = 0
        If nlongi = "T. Debito" Then
            nrtp = 1
        ElseIf nlongi = "T. Credito" Then
            nrtp = 2
        ElseIf nlongi = "Validar Pago Movil" Then
            nrtp = 3
        ElseIf nlongi = "Validar Transferencia" Then
            nrtp = 4
        ElseIf nlongi = "Emitir Pago Movil" Then
            nrtp = 5
        ElseIf nlongi = "Validar C2P" Then
            nrtp = 6
        ElseIf nlongi = "Validar Zelle" Then
            nrtp = 7
        ElseIf nlongi = "Cashea" Then
            nrtp = 8
        ElseIf nlongi = "Biopago" Then
            nrtp = 9
        ElseIf nlongi = "T. Internacional" Then
            nrtp = 10
        End If
        Return nrtp
    End Function

    ''' <summary>
    ''' Lists codes 1 to 10 in order after clearing, so item index i holds the name for code i + 1.
    ''' </summary>
    Friend Sub Funciones_listadasCobroPagos(ByVal oblo As Object)
        Dim cmbp As New ComboBox
        cmbp = oblo
        cmbp.Items.Clear()
        cmbp.Items.Add(MerchanServiciosPropiosStr(1))
        cmbp.Items.Add(MerchanServiciosPropiosStr(2))
        cmbp.Items.Add(MerchanServiciosPropiosStr(3))
        cmbp.Items.Add(MerchanServiciosPropiosStr(4))
        cmbp.Items.Add(MerchanServiciosPropiosStr(5))
        cmbp.Items.Add(MerchanServiciosPropiosStr(6))
        cmbp.Items.Add(MerchanServiciosPropiosStr(7))
        cmbp.Items.Add(MerchanServiciosPropiosStr(8))
        cmbp.Items.Add(MerchanServiciosPropiosStr(9))
        cmbp.Items.Add(MerchanServiciosPropiosStr(10))

    End Sub

    ''' <summary>
    ''' Guarda el Ticket Temporal en Txt para ser publicado por Devolucion 
    ''' </summary>
    ''' <param name="ento">Ticket para ser Publicado</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Save_TiquetePos(ByVal ento As String, Optional ByVal Nnametemp As Byte = 0) As String
        Dim onglo As String = ""
        ' Empty text is not saved and yields an empty name, so callers pass an empty path to
        ' ReciboAllPos.
        If ento = "" Then Return ""

        ' A ticket beginning with COMPRA|Sin Datos is treated as no data and is not saved.
        If Left(ento, 16) = "COMPRA|Sin Datos" Then
            Return ""
        End If

        Dim numeroTomado As Boolean = False
        Try

            Dim pyu As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i5\"
            ' Creates vc_i5 in the temp folder on first use, so the save and the later voucher
            ' lookups by number share this folder.
            If My.Computer.FileSystem.DirectoryExists(pyu) = False Then
                My.Computer.FileSystem.CreateDirectory(pyu)

            End If
            ' Line feeds become CR LF pairs so the saved text file has Windows line breaks.
            Dim fulTemp As String = Replace(ento, vbLf, vbNewLine)
            Dim namx As String = "temp1"
            ' With the default 0 a new number from AumentarNumbers('k') names the file and is
            ' appended as a trailing label line cut to 30 characters, so number 42 is written to
            ' 42.txt; any other value writes temp1.txt, replacing the previous one.
            If Nnametemp = 0 Then
                Dim imurp As Int32 = AumentarNumbers("k"c)
                numeroTomado = True
                namx = imurp
                fulTemp &= Left("     NRO. DORDABEX:" & imurp, 30) & vbNewLine
            End If

            Dim filenX As String = pyu & namx & ".txt"
            FileOpen(1, filenX, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)

            If fulTemp <> "" Then PrintLine(1, fulTemp)

            FileClose(1)

            ' The returned name drops the second character of the path, the colon after the drive
            ' letter, giving the same form that Imprime_Voucher builds with Replace.
            onglo = Left(filenX, 1) & Mid(filenX, 3)
            Return onglo
        Catch ex As Exception
            ' File 1 is closed on failure so later FileOpen calls on that number elsewhere in this
            ' class do not find it still open.
            FileClose(1)

            ' Runs only for failures that happen after the number was taken.
            If numeroTomado Then DisminuirNumbers("k"c)

            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Descoplar Segundo Valor 
    ''' </summary>
    ''' <param name="alm"></param>
    ''' <param name="nint"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Int32) As String
        Dim nintr As String = ""
        ' Appending a colon before splitting guarantees at least two pieces: "code":200 with nint
        ' 1 gives 200, and abc gives an empty string. Only the text between the first and second
        ' colon is returned, so a value containing a colon is cut at it.
        Dim idxm() As String = Split(alm & ":", ":")
        ' An index past the last piece, such as nint 5 for a single pair, is caught and returns an
        ' empty string.
        Try
            nintr = idxm(nint)
        Catch ex As Exception
            Return ""
        End Try
        Return nintr
    End Function

End Class
