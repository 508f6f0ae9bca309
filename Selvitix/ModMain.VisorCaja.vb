Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' Shows two lines on the customer pole display (20 characters each) through the serial
    ''' port DisPuerto. Nothing is sent when no display is configured. As with the cash drawer,
    ''' a port that is already open is left alone and errors only close the port.
    ''' </summary>
    Friend Sub DisplayLCD(ByVal Linea1 As String, ByVal Linea2 As String)
        If DisTipo.ToString = "" Or DisTipo.ToString = "0" Or DisTipo.ToString = "No Definido" Then Exit Sub
        If DisPuerto.ToString = "" Or DisPuerto.ToString = "** Usar Impresora Fiscal **" Then Exit Sub
        Try
            If Not Main.PrtDisplay.IsOpen = True Then
                Main.PrtDisplay.PortName = DisPuerto.ToString
                Main.PrtDisplay.Open()
                ' Form feed clears the display; the second line starts after 20 characters.
                Main.PrtDisplay.Write(Chr(12) & Strings.Left(Linea1 & Space(20), 20) & Strings.Left(Linea2 & Space(20), 20))
                Main.PrtDisplay.Close()
            End If
        Catch ex As Exception
            If Main.PrtDisplay.IsOpen = True Then Main.PrtDisplay.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pole display during a sale: the customer and the items and total while a sale is open,
    ''' the company and its publicity line otherwise.
    ''' </summary>
    Friend Sub EscribeInVisorPublicity(ByVal EnVenta As Boolean, ByVal Ncliente As String, ByVal Ntotal As String, ByVal Narticulos As String)
        If EnVenta Then
            DisplayLCD(Ncliente, Narticulos & " Art. " & Mone.ToString & " " & Ntotal)
        Else
            DisplayLCD(NombreEmpresa.ToString, Trim(Publicity))
        End If
    End Sub

    ''' <summary>
    ''' Dumps database NBase with mysqldump from the configured MySQL folder (RutaMysqlS) into
    ''' NRuta (the backup folder when empty) as "NNombre d-M-yyyy.sql", and waits for it.
    ''' </summary>
    Friend Sub MakeAccionBackup(ByVal NRuta As String, ByVal NBase As String, ByVal NNombre As String)
        If NRuta = "" Then NRuta = RutaBackup.ToString
        If NRuta <> "" And Strings.Right(NRuta, 1) <> "\" And Strings.Right(NRuta, 1) <> "/" Then NRuta &= "\"
        Dim NArchivo As String = NRuta & NNombre & " " & Today.Day & "-" & Today.Month & "-" & Today.Year & ".sql"
        Try
            If NRuta <> "" And Not My.Computer.FileSystem.DirectoryExists(NRuta) Then My.Computer.FileSystem.CreateDirectory(NRuta)
            Dim comand As New ProcessStartInfo
            comand.FileName = RutaMysqlS.ToString & "mysqldump.exe"
            comand.Arguments = " --opt --user=" & UserDordaBexRoot & " --password=" & PassDordaBexRoot & " --host=" & Ser_localHost & " --databases " & NBase & " -r " & Chr(34) & Replace(NArchivo, "\", "/") & Chr(34)
            comand.WindowStyle = ProcessWindowStyle.Hidden
            comand.UseShellExecute = False
            Using proceso As Process = Process.Start(comand)
                proceso.WaitForExit()
                If proceso.ExitCode <> 0 Then Errores_locales(proceso.ExitCode, "mysqldump terminó con error", "Copia de seguridad " & NArchivo)
            End Using
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Copia de seguridad " & NArchivo)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the business day NFecha: dailydat gets the date and the state "Iniciado" (0).
    ''' Returns True only when the day row was written.
    ''' </summary>
    Friend Function StarDayInit(ByVal NFecha As Date) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Comando As New MySqlCommand("UPDATE dailydat SET dfecha1=@fecha, destadodia=0 WHERE ddecovi=10", CoN)
        Comando.Parameters.AddWithValue("@fecha", NFecha.Date)
        Try
            Dim Filas As Integer = Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return Filas > 0
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Iniciando el día " & NFecha.ToString("dd/MM/yyyy"))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cash-register id (stations.nidcaja) of a station name; 0 when it is not registered.
    ''' </summary>
    Friend Function GetIdNombreCaja(ByVal Nequipo As String) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Dim Comando As New MySqlCommand("select nidcaja from stations where nequipo=@equipo", CoN)
        Comando.Parameters.AddWithValue("@equipo", Nequipo)
        Try
            Dim Resul As Object = Comando.ExecuteScalar()
            CN_Close(CoN)
            If Resul Is Nothing OrElse IsDBNull(Resul) Then Return 0
            Return CInt(Resul)
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' True when an operator session is open on this station. Otherwise the session screen
    ''' opens, and the answer is whether an operator was started there.
    ''' </summary>
    Friend Function VerificarOperadoresEnTurno() As Boolean
        If OperadorDiariodeTurno <> "" Then Return True
        MsgBox("¡Debe iniciar la sesión de un Operador en Turno!", MsgBoxStyle.Exclamation, "Operador en Turno")
        SessionsFrm.PredefinirParametros("", "", 0)
        SessionsFrm.ShowDialog()
        Return OperadorDiariodeTurno <> ""
    End Function

    ''' <summary>
    ''' Privilege check (codes 1000 to 1002 of ValidarPrivilegios) for the operator on shift, or
    ''' for the last user who passed Seguro when no session is open. Nobody known: False.
    ''' </summary>
    Friend Function LimitarUsuarios(ByVal Ncodigo As Integer) As Boolean
        Dim Quien As String = Quien_esDiarioOper
        If Quien = "" Then Quien = Quien_es
        If Len(Quien) < 2 OrElse Not IsNumeric(Strings.Left(Quien, 2)) Then Return False
        Dim Guardado As String = Quien_es
        Quien_es = Quien
        Try
            Return ValidarPrivilegios(Ncodigo)
        Finally
            Quien_es = Guardado
        End Try
    End Function
End Module
