Imports System.Web.Script.Serialization
Imports System.Windows.Forms
Imports System.Text
Imports Selvitix.ModMain
Partial Public Class FiscalPrinters_Aeg
    Dim nx As New Correo
#Region "Serial Methods DLL COM MFC  DllImport"

    ''' <summary>
    ''' bAbrir_Comunicacion takes a transport code and a target string. AEG_OpenPort passes 1 with
    ''' the port text, or 2 or 3 with an address, and treats a False result as a failed open.
    ''' </summary>
    Public Declare Function bAbrir_Comunicacion Lib "AEG_COM_FISCAL.dll" (ByVal sPuerto As Short, ByVal strNombre As String) As Boolean

    Public Declare Function bCerrar_Comunicacion Lib "AEG_COM_FISCAL.dll" () As Boolean

    Public Declare Function Enviar_Archivo_Comandos Lib "AEG_COM_FISCAL.dll" (ByVal strNombreArchivo As String) As Boolean

    ''' <summary>
    ''' The StringBuilder is a buffer supplied by the caller. The native side writes the document
    ''' text into it, and strSize limits how much it may write.
    ''' </summary>
    Public Declare Function bLeer_Ultimo_Documento Lib "AEG_COM_FISCAL.dll" (ByVal strDocumento As Global.System.Text.StringBuilder, ByVal strSize As Integer) As Boolean




#End Region

