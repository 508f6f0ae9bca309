Imports System.Text

Partial Module ModMain

    ''' <summary>
    ''' Loads this station's settings from RutaMain\EmpFolder\Data\YoSoy_con.ini, the file that
    ''' Setup writes (Conf_Local_Close): one "Ü"-prefixed value per line, by position. Without the
    ''' file (a new station) every setting takes the default it takes for an empty value.
    ''' </summary>
    Friend Sub Conf_Local_OPEN()
        Dim b(0 To 90) As String
        Dim LArch As String = RutaMain.ToString & EmpFolder & "Data\" & YoSoy & "_con.ini"
        Dim nFiled As Short = FreeFile()
        Dim i As Integer
        If My.Computer.FileSystem.FileExists(LArch) Then
            Try
                FileOpen(nFiled, LArch, OpenMode.Input)
                Do While Not EOF(nFiled) And i <= 90
                    b(i) = Mid(LineInput(nFiled), 2)
                    i = i + 1
                Loop
                FileClose(nFiled)
            Catch ex As Exception
                FileClose(nFiled)
                Errores_locales(Err.Number, ex.Message, "Leyendo configuración de valores locales")
                Exit Sub
            End Try
        End If
        For i = 0 To 90
            If b(i) Is Nothing Then b(i) = ""
        Next

        claveBeginDay = (Val(b(0)) = 1)
        prohibirfact = (Val(b(1)) = 1)
        SiNoF4ventas = (Val(b(2)) = 1)
        ' A one-character address is treated as empty, as the setup screen does.
        If Len(b(3)) = 1 Then b(3) = ""
        Poner(NdataPrintIPFollow, b(3))
        StartEmpresa = (Val(b(4)) = 1)
        trcuenta = (Val(b(5)) = 1)
        GuiaObli = (Val(b(6)) = 1)
        Poner(GavTipo, b(7))
        Poner(GavPuerto, b(8))
        Poner(DisTipo, b(9))
        Poner(DisPuerto, b(10))
        Poner(PFpuerto, b(11))
        NcopiasRemote = Val(b(12))
        Poner(BalTipo, b(13))
        Poner(BalPuerto, b(14))
        If b(15) = "0" Then b(15) = ""
        SerieNroUniqueA = b(15)
        Poner(ImpFact, b(16))
        Poner(tipoFact, b(17))
        Poner(ImpPres, b(18))
        Poner(Limpreremota, b(19))
        Poner(ImpOrde, b(20))
        Poner(tipoOrde, b(21))
        Poner(tipoPedi, b(22))
        Poner(ImpPedi, b(23))
        exigecontrolN = (Val(b(24)) = 1)
        Serfact = (Val(b(25)) = 1)
        Ncopias1 = Val(b(26))
        Ncopias2 = Val(b(27))
        lremotaBool = (Val(b(28)) = 1)
        Poner(LTipoFactuRemoto, b(29))
        hCodiBool = (Val(b(30)) = 1)
        codiDesde = Val(b(31))
        PesoDesde = Val(b(32))
        Poner(ImpNpre, b(33))
        CodiHasta = Val(b(34))
        PesoHasta = Val(b(35))
        Poner(ImpReci, b(36))
        ' The ticket server counts only when the option is 1 and its text has four "|" parts.
        Hbaldesglose = (Val(b(37)) = 1)
        DesgloseMainSer_bal.Length = 0 : DesgloseMainDatabase_bal.Length = 0 : DesgloseMainPassRoot_bal.Length = 0
        If Hbaldesglose And b(38) <> "" Then
            Dim ConsPasa() As String = Split(b(38), "|")
            If UBound(ConsPasa) > 2 Then
                DesgloseMainSer_bal.Append(ConsPasa(0))
                DesgloseMainDatabase_bal.Append(ConsPasa(1))
                DesgloseMainPassRoot_bal.Append(ConsPasa(2))
            End If
        End If
        SiNoF2Ventas = (Val(b(39)) = 1)
        If Val(b(40)) > 24 Then b(40) = 24
        If Val(b(40)) <= 0 Then b(40) = 1
        NBackTimeComp = Val(b(40))
        NBackYesHere1 = (Val(b(41)) = 1)
        NBackFullYesHere1 = (Val(b(42)) = 1)
        YesF7 = (Val(b(44)) = 1)
        WhitoutSafe = (Val(b(45)) = 1)
        NotAliniciar = (Val(b(47)) = 1)
        Poner(tipoRecibo, b(48))
        Poner(tipoguia, b(49))
        Poner(ImpGuia, b(50))
        NroCopiasGuia = Val(b(51))
        hCodiBoolQR = (Val(b(52)) = 1)
        codiDesdeQR = If(Val(b(53)) < 1, 1, Val(b(53)))
        PesoDesdeQR = If(Val(b(54)) < 1, 1, Val(b(54)))
        CodiHastaQR = If(Val(b(55)) < 1, 1, Val(b(55)))
        PesoHastaQR = If(Val(b(56)) < 1, 1, Val(b(56)))
        If b(57) = "0" Then b(57) = ""
        If b(58) = "0" Then b(58) = ""
        Poner(tipoguiaTr, b(57))
        Poner(ImpGuiaTr, b(58))
        SiPlainTextVP = Val(b(59))
        Poner(HuellasTipo, b(60))
        Poner(TipoOrdenServicio, b(61))
        Poner(ImpOrdenServicio, b(62))
        NroCopiasTraslado = Val(b(63))
        HValorcheckBalB = Val(b(64))
        HcheckBalB = (Val(b(65)) = 1)
        HValorcheckBalC = Val(b(66))
        HcheckBalC = (Val(b(67)) = 1)
        NoBiometricHere = (Val(b(68)) = 1)
        Poner(ImpFactAlternative, b(69))
        Poner(tipoFactAlternative, b(70))
        NcopiasFacturasAlterna = Val(b(71))
        Poner(PFpuertoAlterno, b(72))
        Poner(NdataPrintIPFollowAlterna, b(73))
        If Strings.Left(b(74), 6) <> "Estand" Then b(74) = "Estandar"
        Poner(TipoOrdenCompra, b(74))
        If b(75) = "0" Then b(75) = ""
        Poner(RutaPlusFromFilesCSV, b(75))
        ' "0" or "Default (CrLF)" leaves the QR line separator empty, i.e. the default CrLf.
        If b(76) = "0" Or b(76) = "Default (CrLF)" Then b(76) = ""
        CharacterSeparadorBalQr = b(76)
        NombreEquipoDEfaultLocal = b(77)
        SerieNroUniqueB = b(78)
    End Sub

    Private Sub Poner(ByVal Destino As StringBuilder, ByVal Valor As String)
        Destino.Length = 0
        Destino.Append(Valor)
    End Sub

    ''' <summary>
    ''' Returns the folder, relative to the MySQL folder given (e.g. "C:\Program Files\MySQL\"),
    ''' that holds mysqldump.exe of the newest "MySQL Server x.y" installed there, as
    ''' "MySQL Server 8.0\bin\". Returns "" when there is none.
    ''' </summary>
    Friend Function ApropiateMysqlVersions(ByVal RutaMysql As String) As String
        Dim Mejor As String = ""
        Try
            If Not My.Computer.FileSystem.DirectoryExists(RutaMysql) Then Return ""
            For Each Carpeta As String In My.Computer.FileSystem.GetDirectories(RutaMysql)
                Dim Nombre As String = IO.Path.GetFileName(Carpeta)
                If Nombre.ToUpper.StartsWith("MYSQL SERVER") And My.Computer.FileSystem.FileExists(Carpeta & "\bin\mysqldump.exe") Then
                    If Val(Mid(Nombre, 14)) >= Val(Mid(Mejor, 14)) Then Mejor = Nombre
                End If
            Next
        Catch ex As Exception
            Return ""
        End Try
        If Mejor = "" Then Return ""
        Return Mejor & "\bin\"
    End Function

    ''' <summary>
    ''' Title of the main window: program, version and company, plus the operator and station
    ''' of the open session, if any.
    ''' </summary>
    Friend Sub SetMsgMainTitle()
        Dim Titulo As String = SoftName & " Ver. " & localVert & " - " & NombreEmpresa.ToString
        If OperadorDiariodeTurno <> "" Then Titulo &= "  [Operador: " & OperadorDiariodeTurno.ToUpper & " - Estación: " & EstacionDiarioTurno & "]"
        My.Forms.Main.Text = Titulo
    End Sub
End Module
