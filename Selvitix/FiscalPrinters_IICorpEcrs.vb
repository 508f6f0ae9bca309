' Runs fiscal printer operations through the DTPDfiscal object: opening and closing the port,
' checking status, reading the printer's date, serial, taxpayer data and counters, printing fiscal
' memory reports and running Z and X closes. The KeepPortFPOpen flag is shared by every operation:
' each one starts with QUO_Iniciopts and ends with QUO_CerrarPuerto, so the port is only reopened
' and closed per call when the flag is False. QUO_func fills the shared StringBuilders and number
' fields, and QUO_fechaPrinter reads Pfdate, so QUO_func must run first. Status codes from the
' printer are turned into user messages by QUO_StatusErroR and QUO_StatusErroRCMD.
Partial Public Class FiscalPrinters_IICorpEcrs

#Region "Métodos Globales de Acciones"

    ''' <summary>
    ''' Picks the address from PFpuerto, or from NdataPrintIPFollow when PFpuerto is "IP", falling
    ''' back to loopback if that is empty. A positive AbrirPuerto result counts as failure: the port
    ''' is closed and opened once more, and the retry always passes PFpuerto's own text rather than
    ''' the address chosen above. PFNerror ends True only if that retry also returns a positive
    ''' code.
    ''' </summary>
    Private Sub QUO_OpenPort()
        Dim liAuxport As String
        liAuxport = PFpuerto.ToString
        If PFpuerto.ToString = "IP" Then
            liAuxport = NdataPrintIPFollow.ToString
            If liAuxport = "" Then liAuxport = "127.0.0.1"
        End If
        Dim Nstatus As Integer
        Nstatus = DTPDfiscal.AbrirPuerto(liAuxport)
        ' Cleared before the result is judged so a failure from an earlier open does not carry
        ' over.
        PFNerror = False
        If Nstatus > 0 Then
            DTPDfiscal.CerrarPuerto()
            Nstatus = DTPDfiscal.AbrirPuerto(PFpuerto.ToString)
            If Nstatus > 0 Then PFNerror = True
        End If

    End Sub

    ''' <summary>
    ''' Every operation ends here, so with KeepPortFPOpen True the port stays open between calls.
    ''' </summary>
    Friend Sub QUO_CerrarPuerto()
        If KeepPortFPOpen = False Then
            DTPDfiscal.CerrarPuerto()
        End If
    End Sub

    ''' <summary>
    ''' Clears KeepPortFPOpen for the moment so the close and open really happen, then restores it;
    ''' later calls with the flag True reuse this freshly opened port.
    ''' </summary>
    Friend Sub QUO_IniciarPuertosInForze()
        Dim laux = KeepPortFPOpen
        KeepPortFPOpen = False
        QUO_CerrarPuerto()
        QUO_OpenPort()
        KeepPortFPOpen = laux
    End Sub

    ''' <summary>
    ''' Opening half of the pair with QUO_CerrarPuerto; skipped when the port is kept open.
    ''' </summary>
    Friend Sub QUO_Iniciopts()
        If KeepPortFPOpen = False Then
            QUO_OpenPort()
        End If
    End Sub


    ''' <summary>
    ''' Opens, queries and closes around a single status call; True means the printer is ready.
    ''' </summary>
    Friend Function QUO_CheckPrinter() As Boolean
        Dim cError As Boolean = False
        QUO_Iniciopts()
        Dim Nstatus As Integer
        Nstatus = DTPDfiscal.ObtenerEstado()
        ' Returns True when the call gives no error code (zero or below) and the printer state
        ' iEstado is 0. Otherwise the ObtenerEstado return code is passed on for the message.
        If Nstatus <= 0 AndAlso DTPDfiscal.RetornoObtenerEstado.iEstado = 0 Then
            cError = True
        Else
            QUO_StatusErroR(CStr(Nstatus))
        End If
        QUO_CerrarPuerto()
        Return cError
    End Function

    ''' <summary>
    ''' Neither opens nor closes the port, so the caller must have it open; the catch blocks below
    ''' call it before closing. Returns True when a message was shown, e.g. call result 0 with
    ''' iEstado 6 shows the time-out message and returns True, while iEstado 0 returns False.
    ''' </summary>
    Friend Function QUO_GetReadStatus() As Boolean
        Dim Nstatus As Integer
        Nstatus = DTPDfiscal.ObtenerEstado()
        ' A positive return code is passed on for the message. On success iEstado is passed on.
        ' A negative return gives False with no message.
        If Nstatus > 0 Then
            Return QUO_StatusErroR(CStr(Nstatus))
        ElseIf Nstatus = 0 Then
            Nstatus = DTPDfiscal.RetornoObtenerEstado.iEstado
            Return QUO_StatusErroR(CStr(Nstatus))
        End If
        Return False
    End Function


    ''' <summary>
    ''' Loads the printer's date, time, serial, taxpayer id, next document number and next Z number
    ''' into shared fields. hp22 picks the counter: 0 for invoices, 1 for credit notes, any other
    ''' value for debit notes. Any exception closes the port, shows a communication message and sets
    ''' PFNerror.
    ''' </summary>
    Friend Sub QUO_func(hp22 As Short)
        Try
            QUO_Iniciopts()
            Dim Nstatus As Integer
            Nstatus = DTPDfiscal.ObtenerFechaHora()
            Dim fecha As String = DTPDfiscal.RetornoObtenerFechaHora.sFecha
            Dim liHora As String = DTPDfiscal.RetornoObtenerFechaHora.sHora
            ' Setting Length to 0 empties the reused StringBuilder before it is refilled.
            ' QUO_fechaPrinter reads Pfdate with year at positions 1-4, month at 5-6 and day at
            ' 7-8.
            Pfdate.Length = 0
            Pfdate.Append(Replace(Left(fecha, 10), "/", ""))
            pftime.Length = 0
            pftime.Append(liHora)

            Nstatus = DTPDfiscal.ObtenerDatosSerializacion()
            ' A positive code shows its message, but the method carries on and still reads the
            ' serial that was returned.
            If Nstatus > 0 Then
                QUO_StatusErroRCMD(CStr(Nstatus))
            End If

            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(DTPDfiscal.RetornoObtenerDatosSerializacion.sSerialFiscal)

            Nstatus = DTPDfiscal.ObtenerDatosFiscalizacion()
            FraudeRif.Length = 0
            FraudeRif.Append(DTPDfiscal.RetornoObtenerDatosFiscalizacion.sRifContribuyente.Trim())
            Nstatus = DTPDfiscal.ObtenerContadores()
            If hp22 = 0 Then
                ' Next number is the last one plus one, e.g. iUltimaFactura 41 gives "42", which
                ' is also copied into NControlft.
                NFacturaGeneral = CStr(Val(DTPDfiscal.RetornoObtenerContadores.iUltimaFactura) + 1)
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = CStr(Val(DTPDfiscal.RetornoObtenerContadores.iUltimaNotaCredito) + 1)
                NControlft = NCreditoGeneral
            Else
                NDebitogeneral = CStr(Val(DTPDfiscal.RetornoObtenerContadores.iUltimaNotaDebito) + 1)
                NControlft = NDebitogeneral
            End If

            Nstatus = DTPDfiscal.InformacionJornadaFiscal()
            ' Same rule for the Z counter: iNumeroZ 120 gives "121".
            lAZz = CStr(Val(DTPDfiscal.RetornoDatosJornada.iNumeroZ) + 1)
            QUO_CerrarPuerto()
        Catch ex As Exception
            QUO_CerrarPuerto()
            MsgBox("No hay comunicación con la impresora Fiscal", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
        End Try


    End Sub

    ''' <summary>
    ''' Compares the printer date left in Pfdate by QUO_func with the program date in
    ''' Main.LblFecaja, after stripping "/" and "-" from the latter. Pfdate is rebuilt as dd/MM/yyyy
    ''' and its slashes removed, so both sides compare as ddMMyyyy; True only when they match
    ''' exactly.
    ''' </summary>
    Friend Function QUO_fechaPrinter() As Boolean


        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace((Main.LblFecaja.Text), "/", ""), "-", ""))

        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))

        Dim NstrdatePrint As String = (Mid(Pfdate.ToString, 7, 2) & "/" & Mid(Pfdate.ToString, 5, 2) & "/" & Left(Pfdate.ToString, 4))
        Dim nHoresisgi As String = Replace(NstrdatePrint, "/", "")
        If nHoresisgi <> Hoyes.ToString Then

            ' With Pfdate empty, Mid and Left return empty text and the rebuilt string is just
            ' "//", which is taken as no communication rather than a date mismatch.
            If Left(NstrdatePrint, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" & vbNewLine & "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación " & Pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbNewLine & "Impresora fiscal: " & NstrdatePrint & vbNewLine & "Fecha de Programa: " & Main.LblFecaja.Text & vbNewLine & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha " & Pfdate.ToString)
            End If
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Starts only when both the status call and iEstado return 0; otherwise it closes and returns
    ''' False with no message. zeta1 and zeta2 go through Val, so non-numeric text becomes 0.
    ''' </summary>
    Public Function QUO_Report_NuZetaMF(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        QUO_Iniciopts()
        Try
            Dim Nstatus As Integer
            Nstatus = DTPDfiscal.ObtenerEstado()
            If Nstatus <> 0 Then
                QUO_CerrarPuerto()
                Return False
            End If
            Nstatus = DTPDfiscal.RetornoObtenerEstado.iEstado
            If Nstatus <> 0 Then
                QUO_CerrarPuerto()
                Return False
            End If
            Nstatus = DTPDfiscal.IniciarReporteMfRangoCierresZ(CInt(Val(zeta1)), CInt(Val(zeta2)))
            If Nstatus = 0 Then
                Dim reg As Integer
                ' The range is inclusive: iCantidadRegistros 3 gives up to four reads (reg 0 to
                ' 3), stopping at the first nonzero result.
                For reg = 0 To CInt(DTPDfiscal.RetornoIniciarReporte.iCantidadRegistros)
                    Nstatus = DTPDfiscal.ObtenerDatosReporteMf()
                    If Nstatus <> 0 Then
                        Exit For
                    End If
                Next
                ' Runs whenever the report was started, and its status replaces the loop's, so a
                ' successful finish after a failed read still returns True.
                Nstatus = DTPDfiscal.FinalizarReporteMf()
            End If
            QUO_CerrarPuerto()
            If Nstatus = 0 Then
                Return True
            Else
                ' The result is the negation of QUO_StatusErroRCMD's result for the failing code.
                Return Not QUO_StatusErroRCMD(CStr(Nstatus))
            End If
        Catch ex As Exception
            ' Reads status while the port is still open so a printer error message can be shown
            ' before closing.
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Date range version of the report above: "/", "-" and surrounding spaces are removed from
    ''' both dates, and cmdoRDEN goes through Val and is passed as the first argument to
    ''' IniciarReporteMfRangoFechas.
    ''' </summary>
    Friend Function QUO_Report_FechasMF(lFEcHA1 As String, lFEcHA2 As String, cmdoRDEN As String) As Boolean
        lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
        lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
        lFEcHA1 = Trim(Replace(lFEcHA1, "-", ""))
        lFEcHA2 = Trim(Replace(lFEcHA2, "-", ""))
        QUO_Iniciopts()
        Try
            Dim Nstatus As Integer
            Nstatus = DTPDfiscal.ObtenerEstado()
            If Nstatus <> 0 Then
                QUO_CerrarPuerto()
                Return False
            End If
            Nstatus = DTPDfiscal.RetornoObtenerEstado.iEstado
            If Nstatus <> 0 Then
                QUO_CerrarPuerto()
                Return False
            End If
            Nstatus = DTPDfiscal.IniciarReporteMfRangoFechas(CInt(Val(cmdoRDEN)), lFEcHA1, lFEcHA2)
            If Nstatus = 0 Then
                Dim reg As Integer
                For reg = 0 To CInt(DTPDfiscal.RetornoIniciarReporte.iCantidadRegistros)
                    Nstatus = DTPDfiscal.ObtenerDatosReporteMf()
                    If Nstatus <> 0 Then
                        Exit For
                    End If
                Next
                Nstatus = DTPDfiscal.FinalizarReporteMf()
            End If
            QUO_CerrarPuerto()
            If Nstatus = 0 Then
                Return True
            Else
                Return Not QUO_StatusErroRCMD(CStr(Nstatus))
            End If
        Catch ex As Exception
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only a positive ReporteZ code counts as failure; zero or negative returns True.
    ''' </summary>
    Friend Function QUO_CierreZ() As Boolean
        Try
            QUO_Iniciopts()
            Dim Nstatus As Integer
            Nstatus = DTPDfiscal.ReporteZ(False)
            ' Waits half a second after the command before the port is closed.
            System.Threading.Thread.Sleep(500)
            Dim exito As Boolean = True
            If Nstatus > 0 Then
                QUO_StatusErroRCMD(CStr(Nstatus))
                exito = False
            Else
                exito = True
            End If
            QUO_CerrarPuerto()
            Return exito
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as QUO_CierreZ but with ReporteX.
    ''' </summary>
    Friend Function QUO_CierreX() As Boolean
        Try
            QUO_Iniciopts()
            Dim Nstatus As Integer
            Nstatus = DTPDfiscal.ReporteX(False)
            System.Threading.Thread.Sleep(500)
            Dim exito As Boolean = True
            If Nstatus > 0 Then
                QUO_StatusErroRCMD(CStr(Nstatus))
                exito = False
            Else
                exito = True
            End If
            QUO_CerrarPuerto()
            Return exito
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a code passed as text to a message box and returns True when one was shown, e.g. "6"
    ''' shows the time-out message. "0" and any unlisted code return False with no message.
    ''' </summary>
    Private Function QUO_StatusErroR(ByVal nError As String) As Boolean


        Select Case nError

            Case "0"
                Return False

            Case "6"
                MsgBox("Error 6 - Time Out en la comunicación de la Impresora", MsgBoxStyle.Exclamation, "Error de Comunicación")
                Return True
            Case "7"
                MsgBox("Error 7 - Error de Comando", MsgBoxStyle.Exclamation, "Error de Comandos")
                Return True
            Case "8"
                MsgBox("Error en la impresora, la misma esta desconectada o fuera de linea, Corriga Falla para continuar", MsgBoxStyle.Exclamation, "Error no Impresora")
                Return True
            Case "9"
                MsgBox("Error 9 - Límite del buffer de envío de datos", MsgBoxStyle.Exclamation, "Error de Buffer")
                Return True
            Case "10"
                MsgBox("Error 10 - Formato del campo de entrada al buffer de comandos inválido", MsgBoxStyle.Exclamation, "Error de Buffer")
                Return True
            Case "11"
                MsgBox("Error 11 - Campo de respuesta solicitado inválido", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "12"
                MsgBox("Error 12 - Campo de respuesta inexistente", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "13"
                MsgBox("Error 13 - Tipo de campo de respuesta inválido", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "14"
                MsgBox("Error 14 - Parámetro pasado por función inválido", MsgBoxStyle.Exclamation, "Error de envio")
                Return True
            Case "15"
                MsgBox("Error 15 - Error interno de la Librería", MsgBoxStyle.Exclamation, "Error Interno del DLL")
                Return True
            Case "16"
                MsgBox("Error 16 - Error de recepción de Nak", MsgBoxStyle.Exclamation, "Error de recepción")
                Return True
        End Select

        Return False
    End Function

#End Region


End Class
