' Sends electronic billing documents to a JSON web service. Settings come from a local
' configuration file, request bodies are built by string concatenation, and each request is posted
' with a bearer token. Each sending operation calls AbrirConfLocal when the token is still empty,
' builds its JSON, sends it through PostComProcesar, and passes the reply to AdministraResultadoX.
' That method parses the reply and leaves a pipe-delimited summary in the shared LocalAnswer
' field, and callers return "201|" or "199|" followed by that summary. ProcesaInvoice picks a
' standard builder or a point-of-sale builder from the configured billing mode. Both builders
' reserve a consecutive number first; when the service rejects the document, they give the number
' back and log the JSON.
Imports System.IO
Imports System.Net
Public Class FctDig_emisionCo
    ''' <summary>
    ''' Result summary written by AdministraResultadoX and read by each caller straight after it
    ''' returns. Every call overwrites it, so it only ever holds the latest reply, and each parse
    ''' starts by resetting it to a 199 placeholder.
    ''' </summary>
    Dim LocalAnswer As String = ""
    ''' <summary>
    ''' True only when field 3 of the configuration record is exactly "POS Electrónico", the same
    ''' text ListarConfOptions offers in CmbM1. ProcesaInvoice uses it to choose the point-of-sale
    ''' builder over the standard one.
    ''' </summary>
    Private TipoFacturaPOs As Boolean
    ''' <summary>
    ''' Service base address from field 19 of the configuration record. PostComProcesar appends a
    ''' trailing slash to this field in place, so after the first request the stored value keeps
    ''' that slash.
    ''' </summary>
    Private UrlLink As String
    ''' <summary>
    ''' Bearer token from field 2. A String field never assigned is Nothing, and VB's = treats
    ''' Nothing as equal to "", so the TokenMainEmisionCO = "" checks trigger the first
    ''' configuration load. A record with an empty token makes every call reload the file.
    ''' </summary>
    Private TokenMainEmisionCO As String
    ''' <summary>
    ''' Prefixes from fields 12 to 16: PrefijoInvoice1 for standard invoices, PrefijoInvoice2 for
    ''' point-of-sale invoices, the credit and debit note prefixes for standard notes, and
    ''' PrefijoNAjuste for both kinds of point-of-sale note.
    ''' </summary>
    Private PrefijoInvoice1 As String
    Private PrefijoInvoice2 As String
    Private PrefijoNotaCRedito As String
    Private PrefijoNotaDebito As String
    ''' <summary>
    ''' Field 7 of the record. It is written into the JSON header without quotes, so it must hold a
    ''' bare JSON number.
    ''' </summary>
    Private ResoltionNUmber As String
    ''' <summary>
    ''' Numbering range pairs loaded from fields 8 to 11 of the configuration record.
    ''' </summary>
    Private RangoDesde1 As String
    Private RangoHasta1 As String
    Private RangoDesde2 As String
    Private RangoHasta2 As String
    ''' <summary>
    ''' Field 0 of the record; both document builders put it in the customer email when the caller
    ''' passes an empty one.
    ''' </summary>
    Private NemailTrash As String
    Private PrefijoNAjuste As String
    ''' <summary>
    ''' Supplies the numeric identification_type_code and organization_type_code values from the
    ''' caller's descriptive iIdentifica and iTipoPer.
    ''' </summary>
    Dim nxprofilCountry As New Datas_COL
    ''' <summary>
    ''' Default base address handed out by GetLinkDefault; the address actually used for requests is
    ''' the one read from the configuration record.
    ''' </summary>
    Const LlinkkDefault As String = "https://test.endpoint.emision.co/"
    ''' <summary>
    ''' Query address ending in a document key parameter, returned by GetValidacionCufeURLDefault so
    ''' a caller can append the key.
    ''' </summary>
    Const cufedirchek As String = "https://catalogo-vpfe.dian.gov.co/document/searchqr?documentkey="
    Friend Function CheckConexionEmisionCO() As Boolean
        Try
            Dim hayinternet As Boolean = False
            hayinternet = True
            Return hayinternet
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Posts an annulment for one document to the Anular endpoint and returns "201|" or "199|" plus
    ''' LocalAnswer. Idtipoc maps 1 to "02", 2 to "03", 3 to "04", 4 to "05" and anything else to
    ''' "01". NroControl, not NroFactura, is sent as the document number, and the date and time are
    ''' passed through unchanged.
    ''' </summary>
    Friend Function AnularInvoice(Nserie As String, Idtipoc As Int16, NroFactura As String, NroControl As String, Observaciones As String, Nfecha As String, Nhora As String) As String
        Dim NUmeroDocumento As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        ' AbrirConfLocal's result is not checked. If loading fails, the token and address stay
        ' empty, the request fails later, and the caller still receives a 199 answer.
        If TokenMainEmisionCO = "" Then AbrirConfLocal()
        Dim Ntermino As Byte = 1
        Dim NnroDocumento As String = NroControl
        Dim ntipodocdian As String = "01"
        If Idtipoc = 1 Then
            ntipodocdian = "02"
        ElseIf Idtipoc = 2 Then
            ntipodocdian = "03"
        ElseIf Idtipoc = 3 Then
            ntipodocdian = "04"
        ElseIf Idtipoc = 4 Then
            ntipodocdian = "05"
        Else
            ntipodocdian = "01"
        End If
        Dim NxResultadoEnvio As String = "199|Error no Identificado"
        Dim sb As New System.Text.StringBuilder
        sb.Clear()
        ' Values are inserted with no JSON escaping, so each argument must be free of double
        ' quotes and backslashes to keep the body valid.
        sb.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & ntipodocdian & """,""numeroDocumento"":""" & NnroDocumento & """,""motivoAnulacion"":""" & Observaciones & """,""fechaAnulacion"":""" & Nfecha & """,""horaAnulacion"":""" & Nhora & """}")
        Dim SumEndPoint As String = "Anular"
        Dim Reply As String
        Reply = PostComProcesar(SumEndPoint, sb.ToString, "Bearer " & TokenMainEmisionCO)
        ' Only a 201-prefixed reply with status "success" counts as success. Because the caller
        ' prefixes LocalAnswer again, a rejection usually reads "199|199|…" and a success reads
        ' "201|True||…".
        If AdministraResultadoX(Reply) Then
            NxResultadoEnvio = "201|" & LocalAnswer
        Else
            NxResultadoEnvio = "199|" & LocalAnswer
        End If
        Return NxResultadoEnvio
    End Function

    ''' <summary>
    ''' Registers one numbering range for a series. It uses the same Idtipoc mapping as
    ''' AnularInvoice and sends a detalleAsignacion array with a single entry holding the start and
    ''' end numbers.
    ''' </summary>
    Friend Function AsignarNumeraciones(Nserie As String, Idtipoc As Int16, NDocInicia As String, NDocFin As String) As String
        Dim NUmeroDocumento As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        If TokenMainEmisionCO = "" Then AbrirConfLocal()

        Dim ntipodocdian As String = "01"
        If Idtipoc = 1 Then
            ntipodocdian = "02"
        ElseIf Idtipoc = 2 Then
            ntipodocdian = "03"
        ElseIf Idtipoc = 3 Then
            ntipodocdian = "04"
        ElseIf Idtipoc = 4 Then
            ntipodocdian = "05"
        Else
            ntipodocdian = "01"
        End If
        Dim NxResultadoEnvio As String = "199|Error no Identificado"
        Dim sb As New System.Text.StringBuilder
        sb.Clear()
        sb.Append("{""detalleAsignacion"":[{""serie"":""" & Nserie & """,""tipoDocumento"":""" & ntipodocdian & """,""numeroDocumentoInicio"":""" & NDocInicia & """,""numeroDocumentoFin"":""" & NDocFin & """}]}")
        Dim SumEndPoint As String = "AsignarNumeraciones"
        Dim Reply As String
        Reply = PostComProcesar(SumEndPoint, sb.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(Reply) Then
            NxResultadoEnvio = "201|" & LocalAnswer
        Else
            NxResultadoEnvio = "199|" & LocalAnswer
        End If
        Return NxResultadoEnvio
    End Function
    Friend Function GetLinkDefault() As String
        Return LlinkkDefault
    End Function
    Friend Function GetValidacionCufeURLDefault() As String
        Return cufedirchek
    End Function

    ''' <summary>
    ''' Asks the service to email a document. Here the type arrives as a letter code: NCD gives
    ''' "02", NDB "03", NTE "04", RIV "05" and anything else "01", the same codes AnularInvoice
    ''' derives from 1 to 4. Nrodoc is the document number sent, and the whole of emailstr becomes
    ''' the single element of the correos array.
    ''' </summary>
    Friend Function EnviarEmailInvoice(Nserie As String, IDTipoc As String, NroControl As String, emailstr As String, Nrodoc As String) As String
        Dim NxResultadoEnvio As String = "199|Error no Identificado"
        If TokenMainEmisionCO = "" Then AbrirConfLocal()
        Dim ntipodocdian As String = "01"
        If IDTipoc = "NCD" Then
            ntipodocdian = "02"
        ElseIf IDTipoc = "NDB" Then
            ntipodocdian = "03"
        ElseIf IDTipoc = "NTE" Then
            ntipodocdian = "04"
        ElseIf IDTipoc = "RIV" Then
            ntipodocdian = "05"
        Else
            ntipodocdian = "01"
        End If

        Dim sb2 As New System.Text.StringBuilder
        sb2.Clear()
        sb2.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & ntipodocdian & """,""numeroDocumento"":""" & Nrodoc & """,""correos"": [""" & emailstr & """]}")
        Dim SumEndPoint As String = "Correo/Enviar"
        Dim Reply As String
        Reply = PostComProcesar(SumEndPoint, sb2.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(Reply) Then
            NxResultadoEnvio = "201|" & LocalAnswer
        Else
            NxResultadoEnvio = "199|" & LocalAnswer
        End If
        Return NxResultadoEnvio
    End Function

    ''' <summary>
    ''' Queries the Ratreo endpoint for one document. It uses the same letter-code mapping as
    ''' EnviarEmailInvoice and NroControl as the document number; the reply is parsed and returned
    ''' like the other operations.
    ''' </summary>
    Friend Function RatrearEmailInvoice(Nserie As String, IDTipoc As String, NroControl As String) As String
        Dim NxResultadoEnvio As String = "199|Error no Identificado"
        If TokenMainEmisionCO = "" Then AbrirConfLocal()
        Dim ntipodocdian As String = "01"
        If IDTipoc = "NCD" Then
            ntipodocdian = "02"
        ElseIf IDTipoc = "NDB" Then
            ntipodocdian = "03"
        ElseIf IDTipoc = "NTE" Then
            ntipodocdian = "04"
        ElseIf IDTipoc = "RIV" Then
            ntipodocdian = "05"
        Else
            ntipodocdian = "01"
        End If
        Dim sb3 As New System.Text.StringBuilder
        sb3.Clear()
        sb3.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & ntipodocdian & """,""numeroDocumento"":""" & NroControl & """}")
        Dim SumEndPoint As String = "Ratreo"
        Dim Reply As String
        Reply = PostComProcesar(SumEndPoint, sb3.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(Reply) Then
            NxResultadoEnvio = "201|" & LocalAnswer
        Else
            NxResultadoEnvio = "199|" & LocalAnswer
        End If
        Return NxResultadoEnvio
    End Function

    ''' <summary>
    ''' Turns a "code|body" reply from PostComProcesar into True or False and leaves the summary in
    ''' LocalAnswer. Only code 201 with status "success" returns True; a 201 without success returns
    ''' False and keeps the placeholder. Any other code collects the document errors, shows them,
    ''' logs them through Errores_locales and returns False. After an exception, execution reaches
    ''' End Function, which returns the Boolean default False.
    ''' </summary>
    Friend Function AdministraResultadoX(errltexto As String) As Boolean
        Try
            ' Reset first so that an answer from an earlier call cannot survive an empty or
            ' failing reply.
            LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
            If errltexto = "" Then Return False
            ' The appended "|" guarantees two pieces even when the reply has no separator, and the
            ' limit of 2 keeps any "|" inside the JSON body intact. Example: "201|{...}" becomes
            ' "201|{...}|", which splits into "201" and "{...}|"; the next line then drops that
            ' trailing "|".
            Dim errl() As String = Split(errltexto & "|", "|", 2)
            errl(1) = errl(1).Substring(0, Math.Max(0, errl(1).Length - 1))
            Dim Respuesta As New RespuestaDian
            Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer
            ' JavaScriptSerializer maps the JSON onto RespuestaDian. A body that is not JSON, such
            ' as the "199|number description" text from a failed request, throws here and lands in
            ' the outer Catch.
            Respuesta = serializer.Deserialize(Of RespuestaDian)(errl(1))
            Dim tStatus As String = Respuesta.status

            Dim tmessage As String = Respuesta.message
            Dim emision_true As Boolean = True
            Dim sc_doc As String = ""
            ' Reading the status code is guarded separately, so a failure here shows the raw reply
            ' to the user before continuing.
            Try
                sc_doc = Respuesta.document.statusCode
            Catch ex As Exception
                MsgBox("Error con Mensaje: " & errltexto, MsgBoxStyle.Exclamation, "Error en proceso")
            End Try
            Dim sd_doc As String = Respuesta.document.statusDescription
            ' 201 is the prefix PostComProcesar gives to an HTTP 200, not a status code sent by
            ' the service.
            If errl(0) = "201" Then
                Dim GGapermitido As Boolean = False
                If tStatus = "success" Then
                    Dim nrof = Respuesta.document.number
                    Dim Ncufe = Respuesta.document.uuid
                    ' Pipe-delimited summary read by position. With uuid U, number N and
                    ' description D it is "True||U|00|0000|||N|D|", which splits into True, "", U,
                    ' "00", "0000", "", "", N, D, "". The uuid is therefore at index 2, the number
                    ' at 7 and the description at 8.
                    LocalAnswer = ("True||" & Ncufe & "|00|0000|" & "|" & "|" & nrof & "|" & sd_doc & "|")
                    emision_true = False
                    GGapermitido = True
                End If
                Return GGapermitido

            Else
                Dim Tiene_error As Boolean = False
                If Not IsNothing(Respuesta.document.errors) Then
                    Tiene_error = True
                End If
                Dim errorstr As String = ""
                If Tiene_error Then
                    ' Error texts are joined end to end with nothing between them; when the list
                    ' is missing, errorstr stays empty.
                    For Each itemerr As String In Respuesta.document.errors
                        errorstr += itemerr
                    Next
                End If
                ' The message is the status code, the service message and the joined errors
                ' separated by spaces. It goes into LocalAnswer, a message box and
                ' Errores_locales.
                Dim Noticia1 As String = sc_doc & " " & tmessage & " " & errorstr
                If emision_true Then
                    LocalAnswer = "199|" & Noticia1 & "|"
                    MsgBox(Noticia1, MsgBoxStyle.Exclamation, "Resultado con Errores")
                    Errores_locales("", Noticia1, errorstr)
                    Return False
                End If
            End If

        Catch ex As Exception
            ' The exception text replaces the answer, padded with zero fields like the initial
            ' placeholder so the field positions stay the same.
            LocalAnswer = "199|" & ex.Message & "|0|0|0|0|0|0|0"
        End Try
    End Function

    ''' <summary>
    ''' Reads the configuration record from the Servicios folder under RutaMain and EmpFolder.
    ''' LineInput drops line breaks, so a multi-line file is joined into one string with nothing
    ''' between the lines. It returns "" when the file is missing or reading fails, which
    ''' AbrirConfLocal rejects because splitting "" yields a single piece.
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim CarpMain As Object = RutaMain.ToString + EmpFolder + "Servicios\confTemisionCo_Key.dll"
        Try
            If Not My.Computer.FileSystem.FileExists(CarpMain) Then Return ""
            Dim direup As String = ""
            ' OpenConfDfacture and Save_ConfDfacture both use file number 1, and AbrirConfLocal's
            ' Catch closes it, so these calls must not overlap.
            FileOpen(1, CarpMain, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                direup += LineInput(1)
            Loop
            FileClose(1)
            Return direup
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the configuration file with toprint, because OpenMode.Output discards any
    ''' existing content. PrintLine adds a line break, which LineInput drops when OpenConfDfacture
    ''' reads the file back. toprint must follow the "||"-separated field layout that AbrirConfLocal
    ''' reads by position. Returns False if opening or writing fails.
    ''' </summary>
    Public Function Save_ConfDfacture(toprint As String) As Boolean
        Dim CarpMain As Object = RutaMain.ToString + EmpFolder + "Servicios\confTemisionCo_Key.dll"
        Try
            FileOpen(1, CarpMain, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills the labels and combo boxes of the Fact_digi_config form for this service. The two
    ''' CmbM1 entries are the texts stored in field 3 of the record, and AbrirConfLocal switches to
    ''' point-of-sale mode only on an exact match with the second one. CmbM2 to CmbM4 are cleared
    ''' and left empty.
    ''' </summary>
    Friend Sub ListarConfOptions()
        With Fact_digi_config
            .Lbldet1.Text = "Email Recolecta"
            .Lbldet2.Text = "No determinado"
            .Lbldet3.Text = "Token"
            .Lbldet3Ext.Text = "No determinado"
            .Lbldet4Ext.Text = "Url Servicio"
            .Lbldet4.Text = "Opciones de Facturación"
            .CmbM1.Items.Clear()
            .CmbM1.Items.Add("Factura Electrónica")
            .CmbM1.Items.Add("POS Electrónico")
            .Lbldet5.Text = "No definido"
            .CmbM2.Items.Clear()
            .Lbldet6.Text = "No definido"
            .CmbM3.Items.Clear()
            .Lbldet7.Text = "No definido"
            .CmbM4.Items.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Returns "201|body" for HTTP 200, "status|body" for another status, and "199|error" on any
    ''' other exception in the request.
    ''' </summary>
    Private Function PostComProcesar(EndPointR As String, DatosSTR As String, TokenBearer As String) As String
        Dim answerICHIN As String = ""

        ' This changes the field itself, so the slash stays for later calls. Together with
        ' removing a leading slash from the endpoint below, both "/api/v1/service/invoice" and
        ' "api/v1/service/credit-note" end up joined with exactly one slash; for example, base "B"
        ' and "/Anular" give "B/Anular".
        If Microsoft.VisualBasic.Right(UrlLink, 1) <> "/" Then UrlLink &= "/"
        If Microsoft.VisualBasic.Left(EndPointR, 1) = "/" Then
            EndPointR = EndPointR.Remove(0, 1)
        End If
        Dim llinkk As String = UrlLink & EndPointR
        Try
            ' When no address was loaded, the link is only "/" plus the endpoint, which is not an
            ' absolute address; creating the request then fails and the last Catch answers "199|".
            Dim request As HttpWebRequest = HttpWebRequest.Create(llinkk)
            request.Method = "POST"
            request.ContentType = "application/json"
            request.Accept = "application/json"
            If TokenBearer <> "" Then
                request.Headers.Add("Authorization", TokenBearer)
            End If
            Dim cadena2Proc As String = DatosSTR

            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(cadena2Proc)
            ' ContentLength must be the byte count, not the character count. In UTF-8 an accented
            ' letter such as "ó" takes two bytes, so a 10-character body containing one of them is
            ' 11 bytes.
            request.ContentLength = data.Length
            Using stream As Stream = request.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using
            Using Response As HttpWebResponse = request.GetResponse()
                Dim statusCode = CInt(Response.StatusCode)
                Using Reader As New IO.StreamReader(Response.GetResponseStream)

                    Dim responseString As String = Reader.ReadToEnd()
                    ' Only HTTP 200 becomes the "201|" prefix that AdministraResultadoX accepts.
                    ' GetResponse throws WebException for error statuses, so those arrive through
                    ' the Catch as "status|body".
                    If statusCode = 200 Then
                        answerICHIN = "201|" & responseString
                    Else
                        answerICHIN = statusCode & "|" & responseString
                    End If
                End Using

            End Using
            Return answerICHIN
        Catch wex As WebException When wex.Response IsNot Nothing
            Using Reader As New IO.StreamReader(wex.Response.GetResponseStream)
                Return CInt(CType(wex.Response, HttpWebResponse).StatusCode) & "|" & Reader.ReadToEnd()
            End Using
        Catch
            ' Err holds the caught exception's number and description. This text is not JSON, so
            ' AdministraResultadoX fails to parse it and records the parse error instead.
            Return "199|" & Err.Number & " " & Err.Description
        End Try

    End Function
    ''' <summary>
    ''' Splits the configuration record on "||" into positional fields: 0 collection email, 2 token,
    ''' 3 billing mode, 7 resolution number, 8 to 11 ranges, 12 to 16 prefixes and 19 service
    ''' address. Fields 1, 4, 5, 6, 17 and 18 are not read here. Callers run it lazily when the
    ''' token is still empty and do not check its result.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            Dim Busccontroles() As String = Split(OpenConfDfacture, "||")
            'Validar si es debe reajustar los componentes
            Dim itemsCount As Integer = UBound(Busccontroles)
            ' A UBound below 8 means fewer than nine fields; an empty file, for example, gives
            ' one. A record with 9 to 19 fields passes this test but fails at the first missing
            ' index. Fields assigned before that point keep their new values, and the Catch
            ' returns False.
            If itemsCount < 8 Then Return False
            NemailTrash = Busccontroles(0)
            TokenMainEmisionCO = Busccontroles(2)
            TipoFacturaPOs = False
            If Busccontroles(3) = "POS Electrónico" Then TipoFacturaPOs = True
            ResoltionNUmber = Busccontroles(7)

            RangoDesde1 = Busccontroles(8)
            RangoHasta1 = Busccontroles(9)
            RangoDesde2 = Busccontroles(10)
            RangoHasta2 = Busccontroles(11)

            PrefijoInvoice1 = Busccontroles(12)
            PrefijoInvoice2 = Busccontroles(13)
            PrefijoNotaCRedito = Busccontroles(14)
            PrefijoNotaDebito = Busccontroles(15)
            PrefijoNAjuste = Busccontroles(16)
            UrlLink = Busccontroles(19)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Entry point for sending a sales document. Only fresh documents with Nrft "0" are accepted,
    ''' so both builders always reserve a new consecutive number and give it back if the service
    ''' rejects the document. The configured billing mode, not Idtipoc, decides between the
    ''' point-of-sale and standard builders. Inside either builder, Idtipoc 1 selects a credit note,
    ''' 2 a debit note and any other value an invoice.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Int16, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double,
                                   MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double,
                                   Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String,
                                   Nemail As String, itipocon As String, iTipoPer As String, iIdentifica As String, codextras As String, FechaEmite As String,
                                   FechaVence As String, NPedido As String, Nvendedor As String, Transporte As String, CajasBul As String,
                                   MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                   BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NmontoIGTF As Double, NmonedaFCT As String, NtasaCambio As Double, Fechaafect As String, ELmotivo As String, Cod_uuid As String,
                                   MontoFCtAfect As Double, Reteniva As Double, RetenIslr As Double) As String
        If Nrft <> "0" Then Return "199|Reimpresión No valida para este documento"
        ' Loading must happen before TipoFacturaPOs is read, since only AbrirConfLocal sets that
        ' flag.
        If TokenMainEmisionCO = "" Then AbrirConfLocal()

        Dim NxResultadoEnvio As String = ""
        If TipoFacturaPOs Then
            NxResultadoEnvio = ProcesarDocEPOS(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                   Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail, itipocon, iTipoPer, iIdentifica, codextras, FechaEmite, FechaVence, NPedido, Nvendedor,
                                   Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount,
                                   BasesImpoThrids, TaxAmountThirds, NmontoIGTF, NmonedaFCT, NtasaCambio, Fechaafect, ELmotivo, Cod_uuid, MontoFCtAfect, Reteniva, RetenIslr)
        Else
            NxResultadoEnvio = ProcesarDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                   Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail, itipocon, iTipoPer, iIdentifica, codextras, FechaEmite, FechaVence, NPedido, Nvendedor,
                                   Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount,
                                   BasesImpoThrids, TaxAmountThirds, NmontoIGTF, NmonedaFCT, NtasaCambio, Fechaafect, ELmotivo, Cod_uuid, MontoFCtAfect, Reteniva, RetenIslr)
        End If

        Return NxResultadoEnvio
    End Function

    ''' <summary>
    ''' Builds a standard electronic invoice or note as JSON from the totals, the customer data and
    ''' the rows of the DataGridView passed in Obji, then posts it and interprets the reply. The
    ''' body is assembled from separate builders in a fixed order: header, customer, payment forms,
    ''' allowances, tax totals, monetary totals, lines. Every piece except the lines ends with a
    ''' comma, so the lines must stay last to close the object.
    ''' </summary>
    Private Function ProcesarDocInvoice(Idtipoc As Int16, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoApagar As Double,
                                   MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double,
                                   Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String,
                                   Nemail As String, itipocon As String, iTipoPer As String, iIdentifica As String, codextras As String, FechaEmite As String,
                                   FechaVence As String, NPedido As String, Nvendedor As String, Transporte As String, CajasBul As String,
                                   MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                   BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NmontoIGTF As Double, NmonedaFCT As String, NtasaCambio As Double, Fechaafect As String, ELmotivo As String, Cod_uuid As String,
                                   MontoFCtAfect As Double, Reteniva As Double, RetenIslr As Double) As String
        Dim NUmeroDocumento As String = "Error de proceso de facturación al recuperar el numero de Documento"
        ' Dates are rendered by FechaFormatedYMD with slashes turned into dashes. The same strings
        ' are parsed back with CDate when the payment term is computed.
        Dim FechaEmite0 As String = FechaFormatedYMD(FechaEmite).Replace("/", "-")
        Dim FechaVence0 As String = FechaFormatedYMD(FechaVence).Replace("/", "-")
        If Fechaafect <> "" Then Fechaafect = FechaFormatedYMD(Fechaafect).Replace("/", "-")
        ' The issue time is the local clock at build time, not a value supplied by the caller.
        Dim HoraEmit As String = Format(TimeOfDay, "HH:mm:ss")

        If Nemail = "" Then Nemail = NemailTrash

        Dim DescuentoGlobalPerc As Double = 0
        Dim ISO4217Code = "COP"
        Dim NumeradorSeqFactura As String
        Dim PrefijoSeqFactura As String
        Dim TipoFCtAfectada As String
        ' Invoice defaults: NtipoDocumentoDian "10" goes into operation_type_code and NtermCode
        ' "01" into document_type_code. Credit notes switch these to "20" and "91", debit notes to
        ' "30" and "92".
        Dim NtipoDocumentoDian = "10"
        Dim NtermCode = "01"
        Dim EndPointSufix As String = "/api/v1/service/invoice"
        If Idtipoc = 1 Then
            NtermCode = "91"
            NtipoDocumentoDian = "20"
            If Nrft = "0" Then
                ' All three document kinds draw from counter "t". A result of 0 stops the method
                ' before anything is sent, returning the message held in NUmeroDocumento.
                NCreditoGeneral = AumentarNumbers("t"c)
                TipoFCtAfectada = NrofctAfectada
                If NCreditoGeneral = 0 Then Return NUmeroDocumento
            Else
                NCreditoGeneral = Nrft
            End If
            NumeradorSeqFactura = NCreditoGeneral
            PrefijoSeqFactura = Me.PrefijoNotaCRedito
            ' Unlike the invoice default, these suffixes have no leading slash; PostComProcesar
            ' accepts both forms.
            EndPointSufix = "api/v1/service/credit-note"

        ElseIf Idtipoc = 2 Then
            NtermCode = "92"
            NtipoDocumentoDian = "30"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("t"c)
                TipoFCtAfectada = NrofctAfectada
                If NDebitogeneral = 0 Then Return NUmeroDocumento
            Else
                NDebitogeneral = Nrft
            End If
            NumeradorSeqFactura = NDebitogeneral
            PrefijoSeqFactura = Me.PrefijoNotaDebito
            EndPointSufix = "api/v1/service/debit-note"
        Else
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("t"c)
                If NFacturaGeneral = "0" Then Return NUmeroDocumento
            Else
                NFacturaGeneral = Nrft
            End If
            NumeradorSeqFactura = NFacturaGeneral
            PrefijoSeqFactura = Me.PrefijoInvoice1
        End If
        Dim Nrespuesta As String = "199|Error no Identificado"

        Dim sb4 As New System.Text.StringBuilder
        sb4.Clear()
        Dim psb1 As New System.Text.StringBuilder
        Dim psb2 As New System.Text.StringBuilder
        Dim psb4 As New System.Text.StringBuilder
        Dim psb3 As New System.Text.StringBuilder
        Dim ci As New System.Text.StringBuilder
        Dim psb6 As New System.Text.StringBuilder

        psb1.Clear()
        psb2.Clear()
        psb3.Clear()
        psb4.Clear()
        ci.Clear()
        psb6.Clear()
        ' Notes reference the affected document: its number in upper case, its uuid from Cod_uuid
        ' and its converted issue date.
        If Idtipoc = 1 Or Idtipoc = 2 Then
            psb1.Append("""billing_reference"": {""number"":""" & NrofctAfectada.ToUpper & """,""uuid"":""" & Cod_uuid & """,""issue_date"":""" & Fechaafect & """},""discrepancy_response"":{""correction_concept_code"":""2""},")
        End If
        psb1.Append("""number"":""" & NumeradorSeqFactura & """,""prefix"":""" & PrefijoSeqFactura & """,""operation_type_code"":""" & NtipoDocumentoDian & """,""document_type_code"":""" & NtermCode &
                    """,""resolution_number"":" & ResoltionNUmber & ",""date"":""" & FechaEmite0 & """,""time"":""" & HoraEmit & """,""currency_type_code"":""COP"",")

        psb1.Append("""send"":true,")
        Dim defaultOfficial As String = "05001"
        ' codextras is split on "*". With at least five pieces, the municipality code is piece 1
        ' followed by piece 3, so "x*AA*y*BBB*z" gives "AABBB"; with fewer pieces, "05001" is
        ' sent.
        Dim treatergrups() As String = Split(codextras, "*")
        If UBound(treatergrups) > 3 Then defaultOfficial = treatergrups(1) & treatergrups(3)
        Dim DefaultTipoRegimen As Byte = 49
        ' Only the exact text "Común" switches the regime code from 49 to 48.
        If itipocon = "Común" Then DefaultTipoRegimen = 48

        Dim ntipoidemision As Byte = nxprofilCountry.DevTipoIdentificationInt(iIdentifica)
        Dim ntipopersonaNum As Byte = nxprofilCountry.DevTipoPersonaColInt(iTipoPer)
        Ntelefcliente = Ntelefcliente.Replace("/", "").Replace(",", "")
        Dim DIgitoV As String = "" & ntipoidemision
        Dim DIgitoVid As String = ""
        Dim Ctermin As String = "" & DefaultTipoRegimen
        Dim dvstr As String = ""
        Dim Liabilty_typex As String = "R-99-PN"
        Dim Identifica As String = cii
        ' For identification type 31, the last character of cii is the check digit: "1234567890"
        ' is sent as 123456789 with dv 0, and the organization type is forced to 1. cii must not
        ' be empty here, or Substring throws.
        If DIgitoV = "31" Then
            Identifica = cii.Substring(0, cii.Length - 1)
            DIgitoVid = cii.Substring(cii.Length - 1, 1)
            ntipopersonaNum = "1"
            Ctermin = "" & DefaultTipoRegimen
            dvstr = """dv"":" & DIgitoVid & ","
        End If

        Dim Liabilty_type = """liability_type_code"":""" & Liabilty_typex & """"
        ' identification_number and dv are unquoted JSON numbers, so cii must contain digits only.
        ' Name and address pass through JsonTexto, while phone and email are inserted as they are.
        psb2.Append("""customer"": {""identification_number"":" & Identifica & "," & dvstr & """name"":""" & JsonTexto(clinti) & """,""phone"":""" & Ntelefcliente & """,""address"":""" & JsonTexto(Ndireccione) & """,""email"":""" & Nemail & """,""merchant_registration"":""No tiene"",""identification_type_code"":""" & ntipoidemision & """,""language_code"":""es"",""organization_type_code"":""" & ntipopersonaNum & """,""country_code"":""CO"",""municipality_code"":""" & defaultOfficial & """,""regime_type_code"":""" & Ctermin & """,""tax_code"":""01""," & Liabilty_type & "},")
        ' A credit sale (Cond_pago True) sends payment form "2" with a due date and term. A cash
        ' sale sends form "1", with method "10" when MontosPagados(0) is positive and "1"
        ' otherwise.
        Dim PAymentMethod = "1"
        If Cond_pago Then PAymentMethod = "2"
        Dim ThirdPayType = "1"
        psb3.Append("""payment_forms"": [")

        If Cond_pago Then
            ' The term is the number of days between the two converted dates, raised to 1 when the
            ' due date is the same day or earlier; same-day dates give 0 and are sent as 1.
            Dim DiasVencimiento As Integer = DateDiff(DateInterval.Day, CDate(FechaEmite0), CDate(FechaVence0))
            If DiasVencimiento <= 0 Then
                DiasVencimiento = 1
            End If
            psb3.Append("{""payment_form_code"":""" & PAymentMethod & """,""payment_due_date"":""" & FechaVence0 & """,""duration_measure"":""" & DiasVencimiento & """,""payment_method_code"":""" & ThirdPayType & """}")
            psb3.Append("],")
        Else
            Dim minicontrol As Boolean = False
            ' MontosPagados needs at least one element on this path. Only one payment entry is
            ' ever written, so minicontrol stays False and no separating comma is added.
            If MontosPagados(0) > 0 Then
                ThirdPayType = "10"
                If minicontrol Then psb3.Append(",")
                psb3.Append("{""payment_form_code"":""" & PAymentMethod & """,""payment_method_code"":""" & ThirdPayType & """}")
            Else
                ThirdPayType = "1"
                If minicontrol Then psb3.Append(",")
                psb3.Append("{""payment_form_code"":""" & PAymentMethod & """,""payment_method_code"":""" & ThirdPayType & """}")
            End If
            psb3.Append("],")
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''PreProcesado apartados de AllowanceCharge***********
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim AllowanceCharge_Injec As Boolean = False
        Dim psbAllowanceCharge As New System.Text.StringBuilder
        psbAllowanceCharge.Clear()
        ' Discount and surcharge become document-level allowance entries, and the surcharge base
        ' is the subtotal after discount. Example: Nsubtotal 1000, Tot_Desc 100 and Tot_Recargo 50
        ' give a discount of 100 on base 1000 and a surcharge of 50 on base 900.
        If Tot_Desc > 0 Or Tot_Recargo > 0 Then
            psbAllowanceCharge.Append("""allowance_charges"": [")
            If Tot_Desc > 0 Then
                ' Each amount passes through LTmonedaCH with NtasaCambio, My_Formati with DecTot
                ' and PrepararMontosDBLparaDB. Any comma is then replaced by a dot, so every JSON
                ' amount uses a dot as its decimal separator.
                psbAllowanceCharge.Append("{""charge_indicator"":false,""discount_code"":""01"",""allowance_charge_reason"":""Descuento"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, ISO4217Code), DecTot)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, ISO4217Code), DecTot)).Replace(",", ".") & """}")
                AllowanceCharge_Injec = True
            End If
            If Tot_Recargo > 0 Then
                ' The comma separator is added only when the discount entry was written before the
                ' surcharge.
                If AllowanceCharge_Injec Then psbAllowanceCharge.Append(",")
                psbAllowanceCharge.Append("{""charge_indicator"":true,""discount_code"":""00"",""allowance_charge_reason"":""Recargo"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, ISO4217Code), DecTot)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal - Tot_Desc, ISO4217Code), DecTot)).Replace(",", ".") & """}")
            End If
            psbAllowanceCharge.Append("],")
        End If

        ''''''''''''''''''{------TaxTotal Suplido------}''''''
        Dim TaxTxOnly As Double = TaxAmount(0) + TaxAmount(1) + TaxAmount(2)
        Dim TaxTotal_Injec As Boolean = False
        ' Per-rate tax summary: indexes 0, 1 and 2 of TaxAmount and BasesImpo pair with Iva1, Iva2
        ' and Iva3. The first two use tax code "01" and the third "04". The block is omitted when
        ' the three amounts add up to 0 or less, so TaxAmount needs at least three elements.
        If TaxTxOnly > 0 Then
            psb4.Append("""tax_totals"": [")
            If TaxAmount(0) > 0 Then
                psb4.Append("{""tax_code"":""" & "01" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(0), ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(0), ISO4217Code), DecTot)).Replace(",", ".") & """}")
                TaxTotal_Injec = True
            End If
            If TaxAmount(1) > 0 Then
                If TaxTotal_Injec Then psb4.Append(",")
                psb4.Append("{""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(1), ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(1), ISO4217Code), DecTot)).Replace(",", ".") & """}")
                TaxTotal_Injec = True
            End If
            If TaxAmount(2) > 0 Then
                If TaxTotal_Injec Then psb4.Append(",")
                psb4.Append("{""tax_code"":""04"",""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(2), ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(2), ISO4217Code), DecTot)).Replace(",", ".") & """}")
                TaxTotal_Injec = True
            End If
            psb4.Append("],")
        End If
        ''''''{------TaxTotal Suplido------}''''''

        ''''''{------Monetary}''''''
        Dim Montary_type As String = "legal_monetary_totals"
        ' Debit notes name this block requested_monetary_totals; invoices and credit notes use
        ' legal_monetary_totals.
        If Idtipoc = 2 Then Montary_type = "requested_monetary_totals"

        ' BasesImpo needs at least five elements, because index 4 is subtracted from the subtotal
        ' for tax_exclusive_amount. tax_inclusive_amount is the amount payable minus the
        ' surcharge. Example: Nsubtotal 1000, BasesImpo(4) 200, MontoApagar 1140 and Tot_Recargo
        ' 50 give 800, 1090 and a payable amount of 1140.
        Dim TotalBasimp = Nsubtotal - BasesImpo(4)
        psb6.Append("""" & Montary_type & """: {""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, ISO4217Code), DecTot)).Replace(",", ".") & """,""tax_exclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TotalBasimp, ISO4217Code), DecTot)).Replace(",", ".") & """,""tax_inclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoApagar - Tot_Recargo, ISO4217Code), DecTot)).Replace(",", ".") & """,""allowance_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, ISO4217Code), DecTot)).Replace(",", ".") & """,""charge_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, ISO4217Code), DecTot)).Replace(",", ".") & """,""payable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoApagar, ISO4217Code), DecTot)).Replace(",", ".") & """},")
        '''''{-------Monetary}''''''
        '''  Register items preprocessing
        Dim Itemid_Type As String = "invoice_lines"
        ' The line array is named after the document type, matching the endpoint chosen above.
        If Idtipoc = 1 Then
            Itemid_Type = "credit_note_lines"
        ElseIf Idtipoc = 2 Then
            Itemid_Type = "debit_note_lines"
        End If
        ci.Append("""" & Itemid_Type & """: [")
        Dim NoFirtsRegist As Boolean = False
        ' Obji must be a DataGridView. The JSON uses column 0 for quantity, 1 for code, 2 for
        ' description, 3 for unit price, 5 for tax name and 16 for the line discount percent.
        Dim GridsET As DataGridView = Obji
        Dim NitemsITmes As Integer = GridsET.Rows.Count

        For i As Integer = 0 To GridsET.Rows.Count - 1
            '----Pre proccess detail
            Dim TaxesAply As Byte = 1 'Calulating taxes included
            If Val(GridsET.Item(13, i).Value) = 1 Then TaxesAply = 2 'Cuando el item no aplica Iva
            Dim TotalTaspaySuplido As Double = 0
            ' A non-numeric discount cell counts as 0 percent.
            If IsNumeric(GridsET.Item(16, i).Value) Then TotalTaspaySuplido = GridsET.Item(16, i).Value
            Dim Cantidad As Double = My_Formati(GridsET.Item(0, i).Value, 3)
            Dim ValorUnitario As Double = My_Formati(GridsET.Item(3, i).Value, DecTot)

            ' Line arithmetic, each step passed through My_Formati. Quantity 2 at price 50 with a
            ' 10 percent discount gives subtotal 100, discount 10 and line amount 90, which is
            ' sent as line_extension_amount, and a unit price of 45 after discount.
            Dim Vsubtota As Double = My_Formati(ValorUnitario * Cantidad, DecTot)
            Dim ValorPercDescuento As Double = My_Formati(Vsubtota * TotalTaspaySuplido / 100, DecTot)
            Dim ValorPriceBasic As Double = My_Formati(Vsubtota - ValorPercDescuento, DecTot)
            Dim CodeArticulo As String = GridsET.Item(6, i).Value
            Dim ValorFichasEtc As Double = 0
            Dim ValorCashreferund As Double = 0

            ValorPriceBasic = My_Formati(ValorPriceBasic - (ValorFichasEtc + ValorCashreferund), DecTot)
            Dim ValorTotPercDesc As Double = My_Formati(ValorPercDescuento + ValorFichasEtc - ValorCashreferund, DecTot)
            DescuentoGlobalPerc += ValorPercDescuento

            Dim NCantImp As Double = DevTaxNowValorDbl(GridsET.Item(5, i).Value)
            Dim MontoImpuesto As Double = 0
            ' The discounted unit price is recomputed by division. A quantity of 0 gives Infinity
            ' or NaN rather than an exception, because Double division does not throw.
            Dim ValorUnitarioIWtax As Double = ValorPriceBasic / Cantidad
            Dim DET_Impuesto_type As String = ""

            If NoFirtsRegist Then ci.Append(",")
            '---Fin pre processing detail

            ci.Append("{""unit_measure_code"":""" & 94 & """,""invoiced_quantity"":""" & PrepararMontosDBLparaDB(Cantidad) & """,""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, ValorPriceBasic, ISO4217Code), DecTot)).Replace(",", ".") & """,""free_of_charge_indicator"":false,""description"":""" & GridsET.Item(2, i).Value.ToString.Replace(",", "") & """,""code"":""" & GridsET.Item(1, i).Value & """,""item_identification_type_code"":""" & "999" & """,""price_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, ValorUnitarioIWtax, ISO4217Code), DecTot)).Replace(",", ".") & """,""base_quantity"":""" & PrepararMontosDBLparaDB(Cantidad) & """")

            ' A line gets its own tax entry only when DevTaxNowValorDbl gives a positive value for
            ' the tax named in column 5. That name is then matched against DevTaxNameSTR(1) to (3)
            ' to choose Iva1, Iva2 or Iva3 and the tax code.
            If NCantImp > 0 Then
                ci.Append(",")
                ci.Append("""tax_totals"": [{")
                ' The taxable base equals the discounted line amount again; with base 90 and Iva1
                ' 19, the tax is 90 × 0.19 = 17.1.
                Dim RateBaseImpo As Double = ValorUnitarioIWtax * Cantidad
                If GridsET.Item(5, i).Value = DevTaxNameSTR(1) Then
                    ' Converts the configured percentage to a rate. Iva1 = 19 formats as "19.00" or
                    ' "19,00", whose dot or comma is removed, giving "0.1900", so 0.19 in either
                    ' culture. This works only for percentages below 100; 100 would give 0.1.
                    Dim PriceTaxAmount As Double = My_Formati(RateBaseImpo * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot)
                    ci.Append("""tax_code"":""" & "01" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, PriceTaxAmount, ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RateBaseImpo, ISO4217Code), DecTot)).Replace(",", ".") & """")
                ElseIf GridsET.Item(5, i).Value = DevTaxNameSTR(2) Then
                    Dim PriceTaxAmount As Double = My_Formati(RateBaseImpo * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot)
                    ci.Append("""tax_code"":""" & "01" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, PriceTaxAmount, ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RateBaseImpo, ISO4217Code), DecTot)).Replace(",", ".") & """")
                ElseIf GridsET.Item(5, i).Value = DevTaxNameSTR(3) Then
                    Dim PriceTaxAmount As Double = My_Formati(RateBaseImpo * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot)
                    ci.Append("""tax_code"":""" & "04" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, PriceTaxAmount, ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RateBaseImpo, ISO4217Code), DecTot)).Replace(",", ".") & """")
                End If
                ci.Append("}]")
            End If
            ci.Append("}")

            NoFirtsRegist = True
        Next
        ci.Append("]")

        ' The outer braces wrap the pieces in the order that keeps every trailing comma followed
        ' by another member.
        sb4.Append("{" & psb1.ToString & psb2.ToString & psb3.ToString & psbAllowanceCharge.ToString & psb4.ToString & psb6.ToString & ci.ToString & "}")
        Dim ResUltimo As String
        ResUltimo = PostComProcesar(EndPointSufix, sb4.ToString, "Bearer " & TokenMainEmisionCO)
        ' On success, LocalAnswer holds the positional uuid and number summary from
        ' AdministraResultadoX, returned after "201|".
        If AdministraResultadoX(ResUltimo) Then
            Nrespuesta = "201|" & LocalAnswer
        Else
            Nrespuesta = "199|" & LocalAnswer
            If Nrft = "0" Then DisminuirNumbers("t"c) 'retornar el consecutivo en caso de error;
            ' The JSON that was sent is appended to a daily file under RutaLocal and EmpFolder,
            ' named from day, month and year without zero padding, so failed bodies from one day
            ' accumulate in one file.
            Dim CarpetaError As String = RutaLocal.ToString + EmpFolder + "Errores\"
            Dim DireccionError As String = CarpetaError + "JsonError-" & Today.Day & "-" & Today.Month & "-" & Today.Year & ".txt"
            GuardarCualquierDato_Append(DireccionError, sb4.ToString)
        End If
        Return Nrespuesta
    End Function

    ''' <summary>
    ''' Point-of-sale variant of ProcesarDocInvoice, with the same signature and mostly the same
    ''' body layout. It draws numbers from counter "u" instead of "t" and adds cash register,
    ''' customer benefit and software manufacturer blocks to the header. Type 31 customers are sent
    ''' with liability code "O-13". Invoices post to the pos endpoint, and both note types post to
    ''' the credit-note-equivalent endpoint with PrefijoNAjuste.
    ''' </summary>
    Private Function ProcesarDocEPOS(Idtipoc As Int16, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoApagar As Double,
                                   MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double,
                                   Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String,
                                   Nemail As String, itipocon As String, iTipoPer As String, iIdentifica As String, codextras As String, FechaEmite As String,
                                   FechaVence As String, NPedido As String, Nvendedor As String, Transporte As String, CajasBul As String,
                                   MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                   BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NmontoIGTF As Double, NmonedaFCT As String, NtasaCambio As Double, Fechaafect As String, ELmotivo As String, Cod_uuid As String,
                                   MontoFCtAfect As Double, Reteniva As Double, RetenIslr As Double) As String
        Dim NUmeroDocumento As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim FechaEmite0 As String = FechaFormatedYMD(FechaEmite).Replace("/", "-")
        Dim FechaVence0 As String = FechaFormatedYMD(FechaVence).Replace("/", "-")
        If Fechaafect <> "" Then Fechaafect = FechaFormatedYMD(Fechaafect).Replace("/", "-")
        Dim HoraEmit As String = Format(TimeOfDay, "HH:mm:ss")

        If Nemail = "" Then Nemail = NemailTrash

        Dim DescuentoGlobalPerc As Double = 0
        Dim ISO4217Code = "COP"
        Dim NumeradorSeqFactura As String
        Dim PrefijoSeqFactura As String
        Dim TipoFCtAfectada As String
        ' Here NtipoDocumentoDian fills document_type_code: "20" for an invoice, "94" for a credit
        ' note and "93" for a debit note. operation_type_code is the constant "10".
        Dim NtipoDocumentoDian = "20"
        Dim NtermCode = "10"
        Dim EndPointSufix As String = "/api/v1/service/pos"
        If Idtipoc = 1 Then
            NtipoDocumentoDian = "94"
            NtermCode = "20"
            If Nrft = "0" Then
                ' Counter "u" is separate from the standard counter "t", so point-of-sale
                ' documents keep their own sequence for invoices and both note types.
                NCreditoGeneral = AumentarNumbers("u"c)
                TipoFCtAfectada = NrofctAfectada
                If NCreditoGeneral = 0 Then Return NUmeroDocumento
            Else
                NCreditoGeneral = Nrft
            End If
            NumeradorSeqFactura = NCreditoGeneral
            PrefijoSeqFactura = Me.PrefijoNAjuste
            EndPointSufix = "/api/v1/service/credit-note-equivalent"
        ElseIf Idtipoc = 2 Then
            NtipoDocumentoDian = "93"
            NtermCode = "30"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("u"c)
                TipoFCtAfectada = NrofctAfectada
                If NDebitogeneral = 0 Then Return NUmeroDocumento
            Else
                NDebitogeneral = Nrft
            End If
            NumeradorSeqFactura = NDebitogeneral
            PrefijoSeqFactura = Me.PrefijoNAjuste
            ' Debit notes share the credit notes' endpoint and prefix. Only document type "93",
            ' the requested_monetary_totals block and the debit_note_lines array tell them apart.
            EndPointSufix = "/api/v1/service/credit-note-equivalent"
        Else
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("u"c)
                If NFacturaGeneral = "0" Then Return NUmeroDocumento
            Else
                NFacturaGeneral = Nrft
            End If
            NumeradorSeqFactura = NFacturaGeneral
            PrefijoSeqFactura = Me.PrefijoInvoice2
        End If
        Dim Nrespuesta As String = "199|Error no Identificado"

        Dim sb4 As New System.Text.StringBuilder
        sb4.Clear()
        Dim psb1 As New System.Text.StringBuilder
        Dim psb2 As New System.Text.StringBuilder
        Dim psb4 As New System.Text.StringBuilder
        Dim psb3 As New System.Text.StringBuilder
        Dim ci As New System.Text.StringBuilder
        Dim psb6 As New System.Text.StringBuilder
        psb1.Clear()
        psb2.Clear()
        psb3.Clear()
        psb4.Clear()
        ci.Clear()
        psb6.Clear()
        ' Only credit notes carry the billing reference in this builder, and the affected number
        ' is sent as given, not upper-cased.
        If Idtipoc = 1 Then psb1.Append("""billing_reference"": {""number"":""" & NrofctAfectada & """,""uuid"":""" & Cod_uuid & """,""issue_date"":""" & Fechaafect & """},""discrepancy_response"":{""correction_concept_code"":""2""},")
        psb1.Append("""number"":""" & NumeradorSeqFactura & """,""prefix"":""" & PrefijoSeqFactura & """,""operation_type_code"":""" & "10" & """,""document_type_code"":""" & NtipoDocumentoDian &
                    """,""resolution_number"":" & ResoltionNUmber & ",""date"":""" & FechaEmite0 & """,""time"":""" & HoraEmit &
                    """,""currency_type_code"":""COP"",")
        psb1.Append("""send"":true,")
        ' Cash register data comes from EstacionDiarioTurno and OperadorDiariodeTurno, and PedNum
        ' is sent as the sale reference.
        psb1.Append("""cash_register"": {""name"":""" & EstacionDiarioTurno & """,""ubication"":""Almacen"",""cashier"":""" & OperadorDiariodeTurno & """,""type"":""Caja de Venta"",""sale_reference"":""" & PedNum & """,""subtotal"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, ISO4217Code), DecTot)) & """},")
        ' Loyalty points are the constant 20, and the benefit block reuses cii and the escaped
        ' customer name.
        Dim ConsumerLoyalty = 20 'NumberOfLoyaltyPoints
        psb1.Append("""customer_benefits"": {""identification_number"":""" & cii & """,""name"":""" & JsonTexto(clinti) & """,""points"":""" & ConsumerLoyalty & """},")
        psb1.Append("""software_manufacturer"": {""software_developer"":""Sistemas DordaBex"",""registration_name"":""Sistemas DordaBex"",""software_name"":""Sistemas DordaBex - Selvitix ""},")
        Dim defaultOfficial As String = "05001"
        Dim treatergrups() As String = Split(codextras, "*")
        If UBound(treatergrups) > 3 Then defaultOfficial = treatergrups(1) & treatergrups(3)
        Dim DefaultTipoRegimen As Byte = 49
        If itipocon = "Común" Then DefaultTipoRegimen = 48

        Dim ntipoidemision As Byte = nxprofilCountry.DevTipoIdentificationInt(iIdentifica)
        Dim ntipopersonaNum As Byte = nxprofilCountry.DevTipoPersonaColInt(iTipoPer)
        Ntelefcliente = Ntelefcliente.Replace("/", "").Replace(",", "")
        Dim DIgitoV As String = "" & ntipoidemision
        Dim DIgitoVid As String = ""
        Dim Ctermin As String = "" & DefaultTipoRegimen
        Dim dvstr As String = ""
        Dim Liabilty_typex As String = "R-99-PN"
        Dim Identifica As String = cii
        If DIgitoV = "31" Then
            Identifica = cii.Substring(0, cii.Length - 1)
            DIgitoVid = cii.Substring(cii.Length - 1, 1)
            ntipopersonaNum = "1"
            Ctermin = "" & DefaultTipoRegimen
            dvstr = """dv"":" & DIgitoVid & ","
            ' Only this builder changes the liability code for type 31 customers; standard
            ' documents keep "R-99-PN".
            Liabilty_typex = "O-13"
        End If

        Dim Liabilty_type = """liability_type_code"":""" & Liabilty_typex & """"
        ' identification_type_code uses DIgitoV, the string form of the same number held in
        ' ntipoidemision.
        psb2.Append("""customer"": {""identification_number"":" & Identifica & "," & dvstr & """name"":""" & JsonTexto(clinti) & """,""phone"":""" & Ntelefcliente & """,""address"":""" & JsonTexto(Ndireccione) & """,""email"":""" & Nemail & """,""merchant_registration"":""No tiene"",""identification_type_code"":""" & DIgitoV & """,""language_code"":""es"",""organization_type_code"":""" & ntipopersonaNum & """,""country_code"":""CO"",""municipality_code"":""" & defaultOfficial & """,""regime_type_code"":""" & Ctermin & """,""tax_code"":""01""," & Liabilty_type & "},")
        Dim PAymentMethod = "1"
        If Cond_pago Then PAymentMethod = "2"
        Dim ThirdPayType = "1"
        psb3.Append("""payment_forms"": [")

        If Cond_pago Then
            Dim DiasVencimiento As Integer = DateDiff(DateInterval.Day, CDate(FechaEmite0), CDate(FechaVence0))
            If DiasVencimiento <= 0 Then
                DiasVencimiento = 1
            End If
            psb3.Append("{""payment_form_code"":""" & PAymentMethod & """,""payment_due_date"":""" & FechaVence0 & """,""duration_measure"":""" & DiasVencimiento & """,""payment_method_code"":""" & ThirdPayType & """}")
            psb3.Append("],")
        Else
            Dim minicontrol As Boolean = False
            If MontosPagados(0) > 0 Then
                ThirdPayType = "10"
                If minicontrol Then psb3.Append(",")
                psb3.Append("{""payment_form_code"":""" & PAymentMethod & """,""payment_method_code"":""" & ThirdPayType & """}")
            Else
                ThirdPayType = "1"
                If minicontrol Then psb3.Append(",")
                psb3.Append("{""payment_form_code"":""" & PAymentMethod & """,""payment_method_code"":""" & ThirdPayType & """}")
            End If
            psb3.Append("],")
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''PreProcesado apartados de AllowanceCharge***********
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim AllowanceCharge_Injec As Boolean = False
        Dim psbAllowanceCharge As New System.Text.StringBuilder
        psbAllowanceCharge.Clear()
        If Tot_Desc > 0 Or Tot_Recargo > 0 Then
            psbAllowanceCharge.Append("""allowance_charges"": [")
            If Tot_Desc > 0 Then
                psbAllowanceCharge.Append("{""charge_indicator"":false,""discount_code"":""01"",""allowance_charge_reason"":""Descuento"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, ISO4217Code), DecTot)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, ISO4217Code), DecTot)).Replace(",", ".") & """}")
                AllowanceCharge_Injec = True
            End If
            If Tot_Recargo > 0 Then
                If AllowanceCharge_Injec Then psbAllowanceCharge.Append(",")
                psbAllowanceCharge.Append("{""charge_indicator"":true,""discount_code"":""00"",""allowance_charge_reason"":""Recargo"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, ISO4217Code), DecTot)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal - Tot_Desc, ISO4217Code), DecTot)).Replace(",", ".") & """}")
            End If
            psbAllowanceCharge.Append("],")
        End If

        ''''''''''''''''''{------TaxTotal Suplido------}''''''
        Dim TaxTxOnly As Double = TaxAmount(0) + TaxAmount(1) + TaxAmount(2)
        Dim TaxTotal_Injec As Boolean = False
        If TaxTxOnly > 0 Then
            psb4.Append("""tax_totals"": [")
            If TaxAmount(0) > 0 Then
                psb4.Append("{""tax_code"":""" & "01" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(0), ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(0), ISO4217Code), DecTot)).Replace(",", ".") & """}")
                TaxTotal_Injec = True
            End If
            If TaxAmount(1) > 0 Then
                If TaxTotal_Injec Then psb4.Append(",")
                psb4.Append("{""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(1), ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(1), ISO4217Code), DecTot)).Replace(",", ".") & """}")
                TaxTotal_Injec = True
            End If
            If TaxAmount(2) > 0 Then
                If TaxTotal_Injec Then psb4.Append(",")
                psb4.Append("{""tax_code"":""04"",""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(2), ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(2), ISO4217Code), DecTot)).Replace(",", ".") & """}")
                TaxTotal_Injec = True
            End If
            psb4.Append("],")
        End If
        ''''''{------TaxTotal Suplido------}''''''

        ''''''{------Monetary}''''''
        Dim Montary_type As String = "legal_monetary_totals"
        If Idtipoc = 2 Then Montary_type = "requested_monetary_totals"

        Dim TotalBasimp = Nsubtotal - BasesImpo(4)
        psb6.Append("""" & Montary_type & """: {""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, ISO4217Code), DecTot)).Replace(",", ".") & """,""tax_exclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TotalBasimp, ISO4217Code), DecTot)).Replace(",", ".") & """,""tax_inclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoApagar - Tot_Recargo, ISO4217Code), DecTot)).Replace(",", ".") & """,""allowance_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, ISO4217Code), DecTot)).Replace(",", ".") & """,""charge_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, ISO4217Code), DecTot)).Replace(",", ".") & """,""payable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoApagar, ISO4217Code), DecTot)).Replace(",", ".") & """},")
        '''''{-------Monetary}''''''
        '''  Register items preprocessing
        Dim Itemid_Type As String = "invoice_lines"
        If Idtipoc = 1 Then
            Itemid_Type = "credit_note_lines"
        ElseIf Idtipoc = 2 Then
            Itemid_Type = "debit_note_lines"
        End If
        ci.Append("""" & Itemid_Type & """: [")
        Dim NoFirtsRegist As Boolean = False
        Dim GridsET As DataGridView = Obji
        Dim NitemsITmes As Integer = GridsET.Rows.Count

        ' Line construction is the same as in ProcesarDocInvoice, so a change to either loop
        ' usually needs the same change in the other.
        For i As Integer = 0 To GridsET.Rows.Count - 1
            '----Pre proccess detail
            Dim TaxesAply As Byte = 1 'Calulating taxes included
            If Val(GridsET.Item(13, i).Value) = 1 Then TaxesAply = 2 'Cuando el item no aplica Iva
            Dim TotalTaspaySuplido As Double = 0
            If IsNumeric(GridsET.Item(16, i).Value) Then TotalTaspaySuplido = GridsET.Item(16, i).Value
            Dim Cantidad As Double = My_Formati(GridsET.Item(0, i).Value, 3)
            Dim ValorUnitario As Double = My_Formati(GridsET.Item(3, i).Value, DecTot)

            Dim Vsubtota As Double = My_Formati(ValorUnitario * Cantidad, DecTot)
            Dim ValorPercDescuento As Double = My_Formati(Vsubtota * TotalTaspaySuplido / 100, DecTot)
            Dim ValorPriceBasic As Double = My_Formati(Vsubtota - ValorPercDescuento, DecTot)
            Dim CodeArticulo As String = GridsET.Item(6, i).Value
            Dim ValorFichasEtc As Double = 0
            Dim ValorCashreferund As Double = 0

            ValorPriceBasic = My_Formati(ValorPriceBasic - (ValorFichasEtc + ValorCashreferund), DecTot)
            Dim ValorTotPercDesc As Double = My_Formati(ValorPercDescuento + ValorFichasEtc - ValorCashreferund, DecTot)
            DescuentoGlobalPerc += ValorPercDescuento

            Dim NCantImp As Double = DevTaxNowValorDbl(GridsET.Item(5, i).Value)
            Dim MontoImpuesto As Double = 0
            Dim ValorUnitarioIWtax As Double = ValorPriceBasic / Cantidad
            Dim DET_Impuesto_type As String = ""

            If NoFirtsRegist Then ci.Append(",")
            '---Fin pre processing detail

            ci.Append("{""unit_measure_code"":""" & 94 & """,""invoiced_quantity"":""" & PrepararMontosDBLparaDB(Cantidad) & """,""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, ValorPriceBasic, ISO4217Code), DecTot)).Replace(",", ".") & """,""free_of_charge_indicator"":false,""description"":""" & GridsET.Item(2, i).Value.ToString.Replace(",", "") & """,""code"":""" & GridsET.Item(1, i).Value & """,""item_identification_type_code"":""" & "999" & """,""price_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, ValorUnitarioIWtax, ISO4217Code), DecTot)).Replace(",", ".") & """,""base_quantity"":""" & PrepararMontosDBLparaDB(Cantidad) & """")

            If NCantImp > 0 Then
                ci.Append(",")
                ci.Append("""tax_totals"": [{")
                Dim RateBaseImpo As Double = ValorUnitarioIWtax * Cantidad
                If GridsET.Item(5, i).Value = DevTaxNameSTR(1) Then
                    Dim PriceTaxAmount As Double = My_Formati(RateBaseImpo * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot)
                    ci.Append("""tax_code"":""" & "01" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, PriceTaxAmount, ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RateBaseImpo, ISO4217Code), DecTot)).Replace(",", ".") & """")
                ElseIf GridsET.Item(5, i).Value = DevTaxNameSTR(2) Then
                    Dim PriceTaxAmount As Double = My_Formati(RateBaseImpo * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot)
                    ci.Append("""tax_code"":""" & "01" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, PriceTaxAmount, ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RateBaseImpo, ISO4217Code), DecTot)).Replace(",", ".") & """")
                ElseIf GridsET.Item(5, i).Value = DevTaxNameSTR(3) Then
                    Dim PriceTaxAmount As Double = My_Formati(RateBaseImpo * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot)
                    ci.Append("""tax_code"":""" & "04" & """,""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, PriceTaxAmount, ISO4217Code), DecTot)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RateBaseImpo, ISO4217Code), DecTot)).Replace(",", ".") & """")
                End If
                ci.Append("}]")
            End If
            ci.Append("}")

            NoFirtsRegist = True
        Next
        ci.Append("]")

        sb4.Append("{" & psb1.ToString & psb2.ToString & psb3.ToString & psbAllowanceCharge.ToString & psb4.ToString & psb6.ToString & ci.ToString & "}")
        Dim ResUltimo As String
        ResUltimo = PostComProcesar(EndPointSufix, sb4.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(ResUltimo) Then
            Nrespuesta = "201|" & LocalAnswer
        Else
            Nrespuesta = "199|" & LocalAnswer
            ' A rejected document gives its number back on counter "u", and its JSON goes to the
            ' same daily error file as the standard builder.
            If Nrft = "0" Then DisminuirNumbers("u"c) 'retornar el consecutivo en caso de error;
            Dim CarpetaError As String = RutaLocal.ToString + EmpFolder + "Errores\"
            Dim DireccionError As String = CarpetaError + "JsonError-" & Today.Day & "-" & Today.Month & "-" & Today.Year & ".txt"
            GuardarCualquierDato_Append(DireccionError, sb4.ToString)
        End If
        Return Nrespuesta
    End Function
End Class
