Imports MySql.Data.MySqlClient

Partial Class Main
    ''' <summary>
    ''' Country codes (ISO 3166 numeric) kept in MyCodeCountry.
    ''' </summary>
    Friend Enum Paises
        CO_E = 170
        SV_V = 862
    End Enum

    ''' <summary>
    ''' How many delivery orders (ventas ftipo NTE) wait to be invoiced, as PorFacturar lists them.
    ''' -1 when the database cannot be read.
    ''' </summary>
    Friend Function ListarOrdenesEntregaPorFacturar() As Integer
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return -1
        Dim Comando As New MySqlCommand("select count(*) FROM ventas where ftipo='NTE' and LEFT(fclientetele,19) <>'DOCUMENTO PROCESADO'", CoN)
        Try
            Dim Cuantos As Integer = CInt(Comando.ExecuteScalar())
            CN_Close(CoN)
            Return Cuantos
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Contando Ordenes de Entrega por facturar")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' A new day starts with every active operator session paused (status 2), as SessionsFrm
    ''' pauses one; each operator resumes his own.
    ''' </summary>
    Friend Sub PausarTodosLosOperadores()
        CrearVarios("UPDATE sesions SET sstatus=2 WHERE sstatus=1", 0)
        OperadorDiariodeTurno = ""
        EstacionDiarioTurno = ""
    End Sub

    ''' <summary>
    ''' Counts, per user, the failed entries (password or fingerprint) that SessionsFrm and
    ''' HuellaReader write to the month's log between the two dates, and records each user that
    ''' has any in nauditoria, where the audit report lists them.
    ''' </summary>
    Friend Sub CheckMark_Abuse(ByVal Nfecha1 As String, ByVal Nfecha2 As String)
        Dim LArch As String = RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Nfecha1, 4), "/", "") & ".log"
        If My.Computer.FileSystem.FileExists(LArch) = False Then Exit Sub
        Dim Desde As Date = CDate(Nfecha1), Hasta As Date = CDate(Nfecha2)
        Dim Fallas As New Dictionary(Of String, Integer)
        Try
            For Each Linea As String In IO.File.ReadAllLines(LArch)
                Dim c() As String = Split(Linea, vbTab)
                If UBound(c) < 5 OrElse Not IsDate(c(0)) OrElse InStr(c(5), "Intento fallido") = 0 Then Continue For
                If CDate(c(0)) < Desde Or CDate(c(0)) > Hasta Then Continue For
                If Fallas.ContainsKey(c(2)) Then Fallas(c(2)) += 1 Else Fallas.Add(c(2), 1)
            Next
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Verificando intentos fallidos de ingreso")
            Exit Sub
        End Try
        For Each Usuario As String In Fallas.Keys
            If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
            Dim Comando As New MySqlCommand("INSERT INTO nauditoria(nfecha, ntime, nusuarioguardia, ntabla, nregistros, ntabaudithas) VALUES(@nfecha, @ntime, @nusuario, 'usuarios', @nregistros, @ndescribe)", CoN)
            Comando.Parameters.AddWithValue("@nfecha", FechaFormatedYMD(Nfecha2))
            Comando.Parameters.AddWithValue("@ntime", Format(TimeOfDay, "HH:mm:ss"))
            Comando.Parameters.AddWithValue("@nusuario", Microsoft.VisualBasic.Left(Usuario, 30))
            Comando.Parameters.AddWithValue("@nregistros", Fallas(Usuario))
            Comando.Parameters.AddWithValue("@ndescribe", "Intentos fallidos de ingreso con clave o huella")
            Try
                Comando.ExecuteNonQuery()
            Catch ex As MySqlException
                Errores_locales(ex.Number, ex.Message, "Registrando intentos fallidos de " & Usuario)
            End Try
            CN_Close(CoN)
        Next
    End Sub
End Class
