' Wraps a native fiscal-printer library in a COM-visible class, one request/reply exchange per
' printer step over a serial port. Each exchange clears the message with NewMessage, appends the
' command code and fields, sends with SendSerialMessage, polls GetCommunicationState while it
' reports PORT_IDLE, and then returns GetLastCommError as the status. Query methods then read
' reply fields with GetResponseField or GetResponseBytes and parse them into private structures,
' which the read-only Retorno properties return as copies. AbrirPuerto must succeed before any
' command, and calls must not overlap, because the library holds a single message and a single
' reply.
Imports System.Runtime.InteropServices

''' <summary>
''' ComClass exposes the public members to COM under these three GUIDs. Changing any of them gives
''' the class a new COM identity, so clients and registrations bound to the old values no longer
''' find it.
''' </summary>
<ComClass(VmaxComClass.ClassId, VmaxComClass.InterfaceId, VmaxComClass.EventsId)> _
Public Class VmaxComClass
    Public Const ClassId As String = "80c0eec6-538f-4da1-870a-9943ef4de65c"
    Public Const InterfaceId As String = "50794679-686e-46c0-9d1a-64172e3da0de"
    Public Const EventsId As String = "43d7daab-a587-439f-b9f0-460733fb705a"
    '
    '  Constants
    '
    Private Const CLASS_VERSION_H As String = "1"           '  High version value
    ''' <summary>
    ''' GetVersion joins the high part, this two-digit low part and the country code with dots,
    ''' giving "1.07.058". The value is a string, so the leading zero is kept and must stay if the
    ''' value changes.
    ''' </summary>
    Private Const CLASS_VERSION_L As String = "07"           '  Low version value
    Private Const CLASS_NAME As String = "VMAXCOM.DLL"      '  Class name
    Private Const CLASS_COUNTRY_CODE As String = "058" '  Country code
    Private Const STX As Char = Chr(2)                             '  Start of frame
    Private Const ETX As Char = Chr(3)                             '  End of frame
    Private Const ACK As Char = Chr(6)                             '  Acknowledge
    Private Const NAK As Char = Chr(21)                            '  Not Acknowledge
    Private Const ESC As Char = Chr(27)                            '  Escape
    Private Const FS As Char = Chr(28)                             '  Field serapator
    ''' <summary>
    ''' Zero is the only native return value these methods treat as success. Any other code ends the
    ''' current step and is handed back to the caller as the method result.
    ''' </summary>
    Private Const SUCCESS As UInt32 = 0                            '  Success
    Private Const INVALID_RESP_LENGTH As UInt32 = 4097             '  Invalid response length
    ''' <summary>
    ''' Returned by AbrirPuerto when the port name is empty, or when it neither starts with COM nor
    ''' is numeric.
    ''' </summary>
    Private Const INVALID_PARAM As UInt32 = 4098                   '  Invalid parameter
    ''' <summary>
    ''' Returned by ConfigurarDatosFiscalizacion, ConfigurarRif and ObtenerFuente, which send
    ''' nothing to the printer.
    ''' </summary>
    Private Const INVALID_FUNCTION As UInt32 = 65534               '  Invalid function invoke
    ''' <summary>
    ''' Returned whenever a .NET exception is caught, including parse failures of reply text and
    ''' conversion overflows. The exception details are discarded, so only this code reaches the
    ''' caller.
    ''' </summary>
    Private Const UNKNOWN_ERROR As UInt32 = 65535                  '  Unknown error detail
    ''' <summary>
    ''' Every wait loop keeps polling while GetCommunicationState returns this value and leaves on
    ''' any other state. After that, GetLastCommError alone decides the outcome of the exchange.
    ''' </summary>
    Private Const PORT_IDLE As UInt32 = 2                          '  Port idle

    '-------------------------------------------------------------------------------------
    '                Definition of returned structures 
    '-------------------------------------------------------------------------------------
    Public Structure stRetornoStatus
        ''' <summary>
        ''' Filled by ObtenerEstado. The seven byte fields hold raw reply bytes, while this field
        ''' holds one status byte converted from an ASCII digit to its number, stored as text.
        ''' </summary>
        Public sStatusFiscal As String
        Public bCK_STI As Byte
        Public bCK_STV As Byte
        Public bCK_IMP As Byte
        Public bCK_PRT As Byte
        Public bCK_INT As Byte
        Public bCK_SI2 As Byte
        Public bCK_VAL As Byte
    End Structure
    ''' <summary>
    ''' Filled by ObtenerEstadoImpresora with the first reply field, trimmed of NULs and spaces.
    ''' </summary>
    Public Structure stRetornoStatusImpresora
        Public sStatus As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerVersionFirmware with the first reply field as trimmed text.
    ''' </summary>
    Public Structure stRetornoObtenerVersionFirmware
        Public sVersionFw As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerCaracteristicasFirmware from reply fields 1 to 10 in declaration order.
    ''' Numeric fields that fail to parse become 0, and empty reply fields leave the previous value
    ''' in place.
    ''' </summary>
    Public Structure stRetornoObtenerCaracteristicasFirmware
        Public sIdPais As String
        Public usVersionFwH As UInt16
        Public usVersionFwL As UInt16
        Public sMarca As String
        Public sModelo As String
        Public usIdMecanismo As UInt16
        Public uiCapacidadMf As UInt32
        Public uiCapacidadMa As UInt32
        ''' <summary>
        ''' Declared UInt32 but parsed with Convert.ToUInt16, so the accepted range is 0 to 65535.
        ''' Larger text is caught and stored as 0.
        ''' </summary>
        Public usCapacidadRestanteMf As UInt32
        Public sCapacidadRestanteMa As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerDatosSerializacion. Reply field 4 goes to sSerialMa and field 5 to
    ''' sSerialMf, the reverse of the declaration order here.
    ''' </summary>
    Public Structure stRetornoObtenerDatosSerializacion
        Public sSerialFiscal As String
        Public sSerialPrinter As String
        Public sSerialKit As String
        Public sSerialMf As String
        Public sSerialMa As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerFechaHora from one reply field: the first 8 characters become sFecha and
    ''' the last 4 become sHora.
    ''' </summary>
    Public Structure stRetornoObtenerFechaHora
        Public sFecha As String
        Public sHora As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerDatosFiscalizacion from reply fields 1 to 6. The three rates are parsed as
    ''' UInt16 and fall back to 0 when the text is not a number in that range.
    ''' </summary>
    Public Structure stRetornoObtenerDatosFiscalizacion
        Public sRazonSocialContribuyente As String
        Public sDireccionFiscalContribuyente As String
        Public sRifContribuyente As String
        Public usTasa1 As UInt16
        Public usTasa2 As UInt16
        Public usTasa3 As UInt16
    End Structure
    ''' <summary>
    ''' Holds the text of one configured line. Both line-read methods write into the same backing
    ''' field, so each read overwrites sLinea.
    ''' </summary>
    Public Structure stRetornoObtenerLineas
        Public sLinea As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerInfoSD by slicing a single reply field at the fixed offsets 0, 10, 26, 30
    ''' and 33.
    ''' </summary>
    Public Structure stRetornoObtenerInfoSD
        Public sSerial As String
        Public sRif As String
        Public uiID As UInt32
        Public uiEspacio As UInt32
        Public sTamaño As String
    End Structure
    ''' <summary>
    ''' Filled by AbrirCF from a reply of the form "number*number". The part before the asterisk
    ''' becomes uiNumeroFactura and the part after it becomes uiUltNumeroCancelado.
    ''' </summary>
    Public Structure stRetornoAbrirFactura
        Public uiNumeroFactura As UInt32
        Public uiUltNumeroCancelado As UInt32
    End Structure
    ''' <summary>
    ''' Filled by ObtenerReporteMf, which walks one reply string mixing asterisk-terminated numbers
    ''' with fixed-width text blocks. The last three fields are set only when the reply continues
    ''' past the current date-time block.
    ''' </summary>
    Public Structure stRetornoMF
        Public uiUltNumZ As UInt32
        Public sFechaHoraUltNumZ As String
        Public uiTotVenta_E As UInt32
        Public uiTotVenta_G As UInt32
        Public uiTotVenta_R As UInt32
        Public uiTotVenta_A As UInt32
        Public uiTotDev_E As UInt32
        Public uiTotDev_G As UInt32
        Public uiTotDev_R As UInt32
        Public uiTotDev_A As UInt32
        Public uiTotDes_E As UInt32
        Public uiTotDes_G As UInt32
        Public uiTotDes_R As UInt32
        Public uiTotDes_A As UInt32
        Public llTotVenta_E As Double
        Public llTotVenta_G As Double
        Public llTotVenta_R As Double
        Public llTotVenta_A As Double
        Public llTotDev_E As Double
        Public llTotDev_G As Double
        Public llTotDev_R As Double
        Public llTotDev_A As Double
        Public llTotDes_E As Double
        Public llTotDes_G As Double
        Public llTotDes_R As Double
        Public llTotDes_A As Double
        Public uiAlicuota_G As UInt32
        Public uiAlicuota_R As UInt32
        Public uiAlicuota_A As UInt32
        Public uiTotalFacturasEmitidas As UInt32
        Public sFechaHoraUltFactura As String
        Public uiTotalFacturasDiarias As UInt32
        Public uiTotalNCDiarias As UInt32
        Public uiNumDecimales As UInt32
        Public sAbreviacionMoneda As String
        Public sSerial As String
        Public sFechaHoraActual As String
        Public uiTotPercibidoFc As UInt32
        Public uiTotPercibidoNc As UInt32
        Public uiPagoDivisas As UInt32
    End Structure
    ''' <summary>
    ''' Filled by ObtenerReporteInformativo. Despite the s prefix, the rate and decimal-count fields
    ''' are UInt32 values parsed from the reply text.
    ''' </summary>
    Public Structure stRetornoMI
        Public sDescriptorOrganismoHacienda As String
        Public sRif As String
        Public sTasa_1 As UInt32
        Public sTasa_2 As UInt32
        Public sTasa_3 As UInt32
        Public sNumDecimales As UInt32
        Public sDescMoneda As String
        Public sAbreviacionMoneda As String
        Public sMetodoImpuesto As String
        Public sSerial As String
        Public sFecha As String
        Public sHora As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerContadores from four asterisk-separated numbers, taken in the order
    ''' declared here.
    ''' </summary>
    Public Structure stRetornoContadores
        Public uiUltFacturaAbierta As UInt32
        Public uiUltFacturaAnulada As UInt32
        Public uiUltNCAbierta As UInt32
        Public uiUltNCAnulada As UInt32
    End Structure
    ''' <summary>
    ''' Filled by Subtotal and SubtotalT. llSubtotal receives the parsed amount, and uiSubtotal
    ''' receives it only when the amount is at most 4294967295. Both fields are reset to 0 on each
    ''' call.
    ''' </summary>
    Public Structure stRetornoSubtotal
        Public uiSubtotal As UInt32
        Public llSubtotal As Double
    End Structure
    ''' <summary>
    ''' Filled by ObtenerInfoVcom. sModelo comes from a code-to-name table, and sVersion may gain a
    ''' dotted suffix taken from reply field 5.
    ''' </summary>
    Public Structure stRetornoObtenerInfoVcom
        Public sModelo As String
        Public sVersion As String
        Public sTerminalId As String
        Public sMacAddr As String
    End Structure
    ''' <summary>
    ''' Filled by ObtenerInfoRed. sSignalQty holds a quality word derived from a numeric reply, not
    ''' the number itself.
    ''' </summary>
    Public Structure stRetornoObtenerInfoRed
        Public sIpAddress As String
        Public sSsid As String
        Public sSignalQty As String
    End Structure
    ''' <summary>
    ''' Set by ObtenerEstadoConexion to CONNECTED or DISCONNECTED, depending only on whether the
    ''' exchange succeeded.
    ''' </summary>
    Public Structure stRetornoObtenerEstadoConexion
        Public sEstado As String
    End Structure
    ''' <summary>
    ''' Holds the width parsed by ObtenerAnchoCarro. It becomes 0 when the reply is not a valid
    ''' UInt32, because TryParse writes 0 on failure.
    ''' </summary>
    Public Structure stRetornoObtenerAnchoCarro
        Public uiCW As UInt32
    End Structure

    '-------------------------------------------------------------------------------------
    '      Definition of properties to access the strucuture of returned data
    '-------------------------------------------------------------------------------------
    Public ReadOnly Property RetornoObtenerEstado As stRetornoStatus
        Get
            'return the structure with returnStatus
            RetornoObtenerEstado = pRetornoStatus
        End Get
    End Property
    ''' <summary>
    ''' Structures are value types, so each of these properties returns a copy. A caller holding
    ''' that copy does not see later updates and must read the property again after the next query.
    ''' </summary>
    Public ReadOnly Property RetornoStatusImpresora As stRetornoStatusImpresora
        Get
            'return the structure with returnStatus
            RetornoStatusImpresora = pRetornoStatusImpresora
        End Get
    End Property
    ''' <summary>
    ''' Meaningful only after ObtenerVersionFirmware has returned SUCCESS. Before that, the field is
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property RetornoVersionFirmware As stRetornoObtenerVersionFirmware
        Get
            'return the structure with returnStatus
            RetornoVersionFirmware = pRetornoObtenerVersionFirmware
        End Get
    End Property
    ''' <summary>
    ''' Meaningful only after ObtenerCaracteristicasFirmware has returned SUCCESS. Members whose
    ''' reply field was empty keep the values from earlier calls.
    ''' </summary>
    Public ReadOnly Property RetornoObtenerCaracteristicasFirmware As stRetornoObtenerCaracteristicasFirmware
        Get
            'return the structure with returnStatus
            RetornoObtenerCaracteristicasFirmware = pRetornoObtenerCaracteristicasFirmware
        End Get
    End Property
    ''' <summary>
    ''' Meaningful only after ObtenerDatosSerializacion has returned SUCCESS. Empty reply fields
    ''' overwrite the members with empty strings.
    ''' </summary>
    Public ReadOnly Property RetornoObtenerDatosSerializacion As stRetornoObtenerDatosSerializacion
        Get
            'return the structure with returnStatus
            RetornoObtenerDatosSerializacion = pRetornoObtenerDatosSerializacion
        End Get
    End Property
    ''' <summary>
    ''' Keeps its earlier values when ObtenerFechaHora receives a field of 8 characters or fewer,
    ''' even though that call still returns SUCCESS.
    ''' </summary>
    Public ReadOnly Property RetornoObtenerFechaHora As stRetornoObtenerFechaHora
        Get
            'return the structure with returnStatus
            RetornoObtenerFechaHora = pRetornoObtenerFechaHora
        End Get
    End Property
    ''' <summary>
    ''' Meaningful only after ObtenerDatosFiscalizacion has returned SUCCESS. Rates that could not
    ''' be parsed read as 0.
    ''' </summary>
    Public ReadOnly Property RetornoObtenerDatosFiscalizacion As stRetornoObtenerDatosFiscalizacion
        Get
            'return the structure with returnStatus
            RetornoObtenerDatosFiscalizacion = pRetornoObtenerDatosFiscalizacion
        End Get
    End Property
    ''' <summary>
    ''' Updated only when AbrirCF's first reply contains an asterisk after at least one character.
    ''' Otherwise it still reports the numbers from an earlier document.
    ''' </summary>
    Public ReadOnly Property RetornoAbrirFactura As stRetornoAbrirFactura
        Get
            'return the structure with returnStatus
            RetornoAbrirFactura = pRetornoAbrirFactura
        End Get
    End Property
    ''' <summary>
    ''' Fields not reached before a parse failure keep their earlier values. After a non-SUCCESS
    ''' return from ObtenerReporteMf, the structure can therefore mix data from two reports.
    ''' </summary>
    Public ReadOnly Property RetornoMF As stRetornoMF
        Get
            'return the structure with returnStatus
            RetornoMF = pRetornoMF
        End Get
    End Property
    ''' <summary>
    ''' When ObtenerReporteInformativo fails partway, the fields parsed before the failure already
    ''' hold new values while the rest keep old ones.
    ''' </summary>
    Public ReadOnly Property RetornoMI As stRetornoMI
        Get
            'return the structure with returnStatus
            RetornoMI = pRetornoMI
        End Get
    End Property
    ''' <summary>
    ''' Meaningful only after ObtenerContadores has returned SUCCESS with a non-blank reply.
    ''' </summary>
    Public ReadOnly Property RetornoContadores As stRetornoContadores
        Get
            'return the structure with returnStatus
            RetornoContadores = pRetornoContadores
        End Get
    End Property
    ''' <summary>
    ''' Reads 0 in both fields after a failed send or exchange in Subtotal or SubtotalT, since both
    ''' methods clear it on every call.
    ''' </summary>
    Public ReadOnly Property RetornoSubtotal As stRetornoSubtotal
        Get
            'return the structure with returnStatus
            RetornoSubtotal = pRetornoSubtotal
        End Get
    End Property
    ''' <summary>
    ''' Model, version, terminal ID and MAC address are filled in sequence. A blank field stops the
    ''' chain, so the later members keep their earlier values.
    ''' </summary>
    Public ReadOnly Property RetornoObtenerInfoVcom As stRetornoObtenerInfoVcom
        Get
            'return the structure with returnStatus
            RetornoObtenerInfoVcom = pRetornoObtenerInfoVcom
        End Get
    End Property
    ''' <summary>
    ''' Filled in the same chained way as the Vcom information: a blank IP address leaves SSID and
    ''' signal quality unchanged.
    ''' </summary>
    Public ReadOnly Property RetornoObtenerInfoRed As stRetornoObtenerInfoRed
        Get
            'return the structure with returnStatus
            RetornoObtenerInfoRed = pRetornoObtenerInfoRed
        End Get
    End Property
    ''' <summary>
    ''' Reports DISCONNECTED after a failed exchange. It keeps its previous value when the send
    ''' itself fails, because ObtenerEstadoConexion returns before assigning it.
    ''' </summary>
    Public ReadOnly Property RetornoObtenerEstadoConexion As stRetornoObtenerEstadoConexion
        Get
            'return the structure with returnStatus
            RetornoObtenerEstadoConexion = pRetornoObtenerEstadoConexion
        End Get
    End Property

    '-------------------------------------------------------------------------------------
    '                Declaration of global variables
    '-------------------------------------------------------------------------------------
    Dim pRetornoStatus As stRetornoStatus
    ''' <summary>
    ''' Each p field is the backing store of one result structure. Values persist for the life of
    ''' the instance and are written by the query methods described on each structure.
    ''' </summary>
    Dim pRetornoStatusImpresora As stRetornoStatusImpresora
    Dim pRetornoObtenerVersionFirmware As stRetornoObtenerVersionFirmware
    Dim pRetornoObtenerCaracteristicasFirmware As stRetornoObtenerCaracteristicasFirmware
    Dim pRetornoObtenerDatosSerializacion As stRetornoObtenerDatosSerializacion
    Dim pRetornoObtenerFechaHora As stRetornoObtenerFechaHora
    Dim pRetornoObtenerAnchoCarro As stRetornoObtenerAnchoCarro
    Dim pRetornoObtenerDatosFiscalizacion As stRetornoObtenerDatosFiscalizacion
    ''' <summary>
    ''' Written by both ObtenerLineasEncabezado and ObtenerLineasCola, so it holds whichever line
    ''' read succeeded last.
    ''' </summary>
    Dim pRetornoObtenerLineasEncabezado As stRetornoObtenerLineas
    Dim pRetornoObtenerLineasCola As stRetornoObtenerLineas
    Dim pRetornoObtenerInfoSD As stRetornoObtenerInfoSD
    Dim pRetornoAbrirFactura As stRetornoAbrirFactura
    Dim pRetornoMF As stRetornoMF
    Dim pRetornoMI As stRetornoMI
    Dim pRetornoContadores As stRetornoContadores
    Dim pRetornoSubtotal As stRetornoSubtotal
    Dim pRetornoObtenerInfoVcom As stRetornoObtenerInfoVcom
    Dim pRetornoObtenerInfoRed As stRetornoObtenerInfoRed
    Dim pRetornoObtenerEstadoConexion As stRetornoObtenerEstadoConexion


    '-------------------------------------------------------------------------------------
    '                       Declarations of API functions
    '-------------------------------------------------------------------------------------
    '
    ' API function: GetApiVersion
    ' Purpose: obtain API version
    ' @param lpVersion Pointer to a buffer that gets filled with the version string
    ' @return void
    '
    Private Declare Sub GetApiVersion Lib "vmax3fpi.dll" (ByVal szVersion$)

    '
    ' API function: OpenSerialPort
    ' Purpose: opens serial port
    ' @param wSerialPort integer value of desired COM port to be opened (3 for COM3, etc)
    ' @param dwBaudRate Serial port speed. Standard baud rates include 9600 or 38400
    ' @return DWORD such as SUCCESS, ERROR_.......
    '
    Private Declare Function OpenSerialPort Lib "vmax3fpi.dll" (ByVal wSerialPort As UInt16, ByVal dwBaudRate As UInt32) As UInt32

    '
    ' API function: CloseSerialPort
    ' Purpose: closes any serial port opened through OpenSerialPort
    ' @param void
    ' @return DWORD such as SUCCESS, ERROR_.......
    '
    Private Declare Function CloseSerialPort Lib "vmax3fpi.dll" () As UInt32

    '
    ' API function: NewMessage
    ' Purpose: inits message structures for input data section
    ' @param void
    ' @return void
    '
    Private Declare Sub NewMessage Lib "vmax3fpi.dll" ()


    '
    ' API function: AddMessageField 
    ' Purpose: Adds a field to message structures for input data section
    ' @param lpMessage Pointer to the message to be appended
    ' @param dwLength Length of field to be appended (passed to make it faster).
    '        Field must be a NULL terminated ASCIIZ string
    ' @return DWORD such as SUCCESS, ERROR_.......
    '
    Private Declare Function AddMessageField Lib "vmax3fpi.dll" (ByVal szField As String, ByVal lFieldLength As UInteger) As UInt32

    '
    ' API function: AddFieldSeparator 
    ' Purpose: Adds field separator to message structures for input data section
    ' @param void
    ' @return void
    '
    Private Declare Function AddFieldSeparator Lib "vmax3fpi.dll" () As UInt32

    '
    ' API function: SendSerialMessage
    ' Purpose: sends and performs message exchange on serial port
    ' @param timeout: time to wait for the exchange
    ' @return: DWORD error code such as 
    ' SUCCESS
    ' ERROR_NO_ANSWER
    ' ERROR_NO_REPLY_ANSWER
    ' ERROR_WRONG_ANSWER_LENGTH
    ' ERROR_MESSAGE_EMPTY
    ' ERROR_OBC_INVALID
    ' ERROR_INT_BLOCK_INVALID
    '
    Private Declare Function SendSerialMessage Lib "vmax3fpi.dll" (Optional ByVal timeout As Integer = 500) As UInt32

    '
    ' API function: GetCommunicationState
    ' Purpose: obtain the status of the communication. It gives information about what is happening
    '          on the serial port
    ' @param : VOID
    ' @return DWORD message state such as:
    ' PORT_IDLE
    ' PORT_SENDING
    ' PORT_WAITING_ANSWER
    ' PORT_WAITING_ANSWER_FIELDS
    '
    Private Declare Function GetCommunicationState Lib "vmax3fpi.dll" () As UInt32

    '
    ' API function:  GetLastCommError
    ' Purpose: after each api function has been called, this function 
    '          returns the detail of the last communication error
    ' @param void
    ' @return DWORD such as SUCCESS, ERROR_.......
    '
    Private Declare Function GetLastCommError Lib "vmax3fpi.dll" () As UInt32

    '
    ' API Function: GetResponseField 
    ' Purpose: Obtain the content of the required answer field
    ' @param szField Pointer to the received message 
    ' @param lFieldLenght Length of the string received
    ' @param lAnswerField Request answer field number
    ' @return DWORD Message error such as SUCCESS, ERROR_....
    '            
    Private Declare Function GetResponseField Lib "vmax3fpi.dll" (ByVal szField() As Byte, ByRef lFieldLength As UInteger, ByVal lAnswerField As UInteger) As UInt32


    '
    ' API Function: GetResponseBytes 
    ' Purpose: Obtain the content of a specific byte
    ' @param szField Pointer to the received message string
    ' @param lIndex Required byte index
    ' @param lLength Required number of bytes
    ' @return DWORD Message error such as SUCCESS
    '            
    Private Declare Function GetResponseBytes Lib "vmax3fpi.dll" (ByVal szField() As Byte, ByVal lIndex As UInteger, ByVal lLength As UInteger) As UInt32

    '
    ' API Function: GetSentFrame
    ' Purpose: Obtain the output frame that will be sent. Used for debug purposes
    ' @param szField Pointer to the transmitted message
    ' @param lFieldLength Length of the string sent
    ' @return DWORD Message error such as SUCCESS
    '            
    Private Declare Function GetSentFrame Lib "vmax3fpi.dll" (ByVal szField As String, ByRef lFieldLength As UInteger, ByVal lAnswerField As UInteger) As UInt32

    '
    ' API Function: GetReceivedFrame
    ' Purpose: Obtain the input frame that has been received from serial port (result frame). Used for debug purposes
    ' @param szField Pointer to the received message
    ' @param lFieldLength Length of the string received
    ' @return DWORD Message error such as SUCCESS
    '            
    Private Declare Function GetReceivedFrame Lib "vmax3fpi.dll" (ByVal szField As String, ByRef lFieldLength As UInteger, ByVal lAnswerField As UInteger) As UInt32

    '
    ' API Function: CheckRegistryKeyExistance
    ' Purpose: Checks whether a specified registryKey exists or not
    ' @param szField Registry key string to be checked
    ' @returns true if it exists, false otherwise
    Private Declare Function CheckRegistryKeyExistance Lib "vmax3fpi.dll" (ByVal szVersion As String) As Boolean


    '
    ' API Function: CharSubstitution;
    ' Purpose: Cambia caracteres con eñes, diéresis y acentos por vocales sin acento 
    ' para evitar caracteres de control al imprimirlos en las opciones crear descripción.
    ' @param szInString Pointer to the text to be converted 
    ' @param lFieldLenght Pointer to the destination text  and Length of the string to be converted
    ' @returns void
    '
    Private Declare Sub CharSubstitution Lib "vmax3fpi.dll" (ByVal szInString As String, ByVal szOutString As String)

    '
    ' API Function: Fletcher16
    ' Purpose: Permite calcular el checksum16 a través del método de Fletcher a una cadena ASCIIZ
    ' @param szField Pointer to the string to be checked
    ' @param lFieldLenght Length of the string to be checked
    ' @param parm if this parameter id 1, leading zeros are added if necessary 
    ' @returns 16 bytes Checksum response
    '
    Private Declare Function Fletcher16 Lib "vmax3fpi.dll" (ByVal szField As String, ByVal lFieldLength As UInteger, ByVal parm As String) As UInt16

    '-------------------------------------------------------------------------------------
    '                Exported functions of the class
    '-------------------------------------------------------------------------------------
    '
    '  Function: GetVersion
    '
    '  Obtains the version of the class as string
    '  This is mean for a textbox or ComboBox typically in order to compare if the versions match
    '  sVersion - name of version of the class as string
    Public Sub GetVersion(ByRef sVersion As String)
        ' The native GetApiVersion writes into this string, so it first acts as a buffer.
        Dim strVersion As String

        ' Pre-filled with 100 spaces to give the native call room to write. The API version text
        ' must fit in that length.
        strVersion = Space(100)
        ' In a Declare call, a ByVal String is marshaled so that native writes are copied back
        ' into the variable. That is how strVersion receives the text.
        GetApiVersion(strVersion)
        ' RTrim drops the unused space padding left after the native text.
        strVersion = RTrim(strVersion)
        ' Builds CLASS_NAME, " v1.07.058" and a space, then appends the API text trimmed above.
        sVersion = CLASS_NAME & " v" & CLASS_VERSION_H & "." & CLASS_VERSION_L & "." & CLASS_COUNTRY_CODE & " " & strVersion
    End Sub


    ''' <summary>
    ''' Returns the native registry check unchanged. sVersion is passed ByRef but is never modified
    ''' here, so callers get nothing back through it.
    ''' </summary>
    Public Function VersionNetFrameWork(ByRef sVersion As String) As Boolean
        'Checks whether a specified registryKey exists or not
        If CheckRegistryKeyExistance(sVersion) Then
            Return True
        Else
            Return False
        End If
    End Function

    '
    '  Function: AbrirPuerto
    '
    '  Open communication Port
    '  sPort string with the port name
    '         The port name must be entered with its full name (COM3 for instance)
    '  Returns: error code
    Public Function AbrirPuerto(ByVal sPort As String) As UInt32
        Dim uiPort As UInt16
        Dim iError As UInt32
        Dim iPort As Integer

        '
        ' Obtain port number
        '
        If (sPort = Nothing) Then
            AbrirPuerto = INVALID_PARAM
            Exit Function
        End If
        Try
            ' The prefix test is case-insensitive: "COM3" and "com3" both give 3. A name like
            ' "COMX" reaches Convert.ToUInt16, throws, and returns UNKNOWN_ERROR instead of
            ' INVALID_PARAM.
            If Left$(sPort, 3).ToUpper = "COM" Then
                uiPort = Convert.ToUInt16(sPort.Remove(0, 3))
            ElseIf IsNumeric(sPort) Then
                uiPort = Convert.ToUInt16(sPort)
            Else        'Found a string which is not a serial port
                ' Anything else, such as "LPT1", is rejected without calling the library.
                AbrirPuerto = INVALID_PARAM
                Exit Function
            End If
            ' The baud rate is fixed at 9600, and the native result code is returned as is.
            AbrirPuerto = OpenSerialPort(uiPort, 9600)
        Catch ex As Exception
            AbrirPuerto = UNKNOWN_ERROR
        End Try

    End Function

    '
    '  Function: CerrarPuerto
    '
    '  Closes communication Port
    '  void
    '  Returns: error code
    Public Function CerrarPuerto() As UInt32
        Try
            ' Native error codes pass through unchanged. Only a managed exception, for example
            ' when the library cannot be loaded, becomes UNKNOWN_ERROR.
            CerrarPuerto = CloseSerialPort()
        Catch ex As Exception
            CerrarPuerto = UNKNOWN_ERROR
        End Try
    End Function

    '
    '  Function: ObtenerEstado
    '
    '  Recupera el estado de la impresora fiscal
    '  void
    '  Returns: stRetornoStatus
    Public Function ObtenerEstado() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        ' Ten-byte buffer for GetResponseBytes. Only indexes 0 to 7 are filled and read.
        Dim bBuffer(9) As Byte

        Try
            '
            ' Send the message
            '
            NewMessage()
            ' The request is a single command character with no parameters. The length argument
            ' counts the characters passed.
            AddMessageField("_", 1)
            ' No argument is given, so the Declare's default timeout of 500 applies.
            lResult = SendSerialMessage()
            ' A send failure is returned at once. The wait loop and GetLastCommError are reached
            ' only after a successful send, and every method below repeats this pattern.
            If lResult <> SUCCESS Then Return lResult

            '
            ' Wait the answer
            '
            Do
                ' Polls until the library leaves PORT_IDLE. The loop has no counter or delay of
                ' its own, so it spins until the library reports another state.
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE) ' Idle :No communications with the printer

            '
            ' Check the result
            '
            lResult = GetLastCommError()
            ' The reply is read only when GetLastCommError reports SUCCESS. On any error, the
            ' previous status structure is left untouched and the error code is returned.
            If lResult = SUCCESS Then
                ' If no error, process result
                GetResponseBytes(bBuffer, 1, 8)
                ' GetResponseBytes copies 8 bytes starting at reply index 1 into bBuffer(0..7), so
                ' bBuffer(0) corresponds to reply byte 1.
                pRetornoStatus.bCK_STI = bBuffer(0)
                pRetornoStatus.bCK_STV = bBuffer(1)
                pRetornoStatus.bCK_IMP = bBuffer(2)
                pRetornoStatus.bCK_PRT = bBuffer(3)
                pRetornoStatus.bCK_INT = bBuffer(4)
                pRetornoStatus.bCK_SI2 = bBuffer(5)
                ' The status byte arrives as an ASCII digit, and subtracting &H30 gives its value:
                ' byte &H34 becomes "4". A byte below &H30 produces a negative number as text.
                pRetornoStatus.sStatusFiscal = (bBuffer(6) - &H30).ToString
                pRetornoStatus.bCK_VAL = bBuffer(7)
            End If

        Catch ex As Exception
            ' Exceptions from marshaling or conversion are reported as UNKNOWN_ERROR. The
            ' structure may then be partly updated.
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult

    End Function

    '
    '  Function: ObtenerEstadoImpresora
    '
    '  Recupera el estado de la impresora a nivel de hardware
    '  void
    '  Returns: stRetornoStatusImpresora
    Public Function ObtenerEstadoImpresora() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        ' Nine-byte buffer. GetResponseField receives no capacity, so the printer's first reply
        ' field must fit in it.
        Dim bBuffer(8) As Byte

        ' Reset before the call because GetResponseField writes the field length back through this
        ' ByRef argument.
        lFieldLenght = 0
        Try
            '
            ' Send the message
            '
            NewMessage()
            AddMessageField("e", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            '
            ' Wait the answer
            '
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE) ' Idle :No communications with the printer

            '
            ' Check the result
            '
            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                ' If no error, process result
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' GetString decodes all 9 bytes. Trim(Chr(0)) removes the unused NUL bytes at both
                ' ends, and the outer Trim removes spaces.
                pRetornoStatusImpresora.sStatus = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult

    End Function

    ''' <summary>
    ''' Sends "c" and stores the first reply field as the firmware version text.
    ''' </summary>
    Public Function ObtenerVersionFirmware() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        ' Eleven-byte buffer for the version field. The returned length is not checked, so an
        ' empty reply stores an empty string.
        Dim bBuffer(10) As Byte

        lFieldLenght = 0
        Try
            '
            ' Send the message
            '
            NewMessage()
            AddMessageField("c", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            '
            ' Wait the answer
            '
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE) ' Idle :No communications with the printer

            '
            ' Check the result
            '
            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                ' If no error, process result
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' Same NUL-then-space trimming as ObtenerEstadoImpresora, applied to the 11-byte
                ' buffer.
                pRetornoObtenerVersionFirmware.sVersionFw = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends "!" and parses ten reply fields one by one into the firmware-characteristics
    ''' structure. A failed field parse does not change the returned code.
    ''' </summary>
    Public Function ObtenerCaracteristicasFirmware() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        ' A 257-byte buffer (indexes 0 to 256) is reused for all ten fields.
        Dim bBuffer(256) As Byte

        lFieldLenght = 0
        Try
            '
            ' Send the message
            '
            NewMessage()
            AddMessageField("!", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            '
            ' Wait the answer
            '
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE) ' Idle :No communications with the printer

            '
            ' Check the result
            '
            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                ' If no error, process result
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' Each field is stored only when lFieldLenght is positive, so an empty reply field
                ' leaves the previous value of that member in place.
                If lFieldLenght > 0 Then pRetornoObtenerCaracteristicasFirmware.sIdPais = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

                ' If no error, process result
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 2)
                If lFieldLenght > 0 Then
                    Try
                        ' Numeric fields are parsed inside their own Try. One malformed field sets
                        ' its member to 0 without aborting the remaining fields or changing the
                        ' return code.
                        pRetornoObtenerCaracteristicasFirmware.usVersionFwH = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerCaracteristicasFirmware.usVersionFwH = 0
                    End Try
                End If

                ' If no error, process result
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 3)
                If lFieldLenght > 0 Then
                    Try
                        pRetornoObtenerCaracteristicasFirmware.usVersionFwL = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerCaracteristicasFirmware.usVersionFwL = 0
                    End Try
                End If

                ' Clearing the first 256 bytes between fields keeps a shorter field from
                ' inheriting the tail of a longer one. Without it, "ABCDE" followed by "XY" would
                ' decode as "XYCDE".
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 4)
                If lFieldLenght > 0 Then pRetornoObtenerCaracteristicasFirmware.sMarca = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 5)
                If lFieldLenght > 0 Then pRetornoObtenerCaracteristicasFirmware.sModelo = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

                ' If no error, process result
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 6)
                If lFieldLenght > 0 Then
                    Try
                        pRetornoObtenerCaracteristicasFirmware.usIdMecanismo = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerCaracteristicasFirmware.usIdMecanismo = 0
                    End Try
                End If

                ' If no error, process result
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 7)
                If lFieldLenght > 0 Then
                    Try
                        ' Capacity values are parsed as UInt32, so text up to 4294967295 is
                        ' accepted here.
                        pRetornoObtenerCaracteristicasFirmware.uiCapacidadMf = Convert.ToUInt32(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerCaracteristicasFirmware.uiCapacidadMf = 0
                    End Try
                End If

                ' If no error, process result
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 8)
                If lFieldLenght > 0 Then
                    Try
                        pRetornoObtenerCaracteristicasFirmware.uiCapacidadMa = Convert.ToUInt32(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerCaracteristicasFirmware.uiCapacidadMa = 0
                    End Try
                End If

                ' If no error, process result
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 9)
                If lFieldLenght > 0 Then
                    Try
                        ' Parsed with ToUInt16 into a UInt32 member, so only 0 to 65535 is
                        ' accepted. Larger text lands in the catch and stores 0.
                        pRetornoObtenerCaracteristicasFirmware.usCapacidadRestanteMf = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerCaracteristicasFirmware.usCapacidadRestanteMf = 0
                    End Try
                End If

                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 10)
                ' Field 10 is kept as text, unlike the other capacity fields, so no parse can fail
                ' here.
                If lFieldLenght > 0 Then pRetornoObtenerCaracteristicasFirmware.sCapacidadRestanteMa = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

            End If

        Catch ex As Exception
            ' Only failures outside the inner Try blocks, such as a marshaling error, reach this
            ' catch.
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends a single double-quote command and stores reply fields 1 to 5 as serial-number texts.
    ''' </summary>
    Public Function ObtenerDatosSerializacion() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim bBuffer(256) As Byte

        lFieldLenght = 0
        Try
            NewMessage()
            ' The command is one double-quote character, written as two quotes inside the VB
            ' literal.
            AddMessageField("""", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)


            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                ' Unlike ObtenerCaracteristicasFirmware, fields are stored without a length check,
                ' so an empty field overwrites its member with an empty string.
                GetResponseField(bBuffer, lFieldLenght, 1)
                pRetornoObtenerDatosSerializacion.sSerialFiscal = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
                Array.Clear(bBuffer, 0, 256)

                GetResponseField(bBuffer, lFieldLenght, 2)
                pRetornoObtenerDatosSerializacion.sSerialPrinter = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
                Array.Clear(bBuffer, 0, 256)

                GetResponseField(bBuffer, lFieldLenght, 3)
                pRetornoObtenerDatosSerializacion.sSerialKit = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
                Array.Clear(bBuffer, 0, 256)

                GetResponseField(bBuffer, lFieldLenght, 4)
                ' Field 4 is stored in sSerialMa and field 5 in sSerialMf.
                pRetornoObtenerDatosSerializacion.sSerialMa = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
                Array.Clear(bBuffer, 0, 256)

                GetResponseField(bBuffer, lFieldLenght, 5)
                pRetornoObtenerDatosSerializacion.sSerialMf = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends "C" with the date and time as two fixed-length fields. Only the exchange status comes
    ''' back.
    ''' </summary>
    Public Function ConfigurarFechaHora(ByVal sFecha As String, ByVal sHora As String) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            AddMessageField("C", 1)
            ' Lengths 8 and 4 are passed as fixed values, so sFecha must be exactly 8 characters
            ' and sHora exactly 4. The method neither pads nor checks them.
            AddMessageField(sFecha, 8)
            AddMessageField(sHora, 4)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            ' No reply is parsed, so the returned code is the only result of this method.
            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult

    End Function


    ''' <summary>
    ''' Sends "f" and splits the single reply field into date and time parts.
    ''' </summary>
    Public Function ObtenerFechaHora() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        ' Seventeen-byte buffer, enough for the combined date-time field read below.
        Dim bBuffer(16) As Byte
        lFieldLenght = 0
        Try

            NewMessage()
            AddMessageField("f", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult


            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' Requires more than 8 characters. A 12-character field splits into its first 8
                ' and last 4 characters; shorter fields leave the previous values and still return
                ' SUCCESS.
                If lFieldLenght > 8 Then
                    pRetornoObtenerFechaHora.sFecha = Left(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))), 8)
                    ' Right takes the last 4 characters of the whole trimmed field, so with a
                    ' 10-character field the date and time parts share two characters.
                    pRetornoObtenerFechaHora.sHora = Right(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))), 4)
                End If

            End If


        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends "J" and parses the first reply field as an unsigned width.
    ''' </summary>
    Public Function ObtenerAnchoCarro() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim bBuffer(16) As Byte
        lFieldLenght = 0
        Try

            NewMessage()
            AddMessageField("J", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' TryParse never throws. On non-numeric text it stores 0 in uiCW, and the method
                ' still returns SUCCESS.
                UInt32.TryParse(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))), pRetornoObtenerAnchoCarro.uiCW)
            End If


        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    Public Function ConfigurarDatosFiscalizacion(ByVal sRazonSocialContribuyente As String, ByVal sDireccionFiscalContribuyente As String, _
                                                 ByVal sRifContribuyente As String, ByVal usTasa1 As UInt16, _
                                                 ByVal usTasa2 As UInt16, ByVal usTasa3 As UInt16, Optional ByVal uiKey As UInt32 = 0) As UInt32
        ' Returns INVALID_FUNCTION without touching the port. All parameters are ignored.
        Return INVALID_FUNCTION

    End Function


    Public Function ConfigurarRif(ByVal sRifContribuyente As String, Optional ByVal uiKey As UInt32 = 0) As UInt32
        ' Returns INVALID_FUNCTION without touching the port. Both parameters are ignored.
        Return INVALID_FUNCTION

    End Function

    ''' <summary>
    ''' Sends "&amp;" and reads six reply fields: three texts followed by three rates.
    ''' </summary>
    Public Function ObtenerDatosFiscalizacion() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim bBuffer(512) As Byte
        lFieldLenght = 0
        Try

            NewMessage()
            AddMessageField("&", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                ' RazonSocial
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' Text fields are stored only when the reply field is non-empty, as in
                ' ObtenerCaracteristicasFirmware.
                If lFieldLenght > 0 Then pRetornoObtenerDatosFiscalizacion.sRazonSocialContribuyente = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

                ' Direccion
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 2)
                If lFieldLenght > 0 Then pRetornoObtenerDatosFiscalizacion.sDireccionFiscalContribuyente = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

                ' Rif Contribuyente
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 3)
                If lFieldLenght > 0 Then pRetornoObtenerDatosFiscalizacion.sRifContribuyente = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))

                ' tasa 1
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 4)
                If lFieldLenght > 0 Then
                    Try
                        ' Each rate is parsed in its own Try, so a bad rate becomes 0 without
                        ' affecting the others or the return code.
                        pRetornoObtenerDatosFiscalizacion.usTasa1 = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerDatosFiscalizacion.usTasa1 = 0
                    End Try
                End If

                ' tasa 2
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 5)
                If lFieldLenght > 0 Then
                    Try
                        pRetornoObtenerDatosFiscalizacion.usTasa2 = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerDatosFiscalizacion.usTasa2 = 0
                    End Try
                End If

                ' tasa 3
                Array.Clear(bBuffer, 0, 256)
                GetResponseField(bBuffer, lFieldLenght, 6)
                If lFieldLenght > 0 Then
                    Try
                        pRetornoObtenerDatosFiscalizacion.usTasa3 = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                    Catch ex As Exception
                        pRetornoObtenerDatosFiscalizacion.usTasa3 = 0
                    End Try
                End If

            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function
    ''' <summary>
    ''' Writes one header line in two exchanges: first a "!" query whose field 6 supplies the width,
    ''' then an "F" command carrying the line number, the fixed field "1" and the text.
    ''' </summary>
    Public Function ConfigurarLineasEncabezado(ByVal usNumLinea As UInt16, ByVal sTexto As String) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim usAnchoEncabezado As Integer
        Dim bBuffer(16) As Byte
        ' Output buffer for CharSubstitution, sized to the input because the native call writes
        ' the converted text into it. Len(Nothing) is 0, so a null text gives an empty buffer.
        Dim sTextoSubstituido As String = Space(Len(sTexto))
        lFieldLenght = 0

        ' Called outside the Try, so an exception from this native call propagates to the caller
        ' instead of becoming an error code.
        CharSubstitution(sTexto, sTextoSubstituido)
        Try
            usAnchoEncabezado = 0
            NewMessage()
            ' Queries the same "!" command as ObtenerCaracteristicasFirmware and takes field 6 as
            ' the width used to pad an empty line.
            AddMessageField("!", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            '
            ' Wait the answer
            '
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            ' Check the result
            '
            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                ' If no error, process result
                GetResponseField(bBuffer, lFieldLenght, 6)
                If lFieldLenght > 0 Then
                    ' Stored in an Integer, so the later subtraction of 3 is signed. Text that is
                    ' not a UInt16 throws into the catch below.
                    usAnchoEncabezado = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                Else
                    ' A failed width query only marks lResult. The line is still sent, and lResult
                    ' is then replaced by the result of the second exchange.
                    lResult = UNKNOWN_ERROR
                End If
            Else
                lResult = UNKNOWN_ERROR
            End If

            NewMessage()
            AddMessageField("F", 1)
            ' The line number is sent with length 1, so a single digit is expected.
            ' ConfigurarLineasCola sends "0" where this method sends the following "1".
            AddMessageField(usNumLinea.ToString, 1)
            AddMessageField("1", 1)
            If String.IsNullOrEmpty(sTexto) Then
                ' An empty or null text is sent as ";;;" padded with spaces to the full width:
                ' width 40 gives ";;;" plus 37 spaces. If the width query failed, the width is 0,
                ' Space(-3) throws, and the catch returns 1.
                AddMessageField(";;;" & Space(usAnchoEncabezado - 3), usAnchoEncabezado)
            Else
                ' Non-empty text is sent as converted by CharSubstitution, with its own length
                ' rather than the width.
                AddMessageField(sTextoSubstituido, sTextoSubstituido.Length)
            End If
            ' Uses a 5000 timeout for the write, longer than the default 500 used for the width
            ' query.
            lResult = SendSerialMessage(5000)
            If lResult <> SUCCESS Then Return lResult

            ' Wait the answer
            '
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()


        Catch
            ' Any exception here yields 1 rather than UNKNOWN_ERROR, so callers should treat every
            ' nonzero value as a failure.
            lResult = 1
        End Try

        Return lResult
    End Function

    ''' <summary>
    ''' Reads one header line back with "(", the line number and "1". The text goes into
    ''' pRetornoObtenerLineasEncabezado.
    ''' </summary>
    Public Function ObtenerLineasEncabezado(ByVal usNumLinea As UInt16) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim bBuffer(128) As Byte
        lFieldLenght = 0
        Try

            NewMessage()
            AddMessageField("(", 1)
            ' Unlike the write path, the number is sent with its full length, so 12 goes as the
            ' two characters "12".
            AddMessageField(usNumLinea.ToString, Len(usNumLinea.ToString))
            AddMessageField("1", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult


            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' The 129-byte buffer is decoded whole, and NULs and spaces are trimmed from the
                ' line text.
                pRetornoObtenerLineasEncabezado.sLinea = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Follows the same two-exchange sequence as ConfigurarLineasEncabezado, with "0" instead of
    ''' "1" as the third field. The width query, empty-line padding and return value of 1 on
    ''' exceptions behave the same.
    ''' </summary>
    Public Function ConfigurarLineasCola(ByVal usNumLinea As UInt16, ByVal sTexto As String) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim usAnchoEncabezado As Integer
        Dim bBuffer(16) As Byte
        Dim sTextoSubstituido As String = Space(Len(sTexto))
        lFieldLenght = 0
        CharSubstitution(sTexto, sTextoSubstituido)
        Try
            usAnchoEncabezado = 0
            NewMessage()
            AddMessageField("!", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            '
            ' Wait the answer
            '
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            '
            ' Check the result
            '
            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                '
                ' If no error, process result
                '
                GetResponseField(bBuffer, lFieldLenght, 6)
                If lFieldLenght > 0 Then
                    usAnchoEncabezado = Convert.ToUInt16(Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))))
                Else
                    lResult = UNKNOWN_ERROR
                End If
            Else
                lResult = UNKNOWN_ERROR
            End If

            NewMessage()
            AddMessageField("F", 1)
            AddMessageField(usNumLinea.ToString, 1)
            ' "0" here is the only field that differs from ConfigurarLineasEncabezado's "F"
            ' message.
            AddMessageField("0", 1)
            If String.IsNullOrEmpty(sTexto) Then
                AddMessageField(";;;" & Space(usAnchoEncabezado - 3), usAnchoEncabezado)
            Else
                AddMessageField(sTextoSubstituido, sTextoSubstituido.Length)
            End If
            lResult = SendSerialMessage(5000)
            If lResult <> SUCCESS Then Return lResult
            ' Wait the answer
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()


        Catch
            lResult = 1
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Same request as ObtenerLineasEncabezado with "0" as the last field. The line read is stored
    ''' in pRetornoObtenerLineasEncabezado, the same field the header read uses.
    ''' </summary>
    Public Function ObtenerLineasCola(ByVal usNumLinea As UInt16) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim bBuffer(128) As Byte
        lFieldLenght = 0
        Try

            NewMessage()
            AddMessageField("(", 1)
            AddMessageField(usNumLinea.ToString, Len(usNumLinea.ToString))
            AddMessageField("0", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                pRetornoObtenerLineasEncabezado.sLinea = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function


    ''' <summary>
    ''' Sends ":" followed by the font, width and paper values as decimal text fields. The two
    ''' optional values default to 0.
    ''' </summary>
    Public Function ConfigurarFuente(ByVal bFuente As Byte, Optional ByVal bAnchoCarro As Byte = 0, Optional ByVal bTamPapel As Byte = 0) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            AddMessageField(":", 1)
            ' Each byte is sent as its decimal text with its own length, so 12 goes as "12" and 0
            ' goes as "0".
            AddMessageField(bFuente.ToString, CUInt(Len(bFuente.ToString)))
            AddMessageField(bAnchoCarro.ToString, CUInt(Len(bAnchoCarro.ToString)))
            AddMessageField(bTamPapel.ToString, CUInt(Len(bTamPapel.ToString)))
            SendSerialMessage()

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    Public Function ObtenerFuente() As UInt32
        ' Returns INVALID_FUNCTION without touching the port.
        Return INVALID_FUNCTION
    End Function


    ''' <summary>
    ''' Sends "g" and slices the single reply field into serial, RIF, ID, space and size values.
    ''' </summary>
    Public Function ObtenerInfoSD() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As Integer
        Dim bBuffer(128) As Byte
        lFieldLenght = 0
        Dim info As String
        Try

            NewMessage()
            AddMessageField("g", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' Parsed only when the field is longer than 33 characters, the offset where the
                ' trailing size text starts. Shorter replies leave the structure as it was.
                If lFieldLenght > 33 Then

                    info = Trim(System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0)))
                    ' Fixed layout: characters 0–9 are the serial, 10–25 the RIF, 26–29 the ID,
                    ' 30–32 the space value, and 33 onward the size text. Substring throws if
                    ' trimming left fewer than 33 characters, which the catch turns into
                    ' UNKNOWN_ERROR.
                    pRetornoObtenerInfoSD.sSerial = info.Substring(0, 10)                             ' First 10 bytes Serial fiscal
                    pRetornoObtenerInfoSD.sRif = info.Substring(10, 16)
                    ' TryParse writes 0 when the slice is not a number, for example "00A1", and
                    ' does not fail the call.
                    UInt32.TryParse(info.Substring(26, 4), pRetornoObtenerInfoSD.uiID)
                    UInt32.TryParse(info.Substring(30, 3), pRetornoObtenerInfoSD.uiEspacio)
                    ' The size text runs from offset 33 to the end and is trimmed of surrounding
                    ' spaces.
                    pRetornoObtenerInfoSD.sTamaño = info.Substring(33).Trim
                End If
            End If
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends the single command "b" with the default timeout and returns only the exchange status.
    ''' </summary>
    Public Function Reset() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            AddMessageField("b", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult


            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()


        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult

    End Function

    ''' <summary>
    ''' Sends the single command "U" and returns only the exchange status.
    ''' </summary>
    Public Function AvanzarLinea() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            AddMessageField("U", 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends "]" followed by the drawer number.
    ''' </summary>
    Public Function AbrirCajonDinero(ByVal bCajon As Byte) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try
            NewMessage()
            AddMessageField("]", 1)
            ' The drawer number is sent with length 1, so bCajon is expected to be a single digit.
            AddMessageField(bCajon.ToString, 1)
            lResult = SendSerialMessage()
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)


            lResult = GetLastCommError()
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Runs a first exchange that returns two document numbers, then prints customer lines as "V"
    ''' text commands. The name is wrapped over as many lines as needed, followed by the CI/Rif line
    ''' and either the original-document block (sTipo 2) or a dashed rule.
    ''' </summary>
    Public Function AbrirCF(ByVal sRazonSocial As String, ByVal sRif As String, ByVal sTipo As String, ByVal sNCD As String, ByVal SMaquina As String, _
                            ByVal sFecha As String, ByVal sHora As String, Optional ByVal iCw As Integer = 40) As UInt32
        Dim iRes As UInt32
        Dim lFieldLenght As UInt32
        ' A 20-byte reply buffer, zero-filled so that NUL trimming finds the end of the field.
        Dim bBuffer() As Byte = New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim sReturn As String = ""
        Dim sRifFinal As String
        Dim sRef As String
        Dim iPosF As Integer
        Dim iRenglones, i As Integer
        Dim dFecha As DateTime
        lFieldLenght = 0
        Try
            NewMessage()
            ' The first exchange sends "L", "&" and the first character of sTipo as three fields,
            ' with a 6000 timeout. Its reply carries the document numbers.
            AddMessageField("L", 1)
            AddMessageField("&", 1)
            AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
            iRes = SendSerialMessage(6000)
            If iRes <> SUCCESS Then Return iRes
            Do
                iRes = GetCommunicationState()
            Loop While (iRes = PORT_IDLE)
            iRes = GetLastCommError()
            ' A failed first exchange does not stop the method. The name lines below are still
            ' attempted, and iRes is replaced by their result.
            If iRes = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                sReturn = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                ' IndexOf returns -1 when there is no asterisk and 0 when it comes first, and both
                ' cases skip the update. With "123*45", iPosF is 3, so Left gives "123" and Right
                ' takes 6 - 3 - 1 = 2 characters, "45".
                iPosF = sReturn.IndexOf("*")
                If iPosF > 0 Then
                    pRetornoAbrirFactura.uiNumeroFactura = Convert.ToUInt32(Microsoft.VisualBasic.Left(sReturn, iPosF))
                    pRetornoAbrirFactura.uiUltNumeroCancelado = Convert.ToUInt32(Microsoft.VisualBasic.Right(sReturn, sReturn.Length - iPosF - 1))
                End If
            End If

            ' The first line carries the 14-character "Razon Social: " label. With a 30-character
            ' name and width 40, (14 + 30) \ 40 + 1 = 2 lines: 26 name characters after the label,
            ' then the last 4.
            iRenglones = (14 + sRazonSocial.Length)
            iRenglones = iRenglones \ iCw 'Division sin decimales
            ' A 26-character name at width 40 gives 40 \ 40 + 1 = 2: the first line takes the
            ' whole name and the second line is sent empty.
            iRenglones = iRenglones + 1 ' Se agrega uno por si queda un renglon vacio 
            For i = 1 To iRenglones
                NewMessage()
                AddMessageField("V", 1)
                If i = 1 Then
                    ' Left does not throw on short input, so a name shorter than iCw - 14 is sent
                    ' whole. An iCw below 14 makes the length negative, Left throws, and the
                    ' method returns UNKNOWN_ERROR.
                    sRef = "Razon Social: " & Microsoft.VisualBasic.Left(sRazonSocial, iCw - 14)
                    AddMessageField(sRef, Microsoft.VisualBasic.Left(sRazonSocial, iCw - 14).Length + 14)
                    ' The printed part is removed only when the name was at least that long. A
                    ' shorter name yields exactly one line, so it is never sent twice.
                    If sRazonSocial.Length >= iCw - 14 Then sRazonSocial = sRazonSocial.Remove(0, iCw - 14)
                Else
                    sRef = Microsoft.VisualBasic.Left(sRazonSocial, iCw)
                    AddMessageField(sRef, Microsoft.VisualBasic.Left(sRazonSocial, iCw).Length)
                    If sRazonSocial.Length >= iCw Then sRazonSocial = sRazonSocial.Remove(0, iCw)
                End If
                iRes = SendSerialMessage(4000)
                ' Stops at the first send or exchange failure. iRes then carries that code, and
                ' the RIF and trailing lines are skipped.
                If iRes <> SUCCESS Then Exit For

                Do
                    iRes = GetCommunicationState()
                Loop While (iRes = PORT_IDLE)


                iRes = GetLastCommError()
                If Not iRes = SUCCESS Then Exit For

            Next

            If iRes = SUCCESS Then
                NewMessage()
                AddMessageField("V", 1)
                sRef = "CI/Rif: " & sRif
                ' The length is the RIF length plus 8 for the "CI/Rif: " label.
                AddMessageField(sRef, sRif.Length + 8)
                iRes = SendSerialMessage(4000)
                If iRes <> SUCCESS Then Return iRes
                Do
                    iRes = GetCommunicationState()
                Loop While (iRes = PORT_IDLE)
                iRes = GetLastCommError()

                ' sTipo is compared with the number 2, so VB converts the string. "2" prints the
                ' original-document block, other numeric values print only the dashed rule, and
                ' non-numeric text throws and returns UNKNOWN_ERROR.
                If sTipo = 2 Then
                    If iRes = SUCCESS Then
                        NewMessage()
                        AddMessageField("V", 1)
                        sRef = "Datos del Documento Original:"
                        ' 29 is the length of this fixed label.
                        AddMessageField(sRef, 29)
                        iRes = SendSerialMessage(4000)
                        If iRes <> SUCCESS Then Return iRes
                        Do
                            iRes = GetCommunicationState()
                        Loop While (iRes = PORT_IDLE)
                        iRes = GetLastCommError()
                        If iRes = SUCCESS Then
                            NewMessage()
                            AddMessageField("V", 1)
                            sRef = "Numero: " & sNCD
                            ' Label lengths are added to the value lengths: 8 for "Numero: ", 7
                            ' for "Fecha: " and 15 for "Serial Fiscal: ".
                            AddMessageField(sRef, sNCD.Length + 8)
                            iRes = SendSerialMessage(4000)
                            If iRes <> SUCCESS Then Return iRes
                            Do
                                iRes = GetCommunicationState()
                            Loop While (iRes = PORT_IDLE)
                            iRes = GetLastCommError()
                            If iRes = SUCCESS Then
                                NewMessage()
                                AddMessageField("V", 1)
                                sRef = "Fecha: " & sFecha
                                AddMessageField(sRef, sFecha.Length + 7)
                                iRes = SendSerialMessage(4000)
                                If iRes <> SUCCESS Then Return iRes
                                Do
                                    iRes = GetCommunicationState()
                                Loop While (iRes = PORT_IDLE)
                                iRes = GetLastCommError()
                                If iRes = SUCCESS Then
                                    NewMessage()
                                    AddMessageField("V", 1)
                                    sRef = "Serial Fiscal: " & SMaquina
                                    AddMessageField(sRef, SMaquina.Length + 15)
                                    iRes = SendSerialMessage(4000)
                                    If iRes <> SUCCESS Then Return iRes
                                    Do
                                        iRes = GetCommunicationState()
                                    Loop While (iRes = PORT_IDLE)
                                    iRes = GetLastCommError()
                                    If iRes = SUCCESS Then
                                        NewMessage()
                                        AddMessageField("V", 1)
                                        sRef = "----------------------------------------------------------------------"
                                        ' The literal holds 70 dashes and its length argument is
                                        ' iCw, so iCw must stay at 70 or below.
                                        AddMessageField(sRef, iCw)
                                        iRes = SendSerialMessage(4000)
                                        If iRes <> SUCCESS Then Return iRes
                                        Do
                                            iRes = GetCommunicationState()
                                        Loop While (iRes = PORT_IDLE)
                                        iRes = GetLastCommError()
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Every sTipo other than 2 ends with the same dashed rule that closes the
                    ' original-document block.
                    NewMessage()
                    AddMessageField("V", 1)
                    sRef = "----------------------------------------------------------------------"
                    AddMessageField(sRef, iCw)
                    iRes = SendSerialMessage(4000)
                    If iRes <> SUCCESS Then Return iRes
                    Do
                        iRes = GetCommunicationState()
                    Loop While (iRes = PORT_IDLE)
                    iRes = GetLastCommError()
                End If
            End If
        Catch ex As Exception
            iRes = UNKNOWN_ERROR
        End Try
        ' Returns the code of the last exchange attempted, or UNKNOWN_ERROR after an exception.
        Return iRes
    End Function


    ''' <summary>
    ''' Prints the description as text lines of up to iCW characters, then sends one item command
    ''' with the quantity-by-price label, a zero-padded amount and the tax code.
    ''' </summary>
    Public Function Item(ByVal sDescripcion As String, ByVal sCantidad As String, ByVal sPrecio As String, ByVal sImpuesto As String, ByVal sTipo As String, Optional ByVal iCW As Integer = 40) As UInt32

        Dim lResult As UInt32
        Dim sReturn As String = Space(20)
        Dim lFieldLenght As UInt32
        Dim sMontoFinal As String
        Dim sMontoDouble As Double = 0
        Dim sCantidadxPrecio As String = ""
        Dim sMontoString As String = ""
        Dim iRenglones, i As Integer
        ' An empty price or quantity is treated as "0", giving an amount of 0. Nothing also
        ' compares equal to "" in VB and is replaced the same way.
        If sPrecio = "" Then
            sPrecio = "0"
        End If

        If sCantidad = "" Then
            sCantidad = "0"
        End If

        lFieldLenght = 0
        Try
            ' Description line count is length \ iCW + 1. An 85-character description at width 40
            ' gives 3 lines of 40, 40 and 5; an 80-character one also gives 3, the last one empty.
            ' A null description throws and returns UNKNOWN_ERROR.
            iRenglones = sDescripcion.Length
            iRenglones = iRenglones \ iCW 'Division sin decimales
            iRenglones = iRenglones + 1 ' Se agrega uno por si queda un renglon vacio 
            For i = 1 To iRenglones
                NewMessage()
                AddMessageField("V", 1)
                ' Left returns the whole remainder when it is shorter than iCW, so the final line
                ' carries the leftover characters.
                AddMessageField(Microsoft.VisualBasic.Left(sDescripcion, iCW), Microsoft.VisualBasic.Left(sDescripcion, iCW).Length)
                If sDescripcion.Length >= iCW Then sDescripcion = sDescripcion.Remove(0, iCW)
                lResult = SendSerialMessage(3000)
                ' A failed line ends the loop, and the item command is then skipped, returning
                ' that error.
                If lResult <> SUCCESS Then Exit For

                Do
                    lResult = GetCommunicationState()
                Loop While (lResult = PORT_IDLE)

                lResult = GetLastCommError()
                If Not (lResult = SUCCESS) Then Exit For

            Next
            If lResult = SUCCESS Then
                'Calculo de Monto x Cantidad
                sCantidad = Convert.ToString(Convert.ToDouble(sCantidad))
                sPrecio = Convert.ToString(Convert.ToDouble(sPrecio))

                ' The quantity carries three implied decimals, so quantity 2000 and price 1550
                ' give 2000 / 1000 * 1550 = 3100.
                sMontoDouble = Convert.ToDouble(sCantidad) / 1000 * Convert.ToDouble(sPrecio)
                ' Fix truncates toward zero. The 1E-10 nudge keeps a product that lands just below
                ' a whole number through binary rounding, such as 3099.9999999999, from truncating
                ' to 3099.
                sMontoDouble = Fix(sMontoDouble + 0.0000000001)
                ' Amounts above ten digits use the 12-digit command "H". Otherwise the amount is
                ' padded to 10 digits and sent with "N".
                If (sMontoDouble > 9999999999.0) Then ' Using a 12-integer money threshold only
                    ' PadLeft adds leading zeros but never cuts, so the amount always keeps all
                    ' its digits.
                    sMontoFinal = Convert.ToString(sMontoDouble).PadLeft(12, "0")
                    ' The price is padded to at least 3 digits and the quantity to at least 4, so
                    ' the comma can sit before the last 2 and the last 3 digits. Price "5" becomes
                    ' "005" and prints as "0,05"; quantity "5" becomes "0005" and prints as
                    ' "0,005".
                    If sPrecio.Length < 3 Then sPrecio = Microsoft.VisualBasic.Mid("000", 1, (3 - sPrecio.Length)) & sPrecio
                    If Len(sCantidad) < 4 Then sCantidad = Microsoft.VisualBasic.Mid("0000", 1, (4 - sCantidad.Length)) & sCantidad
                    ' Builds the printed label: quantity "2000" and price "1550" give
                    ' "2,000xBs15,50", which is then padded with spaces to 20.
                    sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidad, Len(sCantidad) - 3) & "," & Microsoft.VisualBasic.Right(sCantidad, 3) & "x" & "Bs" & Microsoft.VisualBasic.Left(sPrecio, Len(sPrecio) - 2) & "," & Microsoft.VisualBasic.Right(sPrecio, 2)
                    ' The label field is exactly 20 characters: shorter labels are space-padded
                    ' and longer ones are cut at 20.
                    If sCantidadxPrecio.Length <= 20 Then
                        sCantidadxPrecio = sCantidadxPrecio.PadRight(20, " ")
                    Else
                        sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidadxPrecio, 20)
                    End If

                    NewMessage()
                    AddMessageField("H", 1)
                    AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                    AddMessageField(sCantidadxPrecio, 20)
                    AddMessageField(sMontoFinal, 12)
                    ' Only the first character of sTipo and of sImpuesto is sent.
                    AddMessageField(Microsoft.VisualBasic.Left(sImpuesto, 1), 1)
                Else
                    ' Ten-digit path: 3100 becomes "0000003100".
                    sMontoFinal = Convert.ToString(sMontoDouble).PadLeft(10, "0")

                    If sPrecio.Length < 3 Then sPrecio = Microsoft.VisualBasic.Mid("000", 1, (3 - sPrecio.Length)) & sPrecio
                    If Len(sCantidad) < 4 Then sCantidad = Microsoft.VisualBasic.Mid("0000", 1, (4 - sCantidad.Length)) & sCantidad
                    sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidad, Len(sCantidad) - 3) & "," & Microsoft.VisualBasic.Right(sCantidad, 3) & "x" & "Bs" & Microsoft.VisualBasic.Left(sPrecio, Len(sPrecio) - 2) & "," & Microsoft.VisualBasic.Right(sPrecio, 2)
                    If sCantidadxPrecio.Length <= 20 Then
                        sCantidadxPrecio = sCantidadxPrecio.PadRight(20, " ")
                    Else
                        sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidadxPrecio, 20)
                    End If

                    NewMessage()
                    AddMessageField("N", 1)
                    AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                    AddMessageField(sCantidadxPrecio, 20)
                    AddMessageField(sMontoFinal, 10)
                    AddMessageField(Microsoft.VisualBasic.Left(sImpuesto, 1), 1)

                End If
                ' The item command uses a 4000 timeout, while the description lines used 3000.
                lResult = SendSerialMessage(4000)
                If lResult <> SUCCESS Then Return lResult

                Do
                    lResult = GetCommunicationState()
                Loop While (lResult = PORT_IDLE)

                lResult = GetLastCommError()
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult

    End Function

    ''' <summary>
    ''' Same flow, amount arithmetic and label formatting as Item. Only the command codes differ,
    ''' "`" above ten digits and "[" otherwise, and the final send uses a 3000 timeout.
    ''' </summary>
    Public Function ItemDesc(ByVal sDescripcion As String, ByVal sCantidad As String, ByVal sPrecio As String, ByVal sImpuesto As String, ByVal sTipo As String, Optional ByVal iCW As Integer = 40) As UInt32

        Dim lResult As UInt32
        Dim sReturn As String = Space(20)
        Dim lFieldLenght As UInt32
        Dim sMontoFinal As String
        Dim sMontoDouble As Double = 0
        Dim sCantidadxPrecio As String = ""
        Dim sMontoString As String = ""
        Dim iRenglones, i As Integer
        If sPrecio = "" Then
            sPrecio = "0"
        End If

        If sCantidad = "" Then
            sCantidad = "0"
        End If

        lFieldLenght = 0
        Try
            ' Same description wrapping as Item: length \ iCW + 1 lines, the last one possibly
            ' empty.
            iRenglones = sDescripcion.Length
            iRenglones = iRenglones \ iCW 'Division sin decimales
            iRenglones = iRenglones + 1 ' Se agrega uno por si queda un renglon vacio 
            For i = 1 To iRenglones
                NewMessage()
                AddMessageField("V", 1)
                AddMessageField(Microsoft.VisualBasic.Left(sDescripcion, iCW), Microsoft.VisualBasic.Left(sDescripcion, iCW).Length)
                If sDescripcion.Length >= iCW Then sDescripcion = sDescripcion.Remove(0, iCW)
                lResult = SendSerialMessage(3000)
                If lResult <> SUCCESS Then Exit For

                Do
                    lResult = GetCommunicationState()
                Loop While (lResult = PORT_IDLE)

                lResult = GetLastCommError()
                If Not (lResult = SUCCESS) Then Exit For

            Next
            If lResult = SUCCESS Then
                'Calculo de Monto x Cantidad
                sCantidad = Convert.ToString(Convert.ToDouble(sCantidad))
                sPrecio = Convert.ToString(Convert.ToDouble(sPrecio))
                ' The product is truncated as in Item.
                sMontoDouble = Convert.ToDouble(sCantidad) / 1000 * Convert.ToDouble(sPrecio)
                sMontoDouble = Fix(sMontoDouble + 0.0000000001)

                ' The same ten-digit threshold as Item selects the 12-digit "`" form.
                If (sMontoDouble > 9999999999) Then ' Using a 12-integer money threshold only
                    sMontoFinal = Convert.ToString(sMontoDouble).PadLeft(12, "0")
                    If sPrecio.Length < 3 Then sPrecio = Microsoft.VisualBasic.Mid("000", 1, (3 - sPrecio.Length)) & sPrecio
                    If Len(sCantidad) < 4 Then sCantidad = Microsoft.VisualBasic.Mid("0000", 1, (4 - sCantidad.Length)) & sCantidad
                    sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidad, Len(sCantidad) - 3) & "," & Microsoft.VisualBasic.Right(sCantidad, 3) & "x" & "Bs" & Microsoft.VisualBasic.Left(sPrecio, Len(sPrecio) - 2) & "," & Microsoft.VisualBasic.Right(sPrecio, 2)
                    If sCantidadxPrecio.Length <= 20 Then
                        sCantidadxPrecio = sCantidadxPrecio.PadRight(20, " ")
                    Else
                        sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidadxPrecio, 20)
                    End If

                    NewMessage()
                    AddMessageField("`", 1)
                    AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                    AddMessageField(sCantidadxPrecio, 20)
                    AddMessageField(sMontoFinal, 12)
                    AddMessageField(Microsoft.VisualBasic.Left(sImpuesto, 1), 1)
                Else
                    sMontoFinal = Convert.ToString(sMontoDouble).PadLeft(10, "0")

                    If sPrecio.Length < 3 Then sPrecio = Microsoft.VisualBasic.Mid("000", 1, (3 - sPrecio.Length)) & sPrecio
                    If Len(sCantidad) < 4 Then sCantidad = Microsoft.VisualBasic.Mid("0000", 1, (4 - sCantidad.Length)) & sCantidad
                    sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidad, Len(sCantidad) - 3) & "," & Microsoft.VisualBasic.Right(sCantidad, 3) & "x" & "Bs" & Microsoft.VisualBasic.Left(sPrecio, Len(sPrecio) - 2) & "," & Microsoft.VisualBasic.Right(sPrecio, 2)
                    If sCantidadxPrecio.Length <= 20 Then
                        sCantidadxPrecio = sCantidadxPrecio.PadRight(20, " ")
                    Else
                        sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidadxPrecio, 20)
                    End If

                    NewMessage()
                    ' Ten-digit form of this command, with the same five fields as Item's "N".
                    AddMessageField("[", 1)
                    AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                    AddMessageField(sCantidadxPrecio, 20)
                    AddMessageField(sMontoFinal, 10)
                    AddMessageField(Microsoft.VisualBasic.Left(sImpuesto, 1), 1)

                End If
                lResult = SendSerialMessage(3000)
                If lResult <> SUCCESS Then Return lResult

                Do
                    lResult = GetCommunicationState()
                Loop While (lResult = PORT_IDLE)

                lResult = GetLastCommError()
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult

    End Function

    ''' <summary>
    ''' Same as Item with command codes "I" above ten digits and "R" otherwise, using a 3000 timeout
    ''' for every send.
    ''' </summary>
    Public Function ItemDev(ByVal sDescripcion As String, ByVal sCantidad As String, ByVal sPrecio As String, ByVal sImpuesto As String, ByVal sTipo As String, Optional ByVal iCW As Integer = 40) As UInt32

        Dim lResult As UInt32
        Dim sReturn As String = Space(20)
        Dim lFieldLenght As UInt32
        Dim sMontoFinal As String
        Dim sMontoDouble As Double = 0
        Dim sCantidadxPrecio As String = ""
        Dim sMontoString As String = ""
        Dim iRenglones, i As Integer
        If sPrecio = "" Then
            sPrecio = "0"
        End If

        If sCantidad = "" Then
            sCantidad = "0"
        End If

        lFieldLenght = 0
        Try
            iRenglones = sDescripcion.Length
            iRenglones = iRenglones \ iCW 'Division sin decimales
            iRenglones = iRenglones + 1 ' Se agrega uno por si queda un renglon vacio 
            For i = 1 To iRenglones
                NewMessage()
                AddMessageField("V", 1)
                AddMessageField(Microsoft.VisualBasic.Left(sDescripcion, iCW), Microsoft.VisualBasic.Left(sDescripcion, iCW).Length)
                If sDescripcion.Length >= iCW Then sDescripcion = sDescripcion.Remove(0, iCW)
                lResult = SendSerialMessage(3000)
                If lResult <> SUCCESS Then Exit For

                Do
                    lResult = GetCommunicationState()
                Loop While (lResult = PORT_IDLE)

                lResult = GetLastCommError()
                If Not (lResult = SUCCESS) Then Exit For

            Next
            If lResult = SUCCESS Then
                'Calculo de Monto x Cantidad
                sCantidad = Convert.ToString(Convert.ToDouble(sCantidad))
                sPrecio = Convert.ToString(Convert.ToDouble(sPrecio))
                ' The product is truncated as in Item.
                sMontoDouble = Convert.ToDouble(sCantidad) / 1000 * Convert.ToDouble(sPrecio)
                sMontoDouble = Fix(sMontoDouble + 0.0000000001)

                ' Selects the 12-digit "I" form for amounts beyond ten digits.
                If (sMontoDouble > 9999999999) Then ' Using a 12-integer money threshold only
                    sMontoFinal = Convert.ToString(sMontoDouble).PadLeft(12, "0")
                    If sPrecio.Length < 3 Then sPrecio = Microsoft.VisualBasic.Mid("000", 1, (3 - sPrecio.Length)) & sPrecio
                    If Len(sCantidad) < 4 Then sCantidad = Microsoft.VisualBasic.Mid("0000", 1, (4 - sCantidad.Length)) & sCantidad
                    sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidad, Len(sCantidad) - 3) & "," & Microsoft.VisualBasic.Right(sCantidad, 3) & "x" & "Bs" & Microsoft.VisualBasic.Left(sPrecio, Len(sPrecio) - 2) & "," & Microsoft.VisualBasic.Right(sPrecio, 2)
                    If sCantidadxPrecio.Length <= 20 Then
                        sCantidadxPrecio = sCantidadxPrecio.PadRight(20, " ")
                    Else
                        sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidadxPrecio, 20)
                    End If

                    NewMessage()
                    AddMessageField("I", 1)
                    AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                    AddMessageField(sCantidadxPrecio, 20)
                    AddMessageField(sMontoFinal, 12)
                    AddMessageField(Microsoft.VisualBasic.Left(sImpuesto, 1), 1)
                Else
                    sMontoFinal = Convert.ToString(sMontoDouble).PadLeft(10, "0")

                    If sPrecio.Length < 3 Then sPrecio = Microsoft.VisualBasic.Mid("000", 1, (3 - sPrecio.Length)) & sPrecio
                    If Len(sCantidad) < 4 Then sCantidad = Microsoft.VisualBasic.Mid("0000", 1, (4 - sCantidad.Length)) & sCantidad
                    sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidad, Len(sCantidad) - 3) & "," & Microsoft.VisualBasic.Right(sCantidad, 3) & "x" & "Bs" & Microsoft.VisualBasic.Left(sPrecio, Len(sPrecio) - 2) & "," & Microsoft.VisualBasic.Right(sPrecio, 2)
                    If sCantidadxPrecio.Length <= 20 Then
                        sCantidadxPrecio = sCantidadxPrecio.PadRight(20, " ")
                    Else
                        sCantidadxPrecio = Microsoft.VisualBasic.Left(sCantidadxPrecio, 20)
                    End If

                    NewMessage()
                    ' Ten-digit form, padded exactly as in Item.
                    AddMessageField("R", 1)
                    AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                    AddMessageField(sCantidadxPrecio, 20)
                    AddMessageField(sMontoFinal, 10)
                    AddMessageField(Microsoft.VisualBasic.Left(sImpuesto, 1), 1)

                End If
                lResult = SendSerialMessage(3000)
                If lResult <> SUCCESS Then Return lResult

                Do
                    lResult = GetCommunicationState()
                Loop While (lResult = PORT_IDLE)

                lResult = GetLastCommError()
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult

    End Function


    ''' <summary>
    ''' Sends "O1" with a 5000 timeout and parses the first reply field as the current amount,
    ''' keeping both a Double and a UInt32 copy.
    ''' </summary>
    Public Function Subtotal() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer() As Byte = New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
                                             &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
                                             &H0, &H0}


        lFieldLenght = 0
        ' Both fields are reset before sending, so a failed call reads as 0 rather than the
        ' previous subtotal.
        pRetornoSubtotal.llSubtotal = 0.0
        pRetornoSubtotal.uiSubtotal = 0
        Try
            NewMessage()
            ' The command and its parameter travel in one 2-character field.
            AddMessageField("O1", 2)
            lResult = SendSerialMessage(5000)
            If lResult <> SUCCESS Then Return lResult

            ' Wait the answer
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE) ' Idle :No communications with the printer

            ' Check the result
            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                ' Decodes all 20 bytes with NULs trimmed. Parsing as Double first keeps amounts
                ' beyond UInt32 range in llSubtotal.
                pRetornoSubtotal.llSubtotal = Convert.ToDouble((System.Text.Encoding.ASCII.GetString(bBuffer)).Trim(Chr(0)))  'Se asigna a mayor buffer
                ' 4294967295 is UInt32.MaxValue. The integer copy is parsed from the same text, so
                ' text with a fractional part throws here and returns UNKNOWN_ERROR after
                ' llSubtotal has already been set.
                If pRetornoSubtotal.llSubtotal <= 4294967295.0 Then
                    pRetornoSubtotal.uiSubtotal = Convert.ToUInt32((System.Text.Encoding.ASCII.GetString(bBuffer)).Trim(Chr(0))) 'Se asigna a menor Buffer
                End If
            End If
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult
    End Function


    ''' <summary>
    ''' Subtotal ("O1") that also hands the printer the IGTF base, sMonto, as a second field
    ''' ("000000000150.50"). The reply is read as Subtotal reads it.
    ''' </summary>
    Public Function SubtotalT(ByVal sMonto As String) As UInt32
        ' Sends first and then resets the result fields, so they are zero whether or not the
        ' exchange succeeded and until the reply is parsed.
        Dim lResult As UInt32 = SubtotalT_sinRetorno(sMonto)
        Dim lFieldLenght As UInt32 = 0
        Dim bBuffer(19) As Byte
        pRetornoSubtotal.llSubtotal = 0.0
        pRetornoSubtotal.uiSubtotal = 0
        If lResult <> SUCCESS Then Return lResult
        Try
            ' The library still holds the reply after SubtotalT_sinRetorno returns, so it is read
            ' here without a new exchange.
            GetResponseField(bBuffer, lFieldLenght, 1)
            pRetornoSubtotal.llSubtotal = Convert.ToDouble((System.Text.Encoding.ASCII.GetString(bBuffer)).Trim(Chr(0)))
            ' Converted from the Double, so Convert.ToUInt32 rounds any fraction to the nearest
            ' integer, with halves going to the even neighbour: 150.5 gives 150.
            If pRetornoSubtotal.llSubtotal <= 4294967295.0 Then pRetornoSubtotal.uiSubtotal = Convert.ToUInt32(pRetornoSubtotal.llSubtotal)
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Same command as SubtotalT, without reading the subtotal back.
    ''' </summary>
    Public Function SubtotalT_sinRetorno(ByVal sMonto As String) As UInt32
        ' Returns only the exchange status. The reply stays in the library, where SubtotalT reads
        ' it.
        Dim lResult As UInt32
        Try
            NewMessage()
            AddMessageField("O1", 2)
            ' Unlike Subtotal, the amount is preceded by a field separator, so the printer
            ' receives "O1" and sMonto as two separate fields.
            AddFieldSeparator()
            ' sMonto is sent as given, with no padding or format check. A null value throws into
            ' the catch.
            AddMessageField(sMonto, sMonto.Length)
            lResult = SendSerialMessage(5000)
            If lResult <> SUCCESS Then Return lResult
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)
            lResult = GetLastCommError()
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends "\" with a 20-character description and four or five 12-digit amounts, and returns
    ''' only the exchange status.
    ''' </summary>
    Public Function DescuentoCF(ByVal sDescripcion As String, ByVal sMontoE As String, ByVal sMontoG As String, ByVal sMontoR As String, ByVal sMontoA As String, Optional ByVal sMontoP As String = "") As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32

        ' The description is fitted to exactly 20 characters by cutting or space-padding. A null
        ' description throws here, before the Try, so the exception reaches the caller.
        If (sDescripcion.Length > 20) Then
            sDescripcion = Microsoft.VisualBasic.Left(sDescripcion, 20)
        ElseIf sDescripcion.Length < 20 Then
            sDescripcion = sDescripcion.PadRight(20)
        End If

        ' Each amount is left-padded with zeros to 12, so "150" becomes "000000000150". Longer
        ' values are left as they are.
        sMontoE = sMontoE.PadLeft(12, "0")
        sMontoG = sMontoG.PadLeft(12, "0")
        sMontoR = sMontoR.PadLeft(12, "0")
        sMontoA = sMontoA.PadLeft(12, "0")
        ' The fifth amount is optional. An empty sMontoP sends four amounts only, so the message
        ' is one field shorter.
        If Not sMontoP = "" Then sMontoP = sMontoP.PadLeft(12, "0")

        Try
            NewMessage()
            AddMessageField("\", 1)
            AddMessageField(sDescripcion, 20)
            AddMessageField(sMontoE, 12)
            AddMessageField(sMontoG, 12)
            AddMessageField(sMontoR, 12)
            AddMessageField(sMontoA, 12)
            If Not sMontoP = "" Then AddMessageField(sMontoP, 12)
            lResult = SendSerialMessage(4000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Same layout and padding as DescuentoCF, sent under command "~" instead of "\".
    ''' </summary>
    Public Function RecargoCF(ByVal sDescripcion As String, ByVal sMontoE As String, ByVal sMontoG As String, ByVal sMontoR As String, ByVal sMontoA As String, Optional ByVal sMontoP As String = "") As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32

        ' Same 20-character fitting as DescuentoCF, also done outside the Try.
        If (sDescripcion.Length > 20) Then
            sDescripcion = Microsoft.VisualBasic.Left(sDescripcion, 20)
        ElseIf sDescripcion.Length < 20 Then
            sDescripcion = sDescripcion.PadRight(20)
        End If

        sMontoE = sMontoE.PadLeft(12, "0")
        sMontoG = sMontoG.PadLeft(12, "0")
        sMontoR = sMontoR.PadLeft(12, "0")
        sMontoA = sMontoA.PadLeft(12, "0")
        If Not sMontoP = "" Then sMontoP = sMontoP.PadLeft(12, "0")

        Try
            NewMessage()
            AddMessageField("~", 1)
            AddMessageField(sDescripcion, 20)
            AddMessageField(sMontoE, 12)
            AddMessageField(sMontoG, 12)
            AddMessageField(sMontoR, 12)
            AddMessageField(sMontoA, 12)
            If Not sMontoP = "" Then AddMessageField(sMontoP, 12)
            lResult = SendSerialMessage(4000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends a payment with a 20-character description and a zero-padded amount, choosing the
    ''' command by the amount's length.
    ''' </summary>
    Public Function PagoCF(ByVal sMontoPago As String, ByVal sDescripcionPago As String, ByVal sTipo As Integer) As UInt16
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32

        If (sDescripcionPago.Length > 20) Then
            sDescripcionPago = Microsoft.VisualBasic.Left(sDescripcionPago, 20)
        ElseIf sDescripcionPago.Length < 20 Then
            sDescripcionPago = sDescripcionPago.PadRight(20)
        End If

        ' Amounts longer than 12 characters are padded to 14 and sent with command "a"; the rest
        ' are padded to 12 and sent with "P". A 13-digit value gains one leading zero.
        If (sMontoPago.Length > 12) Then
            sMontoPago = sMontoPago.PadLeft(14, "0")
        Else
            sMontoPago = sMontoPago.PadLeft(12, "0")
        End If

        Try
            NewMessage()
            If (sMontoPago.Length = 14) Then
                AddMessageField("a", 1)
                ' sTipo is an Integer; Left converts it to text and sends its first digit, so 12
                ' sends "1".
                AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                AddMessageField(sDescripcionPago, 20)
                AddMessageField(sMontoPago, 14)
            Else
                AddMessageField("P", 1)
                AddMessageField(Microsoft.VisualBasic.Left(sTipo, 1), 1)
                AddMessageField(sDescripcionPago, 20)
                AddMessageField(sMontoPago, 12)
            End If

            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    Public Function Cancelar() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try
            NewMessage()
            AddMessageField("Q", 1)
            ' Uses a 6000 timeout, the same as AbrirCF's first exchange.
            lResult = SendSerialMessage(6000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult
    End Function


    Public Function Cerrar() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            AddMessageField("M", 1)
            ' Uses 45000 as the timeout, the longest of the single-command methods apart from
            ' ReimprimirDocumento's 150000.
            lResult = SendSerialMessage(45000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()


        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult
    End Function

    Public Function ReimprimirDocumento(ByVal sTipo As String, ByVal sNumero As String) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim sSec As String

        Try
            NewMessage()
            AddMessageField("h", 1)
            ' sTipo is sent with length 1 and followed by a fixed "0".
            AddMessageField(sTipo, 1)
            AddMessageField("0", 1)
            ' The document number is zero-padded to 8, so "57" becomes "00000057". Longer numbers
            ' are not cut.
            sSec = sNumero.PadLeft(8, "0")
            AddMessageField(sSec, 8)
            ' 150000 is the longest timeout in the class.
            lResult = SendSerialMessage(150000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult

    End Function

    Public Function AbrirDNF() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            ' Single command "S" with a 3000 timeout.
            AddMessageField("S", 1)
            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult

    End Function

    Public Function CerrarDNF() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            ' Single command "T" with a 5000 timeout.
            AddMessageField("T", 1)
            lResult = SendSerialMessage(5000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    Public Function TextoNoFiscal(ByVal sLinea As String) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try

            NewMessage()
            AddMessageField("V", 1)
            ' The line is sent with its own length and no width check. A null line throws inside
            ' the Try and returns UNKNOWN_ERROR.
            AddMessageField(sLinea, sLinea.Length)
            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult
    End Function

    Public Function AbrirGavetaDinero(Optional ByVal sOption As String = "0") As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try
            NewMessage()
            AddMessageField("V", 1)
            ' Shares the "V" command with TextoNoFiscal; here the one-character option is the
            ' whole text field, "0" by default.
            AddMessageField(sOption, 1)
            lResult = SendSerialMessage(2000)

            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    Public Function ReporteX() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Try
            NewMessage()
            AddMessageField("X", 1)
            ' Single command "X" with a 15000 timeout.
            lResult = SendSerialMessage(15000)

            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult
    End Function

    Public Function ReporteZ() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32

        Try
            NewMessage()
            AddMessageField("Z", 1)
            ' Single command "Z" with an 18000 timeout.
            lResult = SendSerialMessage(18000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)
            lResult = GetLastCommError()

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function


    Public Function ReporteMfNumZ(ByVal sNumZini As String, ByVal sNumZfin As String) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim sNum As String
        Dim sNumI As String
        Dim sNumF As String

        Try
            NewMessage()
            ' "W0" selects the range by number. Both ends are zero-padded to 8, so "12" becomes
            ' "00000012".
            AddMessageField("W0", 2)
            sNumI = sNumZini.PadLeft(8, "0")
            sNumF = sNumZfin.PadLeft(8, "0")
            AddMessageField(sNumI, 8)
            AddMessageField(sNumF, 8)
            ' Passes a timeout of 0, unlike the other commands.
            lResult = SendSerialMessage(0)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch
            ' The bare Catch maps any exception, including a null range end, to UNKNOWN_ERROR.
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult
    End Function


    Public Function ReporteMfFecha(ByVal sFechaZini As String, ByVal sFechaZfin As String) As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim sFechaIni As String
        Dim sFechaFin As String

        Try
            NewMessage()
            ' "W1" selects the range by date and takes the same two 8-character fields as "W0".
            AddMessageField("W1", 2)
            ' Strips "/" and "-", so a 10-character value with two such separators becomes the 8
            ' characters the field length expects. Other separators stay in place.
            sFechaIni = sFechaZini.Replace("/", "").Replace("-", "")
            sFechaFin = sFechaZfin.Replace("/", "").Replace("-", "")
            AddMessageField(sFechaIni, 8)
            AddMessageField(sFechaFin, 8)
            lResult = SendSerialMessage(0)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

        Catch
            lResult = UNKNOWN_ERROR
        End Try

        Return lResult
    End Function

    ''' <summary>
    ''' Reads one record as a single asterisk-delimited field and unpacks it into pRetornoMF in a
    ''' fixed order.
    ''' </summary>
    Public Function ObtenerReporteMf(ByVal sNumZ As String) As UInt16
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer(1024) As Byte
        Dim sResponse As String = ""
        Dim sNumero As String
        Dim iPosF As Integer
        Try
            NewMessage()
            ' An empty sNumZ sends "Y1" alone. Otherwise "Y4" is followed by the number
            ' zero-padded to 4, so "7" becomes "0007". A null sNumZ throws and returns
            ' UNKNOWN_ERROR.
            If sNumZ.Length = 0 Then
                AddMessageField("Y1", 2)
            Else
                AddMessageField("Y4", 2)
                sNumero = sNumZ.PadLeft(4, "0")
                AddMessageField(sNumero, 4)
            End If

            lResult = SendSerialMessage(2000)
            If lResult <> SUCCESS Then Return lResult

            'Wait for the answer
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                ' The reply is consumed front to back: each asterisk-terminated number is read
                ' with Mid up to the asterisk and removed along with it, and fixed-width blocks
                ' are cut by length.
                If Len(Trim(sResponse)) > 0 Then
                    iPosF = 0
                    iPosF = sResponse.IndexOf("*")
                    ' With "15*...", IndexOf gives 2, Mid(…, 1, 2) reads "15", and Remove(0, 3)
                    ' drops the number and its asterisk. A missing asterisk gives -1, Mid rejects
                    ' the negative length, and the catch returns UNKNOWN_ERROR with the fields
                    ' parsed so far kept.
                    pRetornoMF.uiUltNumZ = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    ' A 12-character block with no delimiter after it; the next number starts
                    ' right behind it.
                    pRetornoMF.sFechaHoraUltNumZ = Microsoft.VisualBasic.Mid(sResponse, 1, 12)
                    sResponse = sResponse.Remove(0, 12)
                    iPosF = sResponse.IndexOf("*")
                    ' Twelve totals follow in the order E, G, R, A for each of three groups, each
                    ' ended by an asterisk.
                    pRetornoMF.uiTotVenta_E = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotVenta_G = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotVenta_R = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotVenta_A = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDev_E = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDev_G = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDev_R = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDev_A = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDes_E = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDes_G = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDes_R = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotDes_A = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    ' Three Alicuota numbers follow the twelve totals, each ended by an asterisk.
                    pRetornoMF.uiAlicuota_G = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiAlicuota_R = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiAlicuota_A = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotalFacturasEmitidas = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    ' A second 12-character block without a delimiter.
                    pRetornoMF.sFechaHoraUltFactura = Microsoft.VisualBasic.Mid(sResponse, 1, 12)
                    sResponse = sResponse.Remove(0, 12)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotalFacturasDiarias = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMF.uiTotalNCDiarias = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    ' One digit with no delimiter, followed by a 3-character currency text, a
                    ' 10-character serial and a 12-character block.
                    pRetornoMF.uiNumDecimales = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, 1))
                    sResponse = sResponse.Remove(0, 1)
                    pRetornoMF.sAbreviacionMoneda = Microsoft.VisualBasic.Mid(sResponse, 1, 3)
                    sResponse = sResponse.Remove(0, 3)
                    pRetornoMF.sSerial = Microsoft.VisualBasic.Mid(sResponse, 1, 10)
                    sResponse = sResponse.Remove(0, 10)
                    pRetornoMF.sFechaHoraActual = Microsoft.VisualBasic.Mid(sResponse, 1, 12)
                    sResponse = sResponse.Remove(0, 12)
                    ' The last three values are optional. They are parsed only if text remains
                    ' after the current date-time block, so shorter replies leave them at their
                    ' earlier values.
                    If sResponse <> "" Then
                        iPosF = sResponse.IndexOf("*")
                        pRetornoMF.uiTotPercibidoFc = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                        sResponse = sResponse.Remove(0, iPosF + 1)
                        iPosF = sResponse.IndexOf("*")
                        pRetornoMF.uiTotPercibidoNc = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                        sResponse = sResponse.Remove(0, iPosF + 1)
                        ' Whatever remains after the second asterisk is parsed whole as the last
                        ' value.
                        pRetornoMF.uiPagoDivisas = Convert.ToUInt32(sResponse)
                    End If
                End If
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends "Y0" and unpacks one reply field of fixed-width blocks and asterisk-terminated numbers
    ''' into pRetornoMI.
    ''' </summary>
    Public Function ObtenerReporteInformativo() As UInt32
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer(512) As Byte
        Dim sResponse As String = ""
        Dim iPosF As Integer
        Try
            NewMessage()
            AddMessageField("Y0", 2)
            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult

            'Wait for the answer
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)
                sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                If Len(Trim(sResponse)) > 0 Then
                    ' Layout: a 10-character descriptor, 15-character RIF, three
                    ' asterisk-terminated rates, 1 decimal digit, 10-character currency name,
                    ' 3-character abbreviation, 1-character method, 10-character serial,
                    ' 8-character date and 4-character time. Text blocks are trimmed of spaces.
                    pRetornoMI.sDescriptorOrganismoHacienda = Trim((Microsoft.VisualBasic.Mid(sResponse, 1, 10)))
                    ' Remove throws if fewer characters remain than it cuts, so a truncated reply
                    ' ends in UNKNOWN_ERROR with the earlier fields already set.
                    sResponse = sResponse.Remove(0, 10)
                    pRetornoMI.sRif = Trim(Microsoft.VisualBasic.Mid(sResponse, 1, 15))
                    sResponse = sResponse.Remove(0, 15)
                    iPosF = 0
                    iPosF = sResponse.IndexOf("*")
                    ' Rates are read with the same Mid-to-asterisk step as ObtenerReporteMf, so a
                    ' missing asterisk also ends in UNKNOWN_ERROR.
                    pRetornoMI.sTasa_1 = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMI.sTasa_2 = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoMI.sTasa_3 = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    pRetornoMI.sNumDecimales = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, 1))
                    sResponse = sResponse.Remove(0, 1)
                    pRetornoMI.sDescMoneda = Trim(Microsoft.VisualBasic.Mid(sResponse, 1, 10))
                    sResponse = sResponse.Remove(0, 10)
                    pRetornoMI.sAbreviacionMoneda = Trim(Microsoft.VisualBasic.Mid(sResponse, 1, 3))
                    sResponse = sResponse.Remove(0, 3)
                    pRetornoMI.sMetodoImpuesto = Microsoft.VisualBasic.Mid(sResponse, 1, 1)
                    sResponse = sResponse.Remove(0, 1)
                    pRetornoMI.sSerial = Microsoft.VisualBasic.Mid(sResponse, 1, 10)
                    sResponse = sResponse.Remove(0, 10)
                    pRetornoMI.sFecha = Microsoft.VisualBasic.Mid(sResponse, 1, 8)
                    sResponse = sResponse.Remove(0, 8)
                    pRetornoMI.sHora = Microsoft.VisualBasic.Mid(sResponse, 1, 4)
                    sResponse = sResponse.Remove(0, 4)
                End If
            End If
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends "Y3" and parses four counters from one reply field.
    ''' </summary>
    Public Function ObtenerContadores() As UInt16
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer(512) As Byte
        Dim sResponse As String = ""
        Dim iPosF As Integer
        Try
            NewMessage()
            AddMessageField("Y3", 2)
            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult
            'Wait for the answer
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)
            lResult = GetLastCommError()
            If lResult = SUCCESS Then
                GetResponseField(bBuffer, lFieldLenght, 1)

                sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                If Len(Trim(sResponse)) > 0 Then
                    iPosF = 0
                    ' Three asterisk-terminated numbers come first, then a last one that runs to
                    ' the end: "120*3*15*2  " gives 120, 3, 15 and, after trailing spaces are
                    ' removed, 2.
                    iPosF = sResponse.IndexOf("*")
                    pRetornoContadores.uiUltFacturaAbierta = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoContadores.uiUltFacturaAnulada = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)
                    iPosF = sResponse.IndexOf("*")
                    pRetornoContadores.uiUltNCAbierta = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, iPosF))
                    sResponse = sResponse.Remove(0, iPosF + 1)

                    ' Trailing spaces are dropped before the last number is read whole.
                    sResponse = Microsoft.VisualBasic.RTrim(sResponse)

                    pRetornoContadores.uiUltNCAnulada = Convert.ToUInt32(Microsoft.VisualBasic.Mid(sResponse, 1, sResponse.Length))

                End If
            End If
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends the command byte &amp;HB0 and reads up to five reply fields into
    ''' pRetornoObtenerInfoVcom.
    ''' </summary>
    Public Function ObtenerInfoVcom() As UInt16
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer(512) As Byte
        Dim sResponse As String = ""
        Dim sSwiHandle As String
        Try
            NewMessage()
            ' The command byte is sent as a one-character string.
            AddMessageField(Chr(&HB0), 1)
            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult

            '
            ' Wait the answer
            '
            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then

                GetResponseField(bBuffer, lFieldLenght, 1)
                sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                If Len(Trim(sResponse)) > 0 Then
                    sSwiHandle = sResponse

                    ' Codes 1 to 4 map to fixed model names. Any other code leaves sModelo at its
                    ' previous value.
                    Select Case sSwiHandle
                        Case "1"
                            pRetornoObtenerInfoVcom.sModelo = "VCOM-IW"
                        Case "2"
                            pRetornoObtenerInfoVcom.sModelo = "ISC-DT/I"
                        Case "3"
                            pRetornoObtenerInfoVcom.sModelo = "VCOM-E"
                        Case "4"
                            pRetornoObtenerInfoVcom.sModelo = "ISC-DT/E"
                    End Select

                    ' A fresh zero-filled buffer for each field keeps bytes of a longer earlier
                    ' field out of the next decode.
                    bBuffer = New Byte(512) {}
                    GetResponseField(bBuffer, lFieldLenght, 2)
                    sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                    ' Each later field is read only if the one before it was non-empty, so an
                    ' empty version stops the chain and leaves terminal ID and MAC address
                    ' unchanged.
                    If Len(Trim(sResponse)) > 0 Then
                        pRetornoObtenerInfoVcom.sVersion = sResponse
                        bBuffer = New Byte(512) {}
                        GetResponseField(bBuffer, lFieldLenght, 3)
                        sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                        If Len(Trim(sResponse)) > 0 Then
                            pRetornoObtenerInfoVcom.sTerminalId = sResponse
                            bBuffer = New Byte(512) {}
                            GetResponseField(bBuffer, lFieldLenght, 4)
                            sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                            If Len(Trim(sResponse)) > 0 Then
                                pRetornoObtenerInfoVcom.sMacAddr = sResponse
                                bBuffer = New Byte(512) {}
                                GetResponseField(bBuffer, lFieldLenght, 5)
                                sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                                If Len(Trim(sResponse)) > 0 Then
                                    ' Field 5 is appended to the version with a dot, so "2" and
                                    ' "14" give "2.14".
                                    pRetornoObtenerInfoVcom.sVersion = pRetornoObtenerInfoVcom.sVersion & "." & sResponse
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends the command byte &amp;HB1 and reads IP address, SSID and a numeric signal value,
    ''' turning the number into a quality word.
    ''' </summary>
    Public Function ObtenerInfoRed() As UInt16
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer(512) As Byte
        Dim sResponse As String = ""
        Dim iSignalQty As Integer
        Try

            NewMessage()
            AddMessageField(Chr(&HB1), 1)
            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
            If lResult = SUCCESS Then

                GetResponseField(bBuffer, lFieldLenght, 1)
                sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                If Len(Trim(sResponse)) > 0 Then
                    pRetornoObtenerInfoRed.sIpAddress = sResponse
                    bBuffer = New Byte(512) {}
                    GetResponseField(bBuffer, lFieldLenght, 2)
                    sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                    If Len(Trim(sResponse)) > 0 Then
                        pRetornoObtenerInfoRed.sSsid = sResponse
                        bBuffer = New Byte(512) {}
                        GetResponseField(bBuffer, lFieldLenght, 3)
                        sResponse = System.Text.Encoding.ASCII.GetString(bBuffer).Trim(Chr(0))
                        If Len(Trim(sResponse)) > 0 Then
                            ' Convert.ToInt16 throws on non-numeric or out-of-range text, which
                            ' ends in UNKNOWN_ERROR.
                            iSignalQty = Convert.ToInt16(sResponse)
                            ' The bands are above 95, 55 to 95, 49 to 54, 30 to 48, and 29 or less
                            ' including negatives. For example, 50 gives "Good".
                            If iSignalQty > 95 Then
                                pRetornoObtenerInfoRed.sSignalQty = "Excelent"
                            ElseIf iSignalQty > 54 And iSignalQty <= 95 Then
                                pRetornoObtenerInfoRed.sSignalQty = "Very Good"
                            ElseIf iSignalQty > 48 And iSignalQty <= 54 Then
                                pRetornoObtenerInfoRed.sSignalQty = "Good"
                            ElseIf iSignalQty > 29 And iSignalQty <= 48 Then
                                pRetornoObtenerInfoRed.sSignalQty = "Not Good"
                            Else
                                pRetornoObtenerInfoRed.sSignalQty = "Bad"
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function

    ''' <summary>
    ''' Sends the command byte &amp;HB4 and sets the connection state from the exchange result.
    ''' </summary>
    Public Function ObtenerEstadoConexion() As UInt16
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer(512) As Byte
        Dim sResponse As String = ""
        Try
            NewMessage()
            AddMessageField(Chr(&HB4), 1)
            lResult = SendSerialMessage(3000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()

            ' The state comes from the exchange result alone; no reply field is read.
            If lResult = SUCCESS Then
                pRetornoObtenerEstadoConexion.sEstado = "CONNECTED"
            Else
                pRetornoObtenerEstadoConexion.sEstado = "DISCONNECTED"
            End If

        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        ' The error code is still returned, so a DISCONNECTED state comes with a nonzero result.
        Return lResult
    End Function

    ''' <summary>
    ''' Sends the command byte &amp;HB5 with the SSID and password, and returns only the exchange
    ''' status.
    ''' </summary>
    Public Function EstablecerRedInalambrica(ByVal sSsid As String, ByVal sPassw As String) As UInt16
        Dim lResult As UInt32
        Dim lFieldLenght As UInt32
        Dim bBuffer(512) As Byte
        Dim sResponse As String = ""
        Try

            NewMessage()
            AddMessageField(Chr(&HB5), 1)
            ' SSID and password are separate fields, each preceded by a field separator after the
            ' command byte.
            AddFieldSeparator()
            ' A null SSID or password throws on .Length and returns UNKNOWN_ERROR.
            AddMessageField(sSsid, sSsid.Length)
            AddFieldSeparator()
            AddMessageField(sPassw, sPassw.Length)
            ' Uses a 10000 timeout for this exchange.
            lResult = SendSerialMessage(10000)
            If lResult <> SUCCESS Then Return lResult

            Do
                lResult = GetCommunicationState()
            Loop While (lResult = PORT_IDLE)

            lResult = GetLastCommError()
        Catch ex As Exception
            lResult = UNKNOWN_ERROR
        End Try
        Return lResult
    End Function


End Class
