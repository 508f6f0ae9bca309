Imports MySql.Data.MySqlClient

Partial Public Class SessionsFrm
    ''' <summary>
    ''' True when the operator's password matches usuarios, stored as usuariosf writes it
    ''' (SHA2(clave, 256), user in lower case).
    ''' </summary>
    Friend Function IngresoSafeKeyPass(ByVal Nusuario As String, ByVal Nclave As String) As Boolean
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Comando As New MySqlCommand("select user, logsg, permisos from usuarios where user=lower(@usuario) and password=SHA2(@clave,256)", CoN)
        Comando.Parameters.AddWithValue("@usuario", Nusuario)
        Comando.Parameters.AddWithValue("@clave", Nclave)
        Try
            ' As Password and HuellaReader do, the operator becomes the user whose privileges Seguridad reads.
            Dim reader4 As MySqlDataReader = Comando.ExecuteReader
            Dim Hallado As Boolean = reader4.Read
            If Hallado Then
                Quien_es = reader4("logsg") & reader4("permisos")
                UsuarioEnMemoriaTemporal = reader4("user")
            End If
            reader4.Dispose()
            CN_Close(CoN)
            Return Hallado
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' New session row for the operator on the station. The start is Nfecha (yyyy-MM-dd HH:mm:ss);
    ''' an empty end is stored as 01/01/1999, which CajaInfp shows blank.
    ''' </summary>
    Friend Function CrearSesionOperadorEstacion(ByVal Nusuario As String, ByVal Nestacion As String, ByVal Nfondo1 As Double, ByVal Nfondo2 As Double, ByVal Nfondo3 As Double,
                                                ByVal Nstatus As Byte, ByVal Nfecha As String, ByVal Nfin As String, ByVal Nkeep As Byte) As Boolean
        If Nfin = "" Then Nfin = "1999-01-01 00:00:00"
        Return EjecutarSesion("INSERT INTO sesions(susuario,sestacion,sfondo1,sfondo2,sfondo3,sstatus,sinicio,sfin,skeep) VALUES(@usuario,@estacion,@fondo1,@fondo2,@fondo3,@status,@inicio,@fin,@keep)",
                              {"@usuario", Nusuario, "@estacion", Nestacion, "@fondo1", Nfondo1, "@fondo2", Nfondo2, "@fondo3", Nfondo3, "@status", Nstatus, "@inicio", Nfecha, "@fin", Nfin, "@keep", Nkeep})
    End Function

    ''' <summary>
    ''' Status 1 starts or resumes (an ended session starts again from Nfecha), 2 pauses, 0 ends
    ''' at Nfecha.
    ''' </summary>
    Friend Function IniciarPausarFinalizarOperadorEstacion(ByVal Nstatus As Byte, ByVal Nidsesion As Integer, ByVal Nusuario As String, ByVal Nestacion As String, ByVal Nfecha As String, ByVal Nkeep As Byte) As Boolean
        Return EjecutarSesion("UPDATE sesions SET sinicio=IF(sstatus=0 AND @status=1,@fecha,sinicio),sfin=IF(@status=0,@fecha,IF(sstatus=0,'1999-01-01 00:00:00',sfin)),sstatus=@status,susuario=@usuario,sestacion=@estacion,skeep=@keep WHERE sids=@sids",
                              {"@status", Nstatus, "@fecha", Nfecha, "@usuario", Nusuario, "@estacion", Nestacion, "@keep", Nkeep, "@sids", Nidsesion})
    End Function

    Private Function EjecutarSesion(ByVal Nsentencia As String, ByVal Valores() As Object) As Boolean
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Comando As New MySqlCommand(Nsentencia, CoN)
        For i As Integer = 0 To Valores.Length - 1 Step 2
            Comando.Parameters.AddWithValue(CStr(Valores(i)), Valores(i + 1))
        Next
        Try
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As MySqlException
            CN_Close(CoN)
            Errores_locales(ex.Number, ex.Message, Nsentencia)
            Return False
        End Try
    End Function
End Class
