''' <summary>
''' Builds JSON requests for a remote electronic invoicing service, posts them with a bearer token,
''' and turns the replies into pipe-delimited status strings for the caller. Settings are loaded
''' lazily from a local key file: each operation calls AbrirConfLocal when the token is empty, and
''' that method reads the file through OpenConfDfacture and fills the private fields. Issuing,
''' voiding and emailing documents all follow the same path: build the payload, pick the endpoint
''' with ObtenerIPaction, send it through PostComProcesar, then parse the reply with
''' AdministraResultadoNovus. That parser leaves its result in LocalAnswer for the caller to read
''' straight away. ProcesaInvoice also reserves a document number from a local counter and gives it
''' back when the service rejects the document.
''' </summary>
Public Class FctDig_Novus
    ''' <summary>
    ''' Issuer tax ID, taken from field 1 of the configuration file and sent as "rif" in every
    ''' payload.
    ''' </summary>
    Private RifEmisor As String
    ''' <summary>
    ''' Bearer token from field 0 of the configuration file. Every operation checks it for empty
    ''' first, and an empty token triggers AbrirConfLocal.
    ''' </summary>
    Private NovaToken As String
    ''' <summary>
    ''' Base service URL from field 19. ObtenerIPaction appends the action name with no separator,
    ''' so the stored value must end with a slash.
    ''' </summary>
    Private UrlLink As String
    ''' <summary>
    ''' Only returned by GetLinkDefault. Requests in this class always use UrlLink instead.
    ''' </summary>
    Private LlinkkDefault As String = "https://api-test.novusfactura.net/"

    ''' <summary>
    ''' Holds 0 or 1, set from field 3 by AbrirConfLocal and sent as "sendmail" in the invoice
    ''' payload.
    ''' </summary>
    Private EnviarEmailconFct As Byte

    ''' <summary>
    ''' True only when field 4 of the configuration file holds the exact text "Enviar Items del
    ''' documento".
    ''' </summary>
    Private ItemsDeatails As Boolean
    Private nombreSucursal As String
    Private direccSucursal As String
    ''' <summary>
    ''' Result text written by AdministraResultadoNovus and read by its caller right after the call,
    ''' so nothing may run between the two.
    ''' </summary>
    Private LocalAnswer As String = ""


    'comprobar conexión!
    Friend Function CheckConexionNovus() As Boolean
        Dim Answer As Boolean
        Dim sb As New System.Text.StringBuilder
        sb.Clear()

        ' Loads the configuration first so UrlLink is set before the request is built.
        If NovaToken = "" Then Call AbrirConfLocal()
        Dim oRequest As System.Net.WebRequest = System.Net.WebRequest.Create(UrlLink)
        oRequest.Method = "GET"
        oRequest.ContentType = "application/x-www-form-urlencoded"

        Dim SendBito As Boolean = False
        Dim Detaerror As String = "No hay conexión con la plataforma de NOVUS, verifique su conexión a internet o comuniquese con el proveedor del servicio"
        Dim sendservcorrect As Byte = 1
        Try
            ' GetResponse throws on connection failures and error statuses, which go to the Catch
            ' and return False without the message box. The box appears only when a response
            ' arrived but was not status 200 with the expected body.
            Using oResponse As System.Net.WebResponse = oRequest.GetResponse()
            Dim httpResponse As System.Net.HttpWebResponse = oResponse

            Dim SatatusResult As Integer
            SatatusResult = httpResponse.StatusCode


            If SatatusResult = 200 Then
                Dim sr As New System.IO.StreamReader(oResponse.GetResponseStream())
                Dim Trsult As String = sr.ReadToEnd()
                oResponse.Close()
                ' The comparison is exact, so any extra whitespace or trailing newline in the body
                ' counts as a failed check.
                If Trsult = "API Trabajando OK!" Then
                    SendBito = True
                    sendservcorrect = 0
                End If
            End If
            End Using

            '-- Devolver valor de estado de servicio
            If sendservcorrect = 1 Then MessageBox.Show(Detaerror, "Error en respuesta de la plataforma NOVUS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Answer = SendBito
        Catch ex As Exception
            Answer = False
        End Try

        Return Answer
    End Function

    '-- ANULACION de Documentos
    Friend Function AnularInvoice(Idtipoc As Short, NroFactura As String, NroControl As String, Observaciones As String) As String
        ' This text is never returned on any path of this method.
        Dim Resulta As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        '-- Cargar el Token
        If NovaToken = "" Then Call AbrirConfLocal()

        ' Value 1 makes ObtenerIPaction choose the "anulacion" endpoint.
        Dim sendrequest As Byte = 1 '-- Anulacion Normal de Documentos

        '-- numero de factura
        Dim numefact = NroControl
        Dim tipodocSelvitix As Byte = 1
        ' For voiding, type 1 maps to 3, 2 to 2, 3 to 4 and 4 to 5. Every other type maps to
        ' 1.
        Select Case Idtipoc
            Case 1
                tipodocSelvitix = 3
            Case 2
                tipodocSelvitix = 2
            Case 3
                tipodocSelvitix = 4
            Case 4
                tipodocSelvitix = 5
            Case Else
                tipodocSelvitix = 1
        End Select

        Dim SendBito As String = "199|Error no Identificado"


        ' The payload carries the mapped type, the control number as document number, the
        ' observation and the issuer tax ID. Free text goes through JsonTexto so quotes or control
        ' characters cannot break the JSON.
        Dim sb As New System.Text.StringBuilder
        sb.Clear()
        '--informacion de factura
        sb.Append("{""idtipodocumento"":""" & tipodocSelvitix & """," &
                """numerodocumento"":""" & JsonTexto(numefact) & """," &
                """observacion"":""" & JsonTexto(Observaciones) & """," &
                """rif"":""" & JsonTexto(RifEmisor) & """}")


        '-- Solicitud de Serv
        Dim ipGen As String = ObtenerIPaction(sendrequest)
        ' The "Bearer " prefix means the Authorization header is always added, even when the token
        ' is empty.
        Dim Resultado As String = PostComProcesar(ipGen, sb.ToString, "Bearer " & NovaToken)

        ' LocalAnswer already starts with "true" or "199", so a success comes back as "201|true|…"
        ' and a failure as "199|199|…". Empty input gives "199|199|Sin datos
        ' recibidos|0|0|0|0|0|0|0".
        If AdministraResultadoNovus(Resultado) Then
            SendBito = "201|" & LocalAnswer
        Else
            SendBito = "199|" & LocalAnswer
        End If

        Return SendBito
    End Function

    ''' <summary>
    ''' Asks the service to email an issued document, identified by its control number, to the given
    ''' address. The result string has the same shape as the other operations.
    ''' </summary>
    Friend Function EnviarEmailInvoice(NroControl As String, emailstr As String) As String
        Dim SendBito As String = "199|Error no Identificado"
        '-- Cargar el Token
        If NovaToken = "" Then Call AbrirConfLocal()


        Dim sb As New System.Text.StringBuilder
        sb.Clear()

        sb.Append("{""numerodocumento"":""" & JsonTexto(NroControl) & """," &
                """rif"":""" & JsonTexto(RifEmisor) & """," &
                """email"":""" & JsonTexto(emailstr) & """}")

        '-- Solicitud de Serv
        Dim ipGen As String = ObtenerIPaction(2)
        Dim Resultado As String = PostComProcesar(ipGen, sb.ToString, "Bearer " & NovaToken)

        If AdministraResultadoNovus(Resultado) Then
            SendBito = "201|" & LocalAnswer
        Else
            SendBito = "199|" & LocalAnswer
        End If


        Return SendBito
    End Function

    ''' <summary>
    ''' Parses a "code|json" string from PostComProcesar by position, not with a JSON parser. It
    ''' counts as success only when the code is "201" and the first field's value is "true". It
    ''' returns that flag and leaves the fields, joined by "|", in LocalAnswer.
    ''' </summary>
    Friend Function AdministraResultadoNovus(errltexto As String) As Boolean
        Dim Resuset As Boolean  '--Resultados de posteo a trave de Novus

        ' Default result kept when the input is empty.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"

        If errltexto = "" Then
            Resuset = False
        Else
            ' Appending "|" guarantees that index 1 exists. For a body with no pipe, Asaberr(1) is
            ' the whole body.
            Dim Asaberr() As String = Split(errltexto & "|", "|")
            ' Eight extra commas guarantee at least nine elements for indexes 0 to 7. With braces
            ' removed, each element is "key:value", e.g. "201|{"a":true,"b":"x"}" yields "a":true
            ' and "b":"x".
            Dim Asaberr2() As String = Split(Replace(Replace(Asaberr(1) & StrDup(8, ","), "{", ""), "}", ""), ",")
            Dim continua As Boolean = True
            ' PostComProcesar maps HTTP 200 to "201". Its exception path gives "199", which falls
            ' through to the error branch.
            Select Case Asaberr(0)
                Case "201"
                    '1 OK, 2 MENSAJE, 3 METADATOS, 4 RESULT
                    '5 Estatus, 6 Codigo Hacienda, 7 Numero Factura, 8 Codigo control

                    Dim AuxiRes As String = Replace(DevStrSecond(Asaberr2(0), 1), """", "")
                    ' Quotes are stripped, so "a":true gives true here. A "201" whose first value
                    ' is not exactly "true" stays on the error path.
                    If AuxiRes = "true" Then
                        ' Field 2 takes the piece after the second colon, because a nested object
                        ' flattened by removing braces reads "key":"innerkey":value. The trailing
                        ' "|0" keeps the answer at nine fields.
                        LocalAnswer = AuxiRes & "|" & Replace(DevStrSecond(Asaberr2(1), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(2), 2), """", "") & "|" & Replace(DevStrSecond(Asaberr2(3), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(4), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(5), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(6), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(7), 1), """", "") & "|0"
                        continua = False
                        Resuset = True
                    End If
                Case Else
                    '-- Si Hay resultados Negativos
            End Select

            ' Reached for any non-201 code and for a 201 without "true". The same fields are kept
            ' but prefixed "199".
            If continua Then
                '-- Mostrar Respuesta completa 
                LocalAnswer = "199" & "|" & Replace(DevStrSecond(Asaberr2(1), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(2), 2), """", "") & "|" & Replace(DevStrSecond(Asaberr2(3), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(4), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(5), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(6), 1), """", "") & "|" & Replace(DevStrSecond(Asaberr2(7), 1), """", "") & "|0"
                ' Shows element 3 with the word "message" and quotes removed and colons turned
                ' into spaces, as a readable error.
                MsgBox("Error " & Replace(Replace(Replace(Asaberr2(3), "message", ""), """", ""), ":", " "), MsgBoxStyle.Exclamation, "Resultado con Errores")
                Resuset = False
            Else
                '-- No hay nada que procesar.. todo ok..
            End If

        End If

        '-- Devolver Resultados
        Return Resuset

    End Function

    ''' <summary>
    ''' Offers the built-in test address, e.g. for filling the URL field on the configuration form.
    ''' </summary>
    Friend Function GetLinkDefault() As String
        Return LlinkkDefault
    End Function

    'Apertura de Archivo de confgf
    Public Function OpenConfDfacture() As String
        ' The key file sits under the company folder in "Servicios". Save_ConfDfacture writes the
        ' same path.
        Dim RutaArch = RutaMain.ToString & EmpFolder & "Servicios\confNovusL_Key.dll"

        Try
            If My.Computer.FileSystem.FileExists(RutaArch) Then
                Dim reader As String = ""
                ' Legacy file number 1 is fixed, so no other file may be open as #1 while this
                ' runs.
                FileOpen(1, RutaArch, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

                While Not EOF(1)
                    ' Lines are joined with no separator, so the stored settings must rely on "||"
                    ' for separation rather than on line breaks.
                    reader = reader & LineInput(1)
                End While

                FileClose(1)
                Return reader
            Else
                ' A missing file yields "", which AbrirConfLocal rejects because the split has too
                ' few fields.
                Return ""
            End If
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function
    Public Function Save_ConfDfacture(toprint As String) As Boolean
        Dim RutaArch = RutaMain.ToString & EmpFolder & "Servicios\confNovusL_Key.dll"

        Try
            ' Output mode replaces the whole file. PrintLine then adds a line break after the
            ' text.
            FileOpen(1, RutaArch, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    '-- Listar configuracion
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Friend Sub ListarConfOptions()
        ' Fills the configuration form's labels and combo lists for this provider.
        With Fact_digi_config
            .Lbldet1.Text = "Token Empresarial"
            .Lbldet2.Text = IDpais.ToString & " Empresarial"
            .Lbldet3.Text = "Nombre Sucursal"
            .Lbldet3Ext.Text = "Dirección Sucursal"
            .Lbldet4Ext.Text = "URL del Servicio"

            .Lbldet4.Text = "Opciones de Envío"
            .CmbM1.Items.Clear()
            ' These item texts must match exactly what AbrirConfLocal compares fields 3 and 4
            ' against. Changing one side alone turns the option off.
            .CmbM1.Items.Add("Enviar Email al cliente")
            .CmbM1.Items.Add("No Enviar Email al cliente")

            .Lbldet5.Text = "Detalle de Items"
            .CmbM2.Items.Clear()
            .CmbM2.Items.Add("Enviar Items del documento")
            .CmbM2.Items.Add("No Enviar Items del documento")

            .Lbldet6.Text = "No definido"
            .CmbM3.Items.Clear()

            .Lbldet7.Text = "No definido"
            .CmbM4.Items.Clear()
        End With
    End Sub
    'Desglosador de informacion por (:)
    Friend Function DevStrSecond(alm As String, nint As Integer) As String
        ' Appending ":" ensures index 1 exists. For example "a:b" splits into "a", "b" and "".
        Dim almT() As String = Split(alm & ":", ":")


        Try
            ' An index past the end, e.g. 2 for "a:b" plus ":" (three pieces, so index 2 is ""),
            ' returns the empty piece. A larger index is caught and returns "".
            Return almT(nint)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'Texto preparado como cadena JSON
    Private Function JsonTexto(valor As String) As String
        ' Nothing becomes an empty string, so the surrounding quotes still form a valid JSON
        ' string.
        If valor Is Nothing Then Return ""
        Dim sbJ As New System.Text.StringBuilder(valor.Length)
        ' Only quote and backslash get short escapes. Other characters pass through unchanged
        ' apart from the codes below.
        For Each c As Char In valor
            Dim code As Integer = AscW(c)
            If c = """"c Then
                sbJ.Append("\""")
            ElseIf c = "\"c Then
                sbJ.Append("\\")
            ElseIf code < 32 OrElse code = &H2028 OrElse code = &H2029 Then
                sbJ.Append("\u" & code.ToString("x4"))
            Else
                sbJ.Append(c)
            End If
        Next
        Return sbJ.ToString()
    End Function

    'Devolver URL  con diversos tipos 
    Private Function ObtenerIPaction(Noption As Byte) As String
        ' Option 1 selects voiding and option 2 selects email. Every other value, including 0 from
        ' ProcesaInvoice, selects invoice issuing.
        Dim CurrentAct As String = "facturacion"
        Select Case Noption
            Case 1
                CurrentAct = "anulacion"
            Case 2
                CurrentAct = "email"
            Case Else
                CurrentAct = "facturacion"
        End Select
        ' Plain concatenation, e.g. a base ending in "/" plus "email" gives ".../email".
        Return UrlLink & CurrentAct
    End Function
    Private Function PostComProcesar(laadressStr As String, paramSTR As String, TokenBearer As String) As String
        Dim adressStr As String = laadressStr
        ' Sends one UTF-8 JSON POST and returns "code|body". Status 200 is reported as "201",
        ' which is the code AdministraResultadoNovus treats as success.
        Dim oRequest As System.Net.WebRequest = System.Net.WebRequest.Create(adressStr)
        oRequest.Method = "POST"
        oRequest.ContentType = "application/json"
        ' The header is skipped only for an empty string. Callers here always pass at least
        ' "Bearer ".
        If TokenBearer <> "" Then
            oRequest.Headers.Add("Authorization", TokenBearer)
        End If


        'enviar datos por medio de post
        Dim ByteArray As Byte()
        Dim encoding = New System.Text.UTF8Encoding()
        ByteArray = encoding.GetBytes(paramSTR)

        Try
            Dim oResponse As System.Net.WebResponse
            ' The body is written and the stream closed before GetResponse, which is the order
            ' WebRequest requires.
            Using dataStream As System.IO.Stream = oRequest.GetRequestStream()
                '--Para enviar parametros
                dataStream.Write(ByteArray, 0, ByteArray.Length)
            End Using


            ' Error statuses and network failures make GetResponse throw, so they reach the Catch
            ' rather than the non-200 branch below.
            oResponse = oRequest.GetResponse()
            Using oResponse

            Dim SatatusResult As Integer
            Dim ResultaS As String
            ResultaS = "Ninguna"

            SatatusResult = CType(oResponse, System.Net.HttpWebResponse).StatusCode

            Dim sr As New System.IO.StreamReader(oResponse.GetResponseStream())
            Dim Trsult As String = sr.ReadToEnd()
            oResponse.Close()
            ResultaS = Trsult
            ' Any non-200 success status keeps its own number, e.g. 202 returns "202|body", which
            ' the result parser treats as failure.
            Select Case True
                Case SatatusResult = 200
                    ResultaS = "201|" & Trsult
                Case Else
                    ResultaS = SatatusResult & "|" & Trsult
            End Select
            Return ResultaS
            End Using

        Catch ex As Exception
            '-- Error de Servicio..consulta a pagina
            Return "199|" & Err.Number & " " & Err.Description
        End Try

    End Function


    ''' <summary>
    ''' Reads the key file and splits it on "||". Field 0 is the token, 1 the issuer tax ID, 2 the
    ''' branch name, 3 and 4 the option texts, 18 the branch address and 19 the URL. It returns True
    ''' only when all of these load.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            Dim msgerror = OpenConfDfacture()
            Dim lines() As String = Split(msgerror, "||")

            ' Nine fields pass this check, but fields 18 and 19 are also read. With fewer than
            ' twenty fields the Catch returns False after the earlier fields have already been
            ' set.
            If UBound(lines) >= 8 Then
                '-- Cargar Token
                NovaToken = lines(0)
                RifEmisor = lines(1)

                '-- Texto de sucursal y puntodeventa
                nombreSucursal = lines(2) 'Razon social POS
                direccSucursal = lines(18) '-- Sucuesal donde se ejecuta solicitud

                '-- Cargar Informacion de URL
                UrlLink = lines(19)

                '-- Envio de Email a los clientes de envio de factura
                EnviarEmailconFct = 0 '-- No enviar..
                ' The comparison is exact and case-sensitive, so any other text in field 3 leaves
                ' email sending off.
                If lines(3) = "Enviar Email al cliente" Then EnviarEmailconFct = 1
                ItemsDeatails = False
                If lines(4) = "Enviar Items del documento" Then ItemsDeatails = True

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Closes file number 1 in case the read in OpenConfDfacture left it open.
            FileClose(1)
            Return False
        End Try
    End Function

    Private Function GetTipoCedulaCustomer(ndato As String) As Byte
        '-- 1.V Pasaporte, E Cedula, R Registro, J Juridica / 2.V,E Cedula, P Pasaporte / 3. J Juridica
        Dim nruta As String = ndato
        Dim nV As String = ndato
        ' An empty ID becomes "0", which is numeric and so yields type 1.
        If nV = "" Then nV = "0"
        ' Separators are removed before measuring, e.g. "J-12345678-9" becomes "J123456789" with
        ' ten characters.
        nV = Replace(nV, "-", "")
        nV = Replace(nV, ".", "")
        nV = Trim(nV)
        nV = Replace(nV, " ", "")
        Dim endReturn As Byte = 1

        ' Only reached when the input held nothing but separators or spaces, e.g. "--".
        If nV = "" Then
            Return endReturn
        End If
        Dim VRifIrList As String = Microsoft.VisualBasic.Left(nV, 1)

        If Not IsNumeric(VRifIrList) Then
            ' Type changes only for a letter prefix with more than nine characters after cleaning.
            ' "V12345678" (nine) stays 1, "J123456789" gives 3 and "P1234567890" gives 2.
            If nV.Length > 9 Then
                '--Segundo nivel..
                endReturn = 3
                ' The check is case-sensitive, so a lowercase "p" gives 3.
                If VRifIrList = "P" Then endReturn = 2
            End If
        End If

        Return endReturn
    End Function

    ''' <summary>
    ''' Issues a new document. It reserves the next number for the type, builds the payment and item
    ''' lists from the arrays and the grid, posts the invoice JSON and parses the reply. It needs
    ''' MontosPagados and MontosPagadosDet to have at least eleven entries and Obji to be a
    ''' DataGridView.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Nserie As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String, Nemail As String, clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double, NroCtrlDev As String, NmontoIGTF As Double, NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String

        '-- Se valída si el Numero de Comprobante esta en 0 significa que la region procesa 
        If Nrft <> "0" Then Return "199|Reimpresión No valida para este documento"

        ' Returned without a status prefix when the counter gives 0, unlike the other returns,
        ' which start with "199|" or "201|".
        Dim Resulta As String = "Error de proceso de facturación al recuperar el numero de Documento"
        '-- Cargar el Token
        If NovaToken = "" Then Call AbrirConfLocal()
        '-- Obtener Tipo de cedula del Cliente
        Dim ntype As Byte = GetTipoCedulaCustomer(cii)

        Dim numefact As String = ""
        Dim numeroCtrODev As String = ""
        '-----------------------
        Dim tipodocSelvitix As Byte = 1
        ' Types 1 to 4 map to service types 3, 2, 4 and 5 and to counters b, c, q and d. Any other
        ' type is an invoice on counter a. Only credit and debit notes send NroCtrlDev as the
        ' related document.
        Select Case Idtipoc
            Case 1
                tipodocSelvitix = 3
                If Nrft = "0" Then
                    'Nro de control con interno
                    NCreditoGeneral = AumentarNumbers("b"c)

                    '-- Numero de controld eundoc
                    numeroCtrODev = NroCtrlDev
                    ' A zero from the counter means no number could be reserved, so nothing is
                    ' sent.
                    If NCreditoGeneral = 0 Then Return Resulta
                Else
                    NCreditoGeneral = Nrft
                End If

                'Númeroi interno
                numefact = NCreditoGeneral

            Case 2
                '-- EL numero de control coloca en la ultima posición 
                tipodocSelvitix = 2

                If Nrft = "0" Then
                    'Nro de control con interno controloa en la ultima posición
                    NDebitogeneral = AumentarNumbers("c"c)

                    '-- Numero de controld eundoc
                    numeroCtrODev = NroCtrlDev
                    If NDebitogeneral = 0 Then Return Resulta
                Else
                    NDebitogeneral = Nrft
                End If

                'Númeroi interno
                numefact = NDebitogeneral
            Case 3
                tipodocSelvitix = 4   '-- Notas de Entrega
                If Nrft = "0" Then
                    NNotadeEntrega = AumentarNumbers("q"c)
                    If NNotadeEntrega = 0 Then Return Resulta
                Else
                    NNotadeEntrega = Nrft
                End If
                numefact = NNotadeEntrega
            Case 4
                tipodocSelvitix = 5
                If Nrft = "0" Then
                    NGuiaDespacho = AumentarNumbers("d"c)
                    If NGuiaDespacho = 0 Then Return Resulta
                Else
                    NGuiaDespacho = Nrft
                End If
                numefact = NGuiaDespacho
            Case Else
                '-- Genero el numero de Factura
                'Reglas de factuuracion MOIV-> 
                '1. La numeracion de los comprobantes fiscales deben ser secuenciales.
                '2. Se debe indicar el numero de los comprobantes fiscales.
                tipodocSelvitix = 1   'idtipodocumento 1 para factura fiscal!!!
                If Nrft = "0" Then
                    NFacturaGeneral = AumentarNumbers("a"c)
                    ''-- Devolver el error de certificacion electronica en caso de que sea cero
                    If NFacturaGeneral = "0" Then Return Resulta
                Else
                    NFacturaGeneral = Nrft
                End If
                numefact = NFacturaGeneral
        End Select 'tipodocSelvitix

        ' Numeric numbers are padded to eight digits, e.g. "123" becomes "00000123". Non-numeric
        ' text is sent as is.
        If IsNumeric(numefact) Then numefact = Format(Val(numefact), "00000000")

        '-- Decimales totales
        Dim dectot As Integer = 2
        Dim TipoMoned As Integer = 1
        ' The two secondary currencies use four decimals and codes 2 and 3. Anything else is code
        ' 1 with two decimals.
        Select Case NtipoMOnedaX
            Case Monex1.ToString
                TipoMoned = 2
                dectot = 4
            Case Monex2.ToString
                TipoMoned = 3
                dectot = 4
        End Select

        Dim SendBito As String = "199|Error no Identificado"
        Dim Referency As String = ""

        Dim PorceIGTFSend As Double = 3
        ' The rate is fixed at 3 percent, e.g. a base of 200 gives 6.
        Dim MontoIGTFSend As Double = NmontoIGTF * PorceIGTFSend / 100

        Dim sb As New System.Text.StringBuilder
        Dim sb2 As New System.Text.StringBuilder

        Dim sbFPAGO As New System.Text.StringBuilder
        sb2.Length = 0
        sbFPAGO.Length = 0

        Dim MyLcat As New Prod_listados
        Dim TotalDescuentoGlobal As Double = 0
        '-----------------------------------------------------------------------
        '------------- Detalles de Formas de Pago --------------------------------------------------
        Dim Tcont2 As Boolean = False
        ' Tcont2 adds a comma before every entry after the first, keeping the array valid. A
        ' credit sale lists the whole own total under payment category 0.
        If Cond_pago Then
            If Tcont2 Then sbFPAGO.Append(",")
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & """}")
            Tcont2 = True
        End If
        ' Slots 0 to 7, 9 and 10 map to categories 1, 2, 3, 4, 10, 6, 5, 7, 4 and 10, and slot 8
        ' is not read. A detail longer than one character is added in parentheses.
        If MontosPagados(0) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(0)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(1) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim PtoVentaMixta As String = ""
            If MontosPagadosDet(1).Length > 1 Then PtoVentaMixta = " (" & JsonTexto(MontosPagadosDet(1)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(2) & PtoVentaMixta & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(1)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(2) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim IgtfMixta As String = ""
            If MontosPagadosDet(2).Length > 1 Then IgtfMixta = " (" & JsonTexto(MontosPagadosDet(2)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(3) & IgtfMixta & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(2)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(3) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim BioPagoDet As String = ""
            If MontosPagadosDet(3).Length > 1 Then BioPagoDet = " (" & JsonTexto(MontosPagadosDet(3)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(4) & BioPagoDet & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(3)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(4) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim EtpoYpam As String = ""
            If MontosPagadosDet(4).Length > 1 Then EtpoYpam = " (" & JsonTexto(MontosPagadosDet(4)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(10) & EtpoYpam & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(4)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(5) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim EtpoDebito As String = ""
            If MontosPagadosDet(5).Length > 1 Then EtpoDebito = " (" & JsonTexto(MontosPagadosDet(5)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(6) & EtpoDebito & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(5)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(6) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim EtpoTransf As String = ""
            If MontosPagadosDet(6).Length > 1 Then EtpoTransf = " (" & JsonTexto(MontosPagadosDet(6)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(5) & EtpoTransf & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(6)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(7) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim EtpoTC As String = ""
            If MontosPagadosDet(7).Length > 1 Then EtpoTC = " (" & JsonTexto(MontosPagadosDet(7)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(7) & EtpoTC & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(7)) & """}")
            Tcont2 = True
        End If
        'Linea para Amortizacion de Saldos Anteriores cuando se Pagan facturas con Nota de Credito
        If MontosPagados(9) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim EtpoNCXPag As String = ""
            If MontosPagadosDet(9).Length > 1 Then EtpoNCXPag = " (" & JsonTexto(MontosPagadosDet(9)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(4) & EtpoNCXPag & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(9)) & """}")
            Tcont2 = True
        End If
        If MontosPagados(10) > 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            Dim Tarjetax As String = ""
            If MontosPagadosDet(10).Length > 1 Then Tarjetax = " (" & JsonTexto(MontosPagadosDet(10)) & ")"
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(10) & Tarjetax & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(10)) & """}")
            Tcont2 = True
        End If
        ' With no payment listed, the full own total is sent under category 0, so "formasdepago"
        ' always has an entry.
        If sbFPAGO.Length = 0 Then
            If Tcont2 Then sbFPAGO.Append(",")
            sbFPAGO.Append("{""forma"":""" & MyLcat.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & """}")
            Tcont2 = True
        End If

        '-------------------------------------------------------------
        '---------- Detalle de la factura en el objeto
        '-------------------------------------------------------------
        Dim dg = CType(Obji, DataGridView)
        ' Grid columns used: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax, 7 note, 10
        ' serials, 16 line discount percent, 18 and 19 lot data.
        For rec As Integer = 0 To dg.Rows.Count - 1
            If rec > 0 Then sb2.Append(",")

            Dim Tax1STR As Double = DevTaxNowValorDbl(dg.Item(5, rec).Value)
            Dim DgTblIva As Double = 0
            If IsNumeric(dg.Item(16, rec).Value) Then DgTblIva = dg.Item(16, rec).Value

            Dim Cantods As Double = My_Formati(dg.Item(0, rec).Value, 3, 0)
            Dim PrecioUnitario As Double = My_Formati(dg.Item(3, rec).Value, DecTot, 0)

            ' VB ignores case in names, so DecTot is the local dectot and items round to the
            ' currency's decimals.
            Dim monto As Double = My_Formati(PrecioUnitario * Cantods, DecTot, 0)

            Dim Montodesc As Double = My_Formati(monto * DgTblIva / 100, DecTot, 0)
            ' Example: 2 units at 50 give 100, and a 10 percent line discount leaves 90.
            Dim Neto As Double = My_Formati(monto - Montodesc, DecTot, 0)

            Dim Descuento1 As Double = My_Formati(Neto * prdes / 100, DecTot, 0)
            Dim Descuento2 As Double = My_Formati(Neto * prRec / 100, DecTot, 0)

            ' Continuing: with prdes 5 and prRec 0, Descuento1 is 4.5 and the net becomes 85.5.
            Neto = My_Formati(Neto - Descuento1 + Descuento2, DecTot, 0)

            ' The reported discount is the line discount plus global discount minus surcharge: 10
            ' + 4.5 - 0 = 14.5.
            Dim DescuemtimpuestoX As Double = My_Formati(Montodesc + Descuento1 - Descuento2, DecTot, 0)
            ' Only the global discount is summed, and it is later subtracted from Nsubtotal in the
            ' header.
            TotalDescuentoGlobal += Descuento1
            Dim ImpuestoperItem As Double = 0
            '-- Si el art tiene impuesto adicional.. aplicar..
            Dim ExentoSend As String = "true"
            ' With a 16 rate, tax is 85.5 × 16 / 100 = 13.68. A zero rate marks the line exempt
            ' with no tax.
            If Tax1STR > 0 Then
                ImpuestoperItem = My_Formati(Neto * Tax1STR / 100, DecTot, 0)
                ExentoSend = "false"
            End If


            Dim memo1 As String = ""
            '--Decripcion de detalles Lote, Fecha de Vencimiento
            If Fis7 And CStr(dg.Item(18, rec).Value) <> "" And CStr(dg.Item(19, rec).Value) <> "" Then
                ' Added only when option Fis7 is on and both lot columns are filled.
                Dim memolin As String = "Lote # " & dg.Item(18, rec).Value & "-" & dg.Item(19, rec).Value
                memo1 &= memolin & " - "
            End If

            If Fis2 And dg.Item(7, rec).Value <> Nothing Then
                memo1 &= dg.Item(7, rec).Value & " - "
            End If

            If Trim(dg.Item(10, rec).Value) <> "" And PREPARAsERIAL = False Then
                '-- Si hay una selecccion de series.. anexarla .. 
                Dim ArraySerie() As String = Split(dg.Item(10, rec).Value, "#")
                ' Stops one piece early, so "A1#B2#" adds A1 and B2. A last serial without a
                ' trailing "#" is left out.
                For We = LBound(ArraySerie) To UBound(ArraySerie) - 1
                    memo1 &= "S/N: " & ArraySerie(We) & "/ "
                Next
            End If

            ' Price, tax, discount and net go through LTmonedaCH with the exchange rate. Quantity
            ' and rate are sent as computed.
            sb2.Append("{""codigo"":""" & ReemP(dg.Item(1, rec).Value) & """,""descripcion"":""" & ReemP(dg.Item(2, rec).Value) & """,""comentario"":""" & JsonTexto(memo1) & """,""precio"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, PrecioUnitario, NtipoMOnedaX)) & """,""cantidad"":""" & PrepararMontosDBLparaDB(Cantods) & """,""tasa"":""" & Tax1STR & """,""impuesto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, ImpuestoperItem, NtipoMOnedaX)) & """,""descuento"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, DescuemtimpuestoX, NtipoMOnedaX)) & """,""exento"":""" & ExentoSend & """,""monto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Neto, NtipoMOnedaX)) & """}")

        Next

        ' The header sends the branch name cut to 10 characters and the address cut to 500. Bases
        ' 0 to 2 pair with Iva1 to Iva3, and base 4 is the exempt amount.
        sb.Clear()
        '-----Orden Segun DEFINICIONES DEL PROCESO
        sb.Append("{""rif"":""" & JsonTexto(RifEmisor) & """," &
                """trackingid"":""" & PedNum & """," &
                """nombrecliente"":""" & JsonTexto(clinti) & """," &
                """rifcedulacliente"":""" & JsonTexto(cii) & """," &
                """emailcliente"":""" & JsonTexto(Nemail) & """," &
                """idtipocedulacliente"":""" & ntype & """," &
                """idtipodocumento"":""" & tipodocSelvitix & """," &
                """direccioncliente"":""" & JsonTexto(Ndireccione) & """," &
                """telefonocliente"":""" & JsonTexto(Ntelefcliente) & """," &
                """subtotal"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(ntasaCambioMoneda, (Nsubtotal - TotalDescuentoGlobal), NtipoMOnedaX), dectot, 0)) & """," &
                """exento"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(4), NtipoMOnedaX)) & """," &
                """tasag"":""" & PrepararMontosDBLparaDB(Iva1) & """," &
                """baseg"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) & """," &
                """impuestog"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(0), NtipoMOnedaX)) & """," &
                """tasar"":""" & PrepararMontosDBLparaDB(Iva2) & """," &
                """baser"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) & """," &
                """impuestor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(1), NtipoMOnedaX)) & """," &
                """tasaa"":""" & PrepararMontosDBLparaDB(Iva3) & """," &
                """basea"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) & """," &
                """impuestoa"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(2), NtipoMOnedaX)) & """," &
                """tasaigtf"":""" & PrepararMontosDBLparaDB(PorceIGTFSend) & """," &
                """baseigtf"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) & """," &
                """impuestoigtf"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoIGTFSend, NtipoMOnedaX)) & """," &
                """total"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """," &
                """sendmail"":""" & EnviarEmailconFct & """," &
                """relacionado"":""" & JsonTexto(numeroCtrODev) & """," &
                """sucursal"":""" & JsonTexto(Microsoft.VisualBasic.Left(nombreSucursal, 10)) & """," &
                """direccionsucursal"":""" & JsonTexto(Microsoft.VisualBasic.Left(direccSucursal, 500)) & """," &
                """numerointerno"":""" & JsonTexto(numefact) & """," &
                """tasacambio"":""" & PrepararMontosDBLparaDB(My_Formati(ntasaCambioMoneda, 4, 0)) & """," &
                 """tipomoneda"":""" & TipoMoned & """," &
                """cuerpofactura"":[" & sb2.ToString & "]," &
                """formasdepago"":[" & sbFPAGO.ToString & "]" &
                 "}")
        ' Option 0 selects the invoice-issuing endpoint.
        Dim ipGen As String = ObtenerIPaction(0)
        Dim Resultado As String = PostComProcesar(ipGen, sb.ToString, "Bearer " & NovaToken)



        If AdministraResultadoNovus(Resultado) Then
            SendBito = "201|" & LocalAnswer
        Else
            ' On rejection, the number reserved above is returned to the same counter, so the next
            ' attempt reuses it.
            SendBito = "199|" & LocalAnswer
            '-- Devolver el serv al contador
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

        Return SendBito
    End Function
End Class