#Region "Cierres Funciones"

    'Apertura puertoCOM
    Private Sub AEG_OpenPort()
        ' The error flag is cleared first, so a failure from an earlier open does not linger.
        ' Callers read PFNerror after this sub to learn whether the link came up.
        PFNerror = False
        Dim m_bResult As Boolean
        'cierre previo por si acaso 
        m_bResult = bCerrar_Comunicacion()
        'para el puerto se declara e inicializar la variable
        Dim istring = pfpuerto.ToString()
        ' The transport code defaults to 1, and the port setting's text is then passed unchanged.
        ' Only the exact values "IP" and "MQTT" switch to codes 2 and 3 and replace the text with
        ' NdataPrintIPFollow. For example, pfpuerto "COM3" leads to bAbrir_Comunicacion(1,
        ' "COM3").
        Dim ishort As Short = 1
        'para la IP
        If istring = "IP" Then
            ishort = 2
            istring = NdataPrintIPFollow.ToString()
            ' An empty address falls back to the loopback address, so the DLL is always given a
            ' host string.
            If istring = "" Then
                istring = "127.0.0.1"
            End If
            'para MQTT
        ElseIf istring = "MQTT" Then
            ishort = 3
            istring = NdataPrintIPFollow.ToString()
            If istring = "" Then
                istring = "127.0.0.1"
            End If
        End If
        ' The open is tried twice. Only when the repeated call also fails does the sub set
        ' PFNerror and leave.
        m_bResult = bAbrir_Comunicacion(ishort, istring)
        If Not m_bResult Then
            m_bResult = bAbrir_Comunicacion(ishort, istring)
            If Not m_bResult Then
                PFNerror = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' When KeepPortFPOpen is True, the link stays up between operations, and the closing call at
    ''' the end of each operation does nothing.
    ''' </summary>
    Friend Sub AEG_Closeport()
        Dim m_bResult As Boolean
        If KeepPortFPOpen = True Then
            Exit Sub
        Else
            m_bResult = bCerrar_Comunicacion()
        End If
    End Sub

    ''' <summary>
    ''' This forces a full reconnect whatever the keep-open setting is. The flag is cleared so that
    ''' AEG_Closeport really closes, the port is reopened, and then the saved setting is put back.
    ''' Without the restore, the keep-open preference would be lost for every later call.
    ''' </summary>
    Friend Sub AEG_IniciarPuertosInForze()

        Dim tmpcfg As Boolean = KeepPortFPOpen
        KeepPortFPOpen = False
        AEG_Closeport()
        AEG_OpenPort()
        KeepPortFPOpen = tmpcfg

    End Sub

    'Abrir el puerto si no esta configurado para mantenerse abierto
    Friend Sub AEG_Iniciopts()
        ' With keep-open set, the port is expected to be open already, so nothing happens here.
        ' Otherwise each operation opens its own session, and AEG_Closeport ends it.
        If KeepPortFPOpen = True Then Exit Sub
        AEG_OpenPort()
    End Sub

#End Region

#Region "funciones especiales"
    ''' <summary>
    ''' The printer counts as present only if the status query is sent, a reply is read, and
    ''' AEG_StatusErroR accepts the reply's code. Unlike AEG_GetReadStatus, this function does not
    ''' call AEG_Closeport afterwards.
    ''' </summary>
    Friend Function AEG_CheckPrinter() As Boolean
        'verificar la existencia de una impresora fiscal
        AEG_Iniciopts()
        Dim nResult As Boolean = False
        Dim comando = "{""cmd"":""StaInf"",""data"": {""status"":""StaPtr""}}"
        Dim stateOpR As Boolean
        stateOpR = bEnviar_Mensaje(comando)
        If stateOpR = False Then
            Return False
        End If
        ' The reply buffer is created with room for 256 characters, and its capacity is passed as
        ' the limit the read may fill.
        Dim strRtaComando = New StringBuilder(256)
        stateOpR = bLeer_Respuesta(strRtaComando, strRtaComando.Capacity)
        If stateOpR Then
            nResult = AdministraResultAEG(strRtaComando.ToString())
        End If
        Return nResult
    End Function
    ''' <summary>
    ''' The printer's JSON reply is parsed into a dictionary, and its "code" entry is mapped to
    ''' success by AEG_StatusErroR. Empty text returns False without parsing. Malformed JSON, or a
    ''' missing key, throws inside the Try, and the Catch turns that into False. For example,
    ''' {"code":"0","cmd":"StaInf","dataD":""} returns True.
    ''' </summary>
    Friend Function AdministraResultAEG(errltexto As String) As Boolean

        If errltexto = "" Then
            Return False
        End If

        Try
            Dim serializer As New Web.Script.Serialization.JavaScriptSerializer()
            Dim valoresSerial As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(errltexto)

            ' Acceder a los valores
            Dim code As String = valoresSerial("code")
            ' These lookups require the "cmd" and "dataD" keys as well. If either key is absent,
            ' the indexer throws, and the result is False even when the code is "0".
            Dim cmdtipo As String = valoresSerial("cmd")
            Dim dataD As String = valoresSerial("dataD")
            Return AEG_StatusErroR(code)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' This runs the same status exchange as AEG_CheckPrinter, but between AEG_Iniciopts and
    ''' AEG_Closeport, so it opens and releases its own session when keep-open is off. The Catch
    ''' blocks of the report functions call it so that the printer's own error code is shown.
    ''' </summary>
    Friend Function AEG_GetReadStatus() As Boolean


        AEG_Iniciopts()
        Dim nResult As Boolean = False
        Dim comando = "{""cmd"":""StaInf"",""data"": {""status"":""StaPtr""}}"
        Dim stateOpR As Boolean
        stateOpR = bEnviar_Mensaje(comando)
        If stateOpR = False Then
            Return False
        End If
        Dim strRtaComando = New StringBuilder(256)
        stateOpR = bLeer_Respuesta(strRtaComando, strRtaComando.Capacity)
        If stateOpR Then
            nResult = AdministraResultAEG(strRtaComando.ToString())
        End If
        AEG_Closeport()
        Return nResult

    End Function
    ''' <summary>
    ''' The Z report command is sent, and the reply code is mapped to True or False. Only the read's
    ''' outcome decides whether the reply is checked; if the read fails, nResult stays False.
    ''' nResult is an Object and is converted to Boolean when it is returned.
    ''' </summary>
    Friend Function AEG_CierreZ() As Boolean

        Try
            Dim nResult As Object = False
            AEG_Iniciopts()
            Dim Comando As String = "{""cmd"":""genImpRepZ"",""data"":1}"
            Dim StatetProcess As Boolean = bEnviar_Mensaje(Comando)
            Dim RtaComandoP As StringBuilder = New StringBuilder(256)
            StatetProcess = bLeer_Respuesta(RtaComandoP, RtaComandoP.Capacity)
            If StatetProcess = True Then
                nResult = AdministraResultAEG(RtaComandoP.ToString())
            End If
            AEG_Closeport()
            Return nResult
        Catch ex As Exception
            ' After an exception, a message is shown and the status is queried again, so
            ' AEG_StatusErroR can report the printer's state. No value is assigned on this path,
            ' so the function returns the Boolean default, False.
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            AEG_GetReadStatus()
        End Try
    End Function

    ''' <summary>
    ''' This follows the same flow as AEG_CierreZ, but sends the X report command. The port is
    ''' opened and closed the same way, and failures are handled the same way.
    ''' </summary>
    Friend Function AEG_CierreX() As Boolean

        Try
            Dim nResult As Object = False
            AEG_Iniciopts()
            Dim Comando As String = "{""cmd"":""impRepX"",""data"":1}"
            Dim StatetProcc As Boolean = bEnviar_Mensaje(Comando)
            Dim RtaComandoP As StringBuilder = New StringBuilder(256)
            StatetProcc = bLeer_Respuesta(RtaComandoP, RtaComandoP.Capacity)
            If StatetProcc = True Then
                nResult = AdministraResultAEG(RtaComandoP.ToString())
            End If
            AEG_Closeport()
            Return nResult
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            AEG_GetReadStatus()
        End Try
    End Function
    ''' <summary>
    ''' The reply code is compared as text. "0" returns True with no message. Every other listed
    ''' code shows its message box and returns False, except "39", which shows its warning and still
    ''' returns True, so the operation counts as successful. Any value not listed, such as "7" or ""
    ''' from a reply, falls to Case Else and returns False.
    ''' </summary>
    Private Function AEG_StatusErroR(nError As String) As Boolean

        Select Case nError

            Case "0"
                Return True
            Case "1"
                MsgBox("Comando se Rx Error en la Trama, JSON Incompleto", vbExclamation, "Error de Trama")
                Return False
            Case "2"
                MsgBox("Comando se Rx Error en el JSON, un dato Incompleto o no adecuado (int mal Rx)", vbExclamation, "Error de JSON (Dato Incompleto/Inadecuado)")
                Return False
            Case "3"
                MsgBox("Comando se Rx Error en el JSON, JSON vacío", vbExclamation, "Error de JSON (Vacío)")
                Return False
            Case "4"
                MsgBox("Comando se Rx Error interno, Memoria Insuficiente", vbExclamation, "Error Interno (Memoria)")
                Return False
            Case "5"
                MsgBox("Comando se Rx Error Comando que se Rx no es Reconocido", vbExclamation, "Comando No Reconocido")
                Return False
            Case "6"
                MsgBox("Comando se Rx Error Desconocido", vbExclamation, "Error Desconocido")
                Return False
            Case "16"
                MsgBox("Comando se Rx Error Lógica, no se Rx en el JSON 'cmd'", vbExclamation, "Error Lógico (Falta 'cmd')")
                Return False
            Case "17"
                MsgBox("Comando se Rx Error Lógica, Comando Rx está fuera de Secuencia", vbExclamation, "Error Lógico (Secuencia)")
                Return False
            Case "18"
                MsgBox("Comando Rx incompleto", vbExclamation, "Comando Incompleto")
                Return False
            Case "19"
                MsgBox("Comando se Rx Error se Recibió la Palabra TOTAL o FACTURA", vbExclamation, "Error de Palabra Clave")
                Return False
            Case "20"
                MsgBox("Comando se Rx Error se Rx datos Vacíos o no se Rx datos Validos", vbExclamation, "Error de Datos Vacíos/Inválidos")
                Return False
            Case "21"
                MsgBox("Comando se Rx error se Rx Dato Invalido, por ejemplo, está fuera de rango o no es un Numero", vbExclamation, "Error Dato Inválido (Rango/No Numérico)")
                Return False
            Case "22"
                MsgBox("Error falta campos Obligatorios, por ejm, en Impuestos", vbExclamation, "Error Campos Obligatorios")
                Return False
            Case "23"
                MsgBox("Error por Over Flow de Valor en la Multiplicación de Producto Por Cantidad", vbExclamation, "Error de Over Flow (Multiplicación)")
                Return False
            Case "24"
                MsgBox("Error por Over Flow por Total de Factura", vbExclamation, "Error de Over Flow (Total Factura)")
                Return False
            Case "25"
                MsgBox("Error Total = 0", vbExclamation, "Error (Total Cero)")
                Return False
            Case "26"
                MsgBox("Tasa de Impuesto Invalida, fuera de rango", vbExclamation, "Tasa de Impuesto Inválida")
                Return False
            Case "27"
                MsgBox("No Se Acepta más Formas de Pago", vbExclamation, "Límite Formas de Pago")
                Return False
            Case "28"
                MsgBox("Forma de Pago Incompleta, no se ha completado de introducir la FP", vbExclamation, "Forma de Pago Incompleta")
                Return False
            Case "32"
                MsgBox("Comando se Rx Error en la Memoria Fiscal", vbExclamation, "Error Memoria Fiscal")
                Return False
            Case "33"
                MsgBox("Comando se Rx Error en la Memoria de Auditoria", vbExclamation, "Error Memoria de Auditoría")
                Return False
            Case "34"
                MsgBox("Comando se Rx, Error de RTC del módulo Fiscal", vbExclamation, "Error RTC Módulo Fiscal")
                Return False
            Case "35"
                MsgBox("Comando se Rx, Error de Memoria de Trabajo", vbExclamation, "Error Memoria de Trabajo")
                Return False
            Case "36"
                MsgBox("Comando se Rx, Error de Memoria Ram Interna", vbExclamation, "Error Memoria RAM Interna")
                Return False
            Case "37"
                MsgBox("Comando se Rx, Error de Configuración, por ejemplo no se configuro los impuestos ni formas de pago", vbExclamation, "Error de Configuración")
                Return False
            Case "38"
                MsgBox("Error Memoria Fiscal en Agotamiento", vbExclamation, "Memoria Fiscal Agotándose")
                Return False
            Case "39"
                MsgBox("Error Memoria de Auditoria en Agotamiento", vbExclamation, "Memoria de Auditoría Agotándose")
                Return True
            Case "40"
                MsgBox("Error Memoria Fiscal Agotada", vbCritical, "Memoria Fiscal AGOTADA")
                Return False
            Case "41"
                MsgBox("Error Memoria de Auditoria Agotada", vbCritical, "Memoria de Auditoría AGOTADA")
                Return False
            Case "42"
                MsgBox("Error, Fecha Invalida, por ejm, está colocando una fecha retrasada a la permitida", vbExclamation, "Error Fecha Inválida")
                Return False
            Case "48"
                MsgBox("Error, índice de Reimpresión de Documentos no Validos, Por ejemplo desea reimprimir facturas que no existen.", vbExclamation, "Error Índice Reimpresión")
                Return False
            Case "69"
                MsgBox("Diríjase al Distribuidor, Impresora Bloqueada por Fecha de Corte de Pago", vbCritical, "Impresora Bloqueada")
                Return False
            Case "80"
                MsgBox("Error, de Papel o Tapa Abierta", vbExclamation, "Error de Impresora")
                Return False

            Case Else
                MsgBox("Comando desconocido o no manejado: " & nError, vbInformation, "Comando Desconocido")
                Return False
        End Select

    End Function

