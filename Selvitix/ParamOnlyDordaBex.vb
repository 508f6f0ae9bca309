Imports System.Net
''' <summary>
''' The licence of this copy. Only the licence server validates: the program counts as licensed
''' (Ltrue) when this machine holds an activation record and the server answers
''' "ITsperfectValidate01" for it. Licence data, partner keys and the BCV dollar rate also come
''' from that server, which My.Settings.ServidorLicencias names. With no record or no such answer
''' the program runs in its demo mode.
''' </summary>
Public Class ParamOnlyDordaBex

    Friend Function YesIniciarParamDataD3All(ByVal erif As String, ByVal ereinicio As Boolean) As Boolean
        Dim VlocinfNK As New InternosInst.VlocinfNK
        Dim Cadena As String = VlocinfNK.Read_ProfileInst(erif, MyCodeCountry, "0", Val("1"), Val("1"))
        Ltrue = False
        If Mid(Cadena, 3, 10) = "actyesoky1" Then
            Ltrue = (PreguntarServidor("validar", erif & "|" & Cadena) = "ITsperfectValidate01")
        End If
        Return Ltrue
    End Function

    ''' <summary>
    ''' The "|"-separated licence data of the company (expiry, activation date, days left, …), or
    ''' the server's refusal.
    ''' </summary>
    Friend Function ObtenerDatosLIcenciaMIento(ByVal erif As String) As String
        Return PreguntarServidor("datos", erif)
    End Function

    Friend Function CheckValidatePartnerKey(ByVal ecodigo As String, ByVal eclave As String) As Boolean
        Return PreguntarServidor("partner", ecodigo & "|" & eclave) = "ITsperfectValidate01"
    End Function

    Friend Function TasaDolarBCV() As String
        Return PreguntarServidor("bcv", "")
    End Function

    Friend Function DeleteActMain(ByVal erif As String) As Boolean
        Dim VlocinfNK As New InternosInst.VlocinfNK
        Return VlocinfNK.Kim_ProfileAfter("0", Val("1"), Val("1")) = "1"
    End Function

    Friend Function DeleteDemThirtyMain(ByVal erif As String) As Boolean
        Dim VlocinfNK As New InternosInst.VlocinfNK
        Return VlocinfNK.Kim_ProfileAfter("1", Val("1"), Val("1")) = "1"
    End Function

    ''' <summary>
    ''' The server's one-line answer, or "" when it cannot be reached.
    ''' </summary>
    Private Function PreguntarServidor(ByVal eorden As String, ByVal edato As String) As String
        Try
            Dim cliente As New WebClient
            cliente.QueryString.Add("orden", eorden)
            cliente.QueryString.Add("dato", edato)
            Return Trim(cliente.DownloadString(My.Settings.ServidorLicencias))
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
