Imports System.Text
Imports Selvitix.ModMain
Partial Public Class FiscalPrinters_Aeg

    Private AEG_UltimaRespuesta As String = ""

    ''' <summary>
    ''' Sends one JSON command and reads the reply, as each command wrapper of this class does.
    ''' The names of these commands follow the ones the other wrappers use (F/NC/ND suffixes).
    ''' </summary>
    Private Function AEG_Comando(ByVal comando As String) As Boolean
        Try
            AEG_UltimaRespuesta = ""
            If bEnviar_Mensaje(comando) = False Then Return False
            Dim nResultOfPrint As New StringBuilder(256)
            If bLeer_Respuesta(nResultOfPrint, nResultOfPrint.Capacity) = True Then
                AEG_UltimaRespuesta = nResultOfPrint.ToString
                Return AdministraResultAEG(AEG_UltimaRespuesta)
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pays monto with method nmet on the open document: ndonde 0 invoice, 1 credit note, 2 debit
    ''' note. A negative monto takes that amount back.
    ''' </summary>
    Private Function Fis_PayWyAll(ByVal ndonde As Byte, ByVal nmet As Byte, ByVal monto As Double) As Boolean
        Dim mo As String = My_Formati(monto, DecTot, 0).Replace(".", "").Replace(",", "")
        Dim sufijo As String = "F"
        If ndonde = 1 Then sufijo = "NC"
        If ndonde = 2 Then sufijo = "ND"
        Return AEG_Comando("{""cmd"":""pago" & sufijo & """,""data"":" & nmet & ",""valor"":" & mo & "}")
    End Function

    Friend Sub AEG_CancelTR()
        AEG_Comando("{""cmd"":""anulDoc"",""data"":1}")
        AEG_Closeport()
    End Sub

    Public Function AEG_Report_NuZetaMF(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""repMFZ"",""data"":{""desde"":" & CInt(Val(zeta1)) & ",""hasta"":" & CInt(Val(zeta2)) & "}}")
        AEG_Closeport()
        Return nResult
    End Function

    ''' <summary>The dates go without separators; cmdoRDEN picks the kind of report (0, 1 or 2).</summary>
    Friend Function AEG_Report_FechasMF(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""repMFF"",""data"":{""tipo"":" & CInt(Val(cmdoRDEN)) & ",""desde"":""" & Replace(lFEcHA1, "/", "") & """,""hasta"":""" & Replace(lFEcHA2, "/", "") & """}}")
        AEG_Closeport()
        Return nResult
    End Function

    ''' <summary>tipa is the document type code of Get_DOC_FromMemoriaAuditoria (0 to 5).</summary>
    Friend Function AEG_RepMemAuditoriaFecha(ByVal desde As String, ByVal hasta As String, ByVal tipa As Integer) As Boolean
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""repMAF"",""data"":{""tipo"":" & tipa & ",""desde"":""" & Replace(desde, "/", "") & """,""hasta"":""" & Replace(hasta, "/", "") & """}}")
        AEG_Closeport()
        Return nResult
    End Function

    Friend Function AEG_RepMemAuditoriaNro(ByVal desde As String, ByVal hasta As String, ByVal tipa As Integer) As Boolean
        If Val(desde) > Val(hasta) Then Return False
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""repMAN"",""data"":{""tipo"":" & tipa & ",""desde"":" & CInt(Val(desde)) & ",""hasta"":" & CInt(Val(hasta)) & "}}")
        AEG_Closeport()
        Return nResult
    End Function

    Public Function AEG_GavetaOpenIt(Optional ByVal elcmd As Single = 0) As Boolean
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""abrGav"",""data"":" & CInt(elcmd) & "}")
        AEG_Closeport()
        Return nResult
    End Function

    Friend Function AEG_CambiarFechaHora(ByVal Cfecha As String, ByVal Chora As String) As Boolean
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""cfgFeHo"",""data"":{""fecha"":""" & Replace(Replace(Cfecha, "/", ""), "-", "") & """,""hora"":""" & Replace(Chora, ":", "") & """}}")
        AEG_Closeport()
        Return nResult
    End Function

    ''' <summary>Names the payment methods 1 to 11 after the program's payment categories.</summary>
    Public Function AEG_AsignarMediosDePago() As Boolean
        Dim OProd_listados As New Prod_listados
        AEG_Iniciopts()
        Dim nResult As Boolean = True
        For i As Integer = 0 To 10
            If AEG_Comando("{""cmd"":""cfgPago"",""data"":" & (i + 1) & ",""valor"":""" & ReemP(OProd_listados.DevCategoriaMedioPagoSTR(i)) & """}") = False Then nResult = False
        Next
        AEG_Closeport()
        Return nResult
    End Function

    Friend Function AEG_ConfigurarWifi(ByVal t1 As String, ByVal t2Pass As String) As Boolean
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""cfgWifi"",""data"":{""ssid"":""" & t1 & """,""clave"":""" & t2Pass & """}}")
        AEG_Closeport()
        Return nResult
    End Function

    ''' <summary>Shows the network address the printer answers with, as QUO_GetIpPrinterFP does.</summary>
    Friend Function AEG_GetIpPrinterFP() As Boolean
        AEG_Iniciopts()
        Dim nResult As Boolean = AEG_Comando("{""cmd"":""StaInf"",""data"": {""status"":""StaRed""}}")
        AEG_Closeport()
        If nResult Then
            Dim serializer As New Web.Script.Serialization.JavaScriptSerializer()
            Dim valoresSerial As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(AEG_UltimaRespuesta)
            MsgBox("Ip: " & CStr(valoresSerial("dataD")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Dirección Ip de Equipo Fiscal")
        End If
        Return nResult
    End Function

    ''' <summary>
    ''' One of the printer's status answers (StaInf): its dataD. Without an answer the reading throws,
    ''' which AEG_func takes as no data from the printer.
    ''' </summary>
    Private Function Fis_Estado(ByVal status As String) As String
        AEG_Comando("{""cmd"":""StaInf"",""data"": {""status"":""" & status & """}}")
        Dim serializer As New Web.Script.Serialization.JavaScriptSerializer()
        Return CStr(serializer.Deserialize(Of Dictionary(Of String, Object))(AEG_UltimaRespuesta)("dataD"))
    End Function

    ''' <summary>Printer date and time as dd/MM/yyyy HHmmss.</summary>
    Private Function Fis_GetFecha() As String
        Return Fis_Estado("StaFeHo")
    End Function

    Private Function Fis_SerialPrinter() As String
        Return Fis_Estado("StaSer")
    End Function

    Private Function Fis_RifPrinter() As String
        Return Fis_Estado("StaRif")
    End Function

    ''' <summary>Last number of each kind: 0 invoice, 1 credit note, 2 debit note, 3 Z report.</summary>
    Private Function Fis_NumbersDoc(ByVal nIndice As Integer) As String
        Return Split(Fis_Estado("StaCont"), "|")(nIndice)
    End Function

    ''' <summary>Barcode of ncodigo in the open document.</summary>
    Private Sub Fis_CodeBarras(ByVal ntipo As Byte, ByVal ncodigo As String, ByVal nposicion As Byte)
        AEG_Comando("{""cmd"":""codBar"",""data"":{""tipo"":" & ntipo & ",""cod"":""" & ncodigo & """,""pos"":" & nposicion & "}}")
    End Sub

End Class