#End Region

#Region "Impresion"
    ''' <summary>
    ''' The printer date in pfdate is compared as text with the program date in Main.LblFecaja,
    ''' after "/" and "-" are removed from the label. A label of the form dd/mm/yyyy becomes
    ''' ddmmyyyy, which must equal pfdate exactly for billing to proceed.
    ''' </summary>
    Friend Function AEG_fechaPrinter() As Boolean
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(Main.LblFecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' tmpfpf puts slashes back after the second and fourth characters, for display only. When
        ' pfdate is empty, Left and Mid return empty strings and tmpfpf is "//". That is how the
        ' next check tells a lost connection apart from a wrong date.
        Dim tmpfpf As String = Left(pfdate.ToString, 2) + "/" + Mid(pfdate.ToString, 3, 2) + "/" + Mid(pfdate.ToString, 5, 4)
        If pfdate.ToString <> Hoyes.ToString Then
            If Left(tmpfpf, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" & vbNewLine & "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación " & pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbNewLine & "Impresora fiscal: " & tmpfpf & vbNewLine & "Fecha de Programa: " & Main.LblFecaja.Text & vbNewLine & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha " & pfdate.ToString)
            End If

            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' The port is opened, and the printer's date, serial, tax id and four document counters are
    ''' read. These are stored in shared buffers and counters that billing code reads. hp22 chooses
    ''' which counter becomes NControlft. Any exception closes the port, shows a message and sets
    ''' PFNerror so callers can stop.
    ''' </summary>
    Friend Sub AEG_func(hp22 As Short)
        Try
            AEG_Iniciopts()
            Dim success As Boolean = False
            ' All seven reads finish before anything is stored. So an exception in any of them
            ' leaves every shared value as it was before the call.
            Dim firstDate = Fis_GetFecha()
            Dim firstserial = Fis_SerialPrinter()
            Dim firstFRIF = Fis_RifPrinter()
            Dim IFnumpr = Fis_NumbersDoc(0)
            Dim ICnumpr = Fis_NumbersDoc(1)
            Dim nodepr = Fis_NumbersDoc(2)
            Dim Ztpracu = Fis_NumbersDoc(3)
            pfdate.Length = 0
            ' The first 10 characters of the date reply, with slashes removed, become pfdate; for
            ' example, text starting "dd/mm/yyyy" gives eight digits. AEG_fechaPrinter later
            ' compares these with the program date. Characters 12 to 17 become pftime.
            pfdate.Append(Replace(Left(firstDate, 10), "/", ""))
            pftime.Length = 0
            pftime.Append(Mid(firstDate, 12, 6))
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(firstserial)
            FraudeRif.Length = 0
            ' A tax id of two characters or fewer leaves FraudeRif empty. A longer one is stored
            ' in upper case.
            If firstFRIF.Length > 2 Then FraudeRif.Append(firstFRIF.ToUpper)
            ' Next number is last plus one. A non-numeric reply makes Val return 0, so the next
            ' number becomes 1.
            ' NControlft follows the document hp22 names: 0 an invoice, 1 a credit note, else a
            ' debit note.
            NFacturaGeneral = Val(IFnumpr) + 1
            If hp22 = 0 Then NControlft = NFacturaGeneral
            NCreditoGeneral = Val(ICnumpr) + 1
            If hp22 = 1 Then NControlft = NCreditoGeneral
            NDebitogeneral = Val(nodepr) + 1
            If hp22 > 1 Then NControlft = NDebitogeneral
            ' lAZz follows the same rule as the counters above: the value read plus one, or 1 if
            ' the reply is not numeric.
            lAZz = Val(Ztpracu) + 1
            AEG_Closeport()
        Catch ex As Exception
            ' The port is released before the message box. This way a modal wait does not hold the
            ' session open when keep-open is off.
            AEG_Closeport()
            MsgBox("No se han recibido datos desde la impresora Fiscal", vbCritical, "Error de lectura de Impresora")
            PFNerror = True
            Exit Sub
        End Try
    End Sub

#End Region

End Class
