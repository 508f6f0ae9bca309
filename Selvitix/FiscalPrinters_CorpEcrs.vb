Imports Selvitix.ModMain
''' <summary>
''' Every printer operation in this class follows the same cycle. QUO_Iniciopts opens the port
''' unless it is being kept open, the Dfiscal calls run, and QUO_CerrarPuerto closes the port unless
''' KeepPortFPOpen is set. A Dfiscal return code of zero counts as success, and most checks treat
''' any positive code as a failure. Failures go through QUO_GetReadStatus, which shows a message
''' box, and QUO_CancelTR, which cancels an open fiscal document. Shared state such as PFNerror,
''' Pfdate and the company data comes from module-level variables imported from ModMain.
''' </summary>
Public Class FiscalPrinters_CorpEcrs
    Private Sub QUO_OpenPort()
        ' Returning early when the port already reports open stops a second AbrirPuerto call on a
        ' port in use, so this can run before every operation. PFNerror is only touched when an
        ' open is actually attempted.
        If Dfiscal.isPuertoSerialAbierto Then Exit Sub
        Dim Sal As Integer = Dfiscal.AbrirPuerto(PFpuerto.ToString)
        ' PFNerror is reset before each attempt, so a failure left over from an earlier open does
        ' not linger once a later open succeeds. Any positive result code marks the port as
        ' failed.
        PFNerror = False
        If Sal > 0 Then PFNerror = True
    End Sub

    Friend Sub QUO_CerrarPuerto()
        ' When KeepPortFPOpen is True the port stays open between operations. This lets every
        ' operation end with this call without knowing which mode is active.
        If Not KeepPortFPOpen Then
            Dfiscal.CerrarPuerto()
        End If
    End Sub

    ''' <summary>
    ''' Forces a close and a reopen even in keep-open mode, then restores the caller's mode.
    ''' </summary>
    Friend Sub QUO_IniciarPuertosInForze()
        Dim sKeepPortFPOpen = KeepPortFPOpen
        ' The flag is cleared before QUO_CerrarPuerto so that the close really happens, and it is
        ' restored only after QUO_OpenPort. In the reverse order the close would do nothing, and
        ' QUO_OpenPort would return at once because the port would still report open.
        KeepPortFPOpen = False
        QUO_CerrarPuerto()
        QUO_OpenPort()
        KeepPortFPOpen = sKeepPortFPOpen
    End Sub

    Friend Sub QUO_Iniciopts()
        ' In keep-open mode nothing is opened here, so the port must already be open, for example
        ' through QUO_IniciarPuertosInForze.
        If KeepPortFPOpen Then Exit Sub
        QUO_OpenPort()
    End Sub

    ''' <summary>
    ''' Reports the printer healthy only when ObtenerEstado returns zero or a negative value and the
    ''' state field iEstado is zero. Any positive return code or nonzero state gives False. Unlike
    ''' QUO_GetReadStatus, it opens and closes the port itself.
    ''' </summary>
    Friend Function QUO_CheckPrinter() As Boolean
        Dim Sal As Boolean = False
        QUO_Iniciopts()
        Dim Minu = Dfiscal.ObtenerEstado
        If Minu <= 0 AndAlso Dfiscal.RetornoObtenerEstado.iEstado = 0 Then Sal = True
        QUO_CerrarPuerto()
        Return Sal
    End Function
    ''' <summary>
    ''' Works on whatever port state the caller left. A positive return code is itself treated as
    ''' the error code. A zero return code means the call worked, so the printer state iEstado is
    ''' checked instead. A negative return code gives False without reading iEstado. True means a
    ''' known error was found and shown, and callers use it to decide whether to call QUO_CancelTR.
    ''' </summary>
    Friend Function QUO_GetReadStatus() As Boolean
        Dim Minu = Dfiscal.ObtenerEstado
        If Minu > 0 Then
            Return QUO_StatusErroR(Minu.ToString)
        ElseIf Minu = 0 Then
            Dim nError As Integer = Dfiscal.RetornoObtenerEstado.iEstado
            Return QUO_StatusErroR(nError.ToString)
        End If
        Return False
    End Function
    ''' <summary>
    ''' Reads the printer's date and time, fiscal serial, taxpayer RIF, document counters and
    ''' electronic Z data into shared variables that later checks and documents use. The Minu return
    ''' codes are never checked, so only an exception counts as a failure here.
    ''' </summary>
    Friend Sub QUO_func(ByVal hp22 As Short)
        Try
            Dim Minu As Integer
            QUO_Iniciopts()
            Minu = Dfiscal.ObtenerFechaHora()
            Dim Mfecha As String = ""
            Dim Mhora As String = ""
            Mfecha = Dfiscal.RetornoObtenerFechaHora.sFecha
            Mhora = Dfiscal.RetornoObtenerFechaHora.shora
            ' Pfdate keeps at most the first 10 characters of the printer date, with slashes
            ' removed. This is the same shape QUO_fechaPrinter builds from the program date before
            ' comparing the two.
            Pfdate.Length = 0
            Pfdate.Append(Replace(Left(Mfecha, 10), "/", ""))
            pftime.Length = 0
            pftime.Append(Mhora)
            Minu = Dfiscal.ObtenerDatosSerializacion()
            ' Each shared StringBuilder is emptied before appending, so repeated calls replace the
            ' value instead of concatenating.
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(Dfiscal.RetornoObtenerDatosSerializacion.sSerialFiscal)
            Minu = Dfiscal.ObtenerDatosFiscalizacion()
            FraudeRif.Length = 0
            FraudeRif.Append(Dfiscal.RetornoObtenerDatosFiscalizacion.sRifContribuyente.Trim)

            Minu = Dfiscal.ObtenerContadores()
            ' hp22 selects the counter used to predict the next document number. With 0, the last
            ' invoice plus one is used, so a last invoice of 1520 gives 1521. With 1, the last
            ' credit note plus one is used. Any other value sets NDebitogeneral to 0. NControlft
            ' always mirrors the chosen value.
            If hp22 = 0 Then
                NFacturaGeneral = Val(Dfiscal.RetornoObtenerContadores.uiUltimaFactura) + 1
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = Val(Dfiscal.RetornoObtenerContadores.uiUltimaNotaCredito) + 1
                NControlft = NCreditoGeneral
            Else
                NDebitogeneral = 0
                NControlft = NDebitogeneral
            End If
            Minu = Dfiscal.ObtenerReporteZElectronico(0)
            ' lAZz is the Z number reported in RetornoDatosJornada plus one, so a reported 40
            ' gives 41.
            lAZz = Val(Dfiscal.RetornoDatosJornada.usNumeroZ) + 1
            QUO_CerrarPuerto()
        Catch ex As Exception
            QUO_CerrarPuerto()
            MsgBox("No hay comunicación con la impresora Fiscal", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
        End Try
    End Sub
    ''' <summary>
    ''' Compares the printer date cached in Pfdate by QUO_func with the date shown in
    ''' Main.LblFecaja, so QUO_func must run first. Hoyes and AhoraEs are refreshed here as a side
    ''' effect and stay available to other code.
    ''' </summary>
    Friend Function QUO_fechaPrinter() As Boolean
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(Main.LblFecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' lffeha regroups Pfdate into two, two and four characters separated by slashes, and is
        ' used only in the messages. With an empty Pfdate all three pieces are empty and lffeha is
        ' "//".
        Dim lffeha As String = Left(Pfdate.ToString, 2) + "/" + Mid(Pfdate.ToString, 3, 2) + "/" + Mid(Pfdate.ToString, 5, 4)
        ' This is a plain string comparison after slashes and dashes are stripped from the program
        ' date. Both dates must therefore use the same field order and digit counts to match.
        If Not Pfdate.ToString = Hoyes.ToString Then
            ' An empty Pfdate, which is what remains when QUO_func could not read the printer,
            ' shows up as "//". It is reported as a communication failure rather than as a date
            ' mismatch.
            If Left(lffeha, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" + vbNewLine + "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación " + Pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" + vbNewLine + "Impresora fiscal: " + lffeha + vbNewLine + "Fecha de Programa: " + Main.LblFecaja.Text + vbNewLine + "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha " + Pfdate.ToString)
            End If
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Prints a report for a range of Z numbers. zeta1 and zeta2 pass through Val and CInt, so
    ''' non-numeric text becomes 0. Only a return code of 0 counts as success.
    ''' </summary>
    Function QUO_Report_NuZetaMF(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        QUO_Iniciopts()
        Dim Minu As Integer
        Try
            Minu = Dfiscal.ReporteMF(CInt(Val(zeta1)), CInt(Val(zeta2)))
            QUO_CerrarPuerto()
            If Minu = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Status is read before QUO_CerrarPuerto, while the port is still open, so the
            ' printer's error can be reported.
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Date-range version. Both dates lose slashes, dashes and surrounding spaces before the call.
    ''' cmdoRDEN, converted with Val, is passed as the first ReporteMF argument.
    ''' </summary>
    Friend Function QUO_Report_FechasMF(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
        QUO_Iniciopts()
        Dim Minu As Integer
        Try
            lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
            lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
            lFEcHA1 = Trim(Replace(lFEcHA1, "-", ""))
            lFEcHA2 = Trim(Replace(lFEcHA2, "-", ""))
            Minu = Dfiscal.ReporteMF(Val(cmdoRDEN), lFEcHA1, lFEcHA2)
            QUO_CerrarPuerto()
            If Minu = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Daily Z close, successful only when ReporteZ returns 0. In the Catch branch the function
    ''' ends without an explicit Return, so it yields the Boolean default False after showing the
    ''' message and the printer status.
    ''' </summary>
    Friend Function QUO_CierreZ() As Boolean
        Try
            QUO_Iniciopts()
            Dim Minu As Integer = Dfiscal.ReporteZ()
            QUO_CerrarPuerto()
            Return Minu = 0
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
        End Try
    End Function
    ''' <summary>
    ''' Same flow as QUO_CierreZ but calls ReporteX. The Catch branch likewise yields False by
    ''' default.
    ''' </summary>
    Friend Function QUO_CierreX() As Boolean
        Try
            QUO_Iniciopts()
            Dim Minu As Integer = Dfiscal.ReporteX()
            QUO_CerrarPuerto()
            Return Minu = 0
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", MsgBoxStyle.Critical, "Impresora Fiscal")
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
        End Try
    End Function
    ''' <summary>
    ''' Maps an error code, passed as text, to a message box. Code "0" and any code outside 6 to 16
    ''' return False with no message. Codes 6 to 16 show a message and return True. Matching is on
    ''' strings, so "06" would not match "6".
    ''' </summary>
    Private Function QUO_StatusErroR(ByVal nError As String) As Boolean
        Select Case nError
            Case "0" ' "Estado Fiscal, sin error "
            Case "6" ' "Error 6 - Time Out en la comunicación de la Impresora "
                MsgBox("Error 6 - Time Out en la comunicación de la Impresora", MsgBoxStyle.Exclamation, "Error de Comunicación")
                Return True
            Case "7" ' "Error 7 - Error de Comando "
                MsgBox("Error 7 - Error de Comando", MsgBoxStyle.Exclamation, "Error de Comandos")
                Return True
            Case "8" '"Error 8 - Error no definido por Fabricante "
                MsgBox("Error en la impresora, Corriga Falla para continuar", MsgBoxStyle.Exclamation, "Error no definido")
                Return True
            Case "9" ' "Error 9 - Límite del buffer de envío de datos "
                MsgBox("Error 9 - Límite del buffer de envío de datos", MsgBoxStyle.Exclamation, "Error de Buffer")
                Return True
            Case "10" ' "Error 10 - Formato del campo de entrada al buffer de comandos inválido "
                MsgBox("Error 10 - Formato del campo de entrada al buffer de comandos inválido", MsgBoxStyle.Exclamation, "Error de Buffer")
                Return True
            Case "11" '"Error 11 - Campo de respuesta solicitado inválido "
                MsgBox("Error 11 - Campo de respuesta solicitado inválido", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "12" '"Error 12 - Campo de respuesta inexistente "
                MsgBox("Error 12 - Campo de respuesta inexistente", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "13" '"Error 13 - Tipo de campo de respuesta inválido "
                MsgBox("Error 13 - Tipo de campo de respuesta inválido", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "14" '"Error 14 - Parámetro pasado por función inválido"
                MsgBox("Error 14 - Parámetro pasado por función inválido", MsgBoxStyle.Exclamation, "Error de envio")
                Return True
            Case "15" '"Error 15 - Error interno de la Librería"
                MsgBox("Error 15 - Error interno de la Librería", MsgBoxStyle.Exclamation, "Error Interno del DLL")
                Return True
            Case "16" ' "Error 16 - Error de recepción de Nak "
                MsgBox("Error 16 - Error de recepción de Nak", MsgBoxStyle.Exclamation, "Error de recepción")
                Return True
        End Select
        Return False
    End Function
    ''' <summary>
    ''' elcmd = 0, the default, returns False without touching the port. Any other value opens the
    ''' drawer through AbrirCajonDinero(0). The result is True only when that call returns 0.
    ''' </summary>
    Public Function QUO_GavetaOpenIt(Optional elcmd As Single = 0) As Boolean
        If elcmd = 0 Then Return False
        Dim Cmd As String = 0
        QUO_Iniciopts()
        Dim Sal = Dfiscal.AbrirCajonDinero(0)
        QUO_CerrarPuerto()
        If Sal <> 0 Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Neither opens nor closes the port, so it acts on the current connection. A result of -1
    ''' clears PFNerror; any other result leaves PFNerror as it was.
    ''' </summary>
    Friend Sub QUO_CancelTR()
        'Cancela cualquier transaccion abierta
        Dim Minu As Integer = Dfiscal.CancelarCF()
        If Minu = -1 Then PFNerror = False
    End Sub
    ''' <summary>
    ''' desde must be numeric or the function returns False. tipa is mapped to the search type: 2
    ''' and 5 are refused with False, and 4 becomes 2. Any other value passes through Val, so "1"
    ''' stays 1 and "3" stays 3.
    ''' </summary>
    Friend Function QUO_RepMemAuditoriaNro(ByVal desde As String, ByVal hasta As String, ByVal tipa As String) As Boolean
        If Not IsNumeric(desde) Then Return False
        Dim eltipo As Integer = 0
        '@param.y. Busqueda por tipo de reporte * NO ID Emisor
        '0 Detalle
        '1 Resumen
        If Val(tipa) = 2 Then Return False
        If Val(tipa) = 4 Then
            eltipo = 2
        Else
            If Val(tipa) = 5 Then Return False
            eltipo = Val(tipa)
        End If
        QUO_Iniciopts()
        ' Checking status first lets a document left open by an earlier failure be cancelled
        ' before the search is sent.
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            ' True is returned whenever BusquedaReimpresionMa does not throw, because its return
            ' code in Minu is not inspected.
            Dim Minu = Dfiscal.BusquedaReimpresionMa(0, eltipo, desde)
            QUO_CerrarPuerto()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", MsgBoxStyle.Critical, "Impresora Fiscal")
            ' This Catch path reads the printer status but does not call QUO_CerrarPuerto.
            QUO_GetReadStatus()
            Return False
        End Try
        Return False
    End Function
    Friend Function QUO_RepMemAuditoriaFecha(ByVal lfecha1 As String, ByVal lfecha2 As String, ByVal tipa As String) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Prints a non-fiscal document from a DataGridView. It prints the shared header, the title cut
    ''' to isizes, each non-empty "|"-separated entry of HeadersSTR, and then one line per grid row.
    ''' MatricesDatos lists the grid column indexes to print. MsizesDatos gives each column's width
    ''' as a percentage of isizes, so it needs at least as many entries as MatricesDatos.
    ''' </summary>
    Friend Function QUO_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean
        ' The cast happens before the Try, so an object that is not a DataGridView raises to the
        ' caller with the port already opened.
        Dim DtaLinez As DataGridView = Dblinea
        QUO_Iniciopts()
        Try
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            HeaderDocsPrint(isizes)
            Dim arrlinhe() As String = Split(HeadersSTR, "|")
            Dfiscal.LineaDNF(Left(TituloSTR, isizes))
            Dim I, j, NrCols As Integer
            For I = 0 To UBound(arrlinhe)
                If Not arrlinhe(I) = "" Then
                    Dfiscal.LineaDNF(Left(arrlinhe(I), isizes))
                End If
            Next
            NrCols = UBound(MatricesDatos)
            Dim Lcolum(NrCols) As String
            For J = 0 To DtaLinez.Rows.Count - 1
                Dim k As Integer
                Dim lalinea As String = ""
                For k = 0 To NrCols
                    Dim Tmcol As Integer = MsizesDatos(k)
                    Dim cldat As Integer = MatricesDatos(k)
                    ' Column width in characters is the percentage times isizes/100, converted to
                    ' Integer with rounding. With isizes 42, a width of 30 gives 12.6 and so 13
                    ' characters. A width of 0 is raised to 1, but 0.42 still rounds to 0, which
                    ' prints an empty column.
                    If Tmcol = 0 Then Tmcol = 1
                    Dim convtr As Double = isizes / 100
                    Dim Cartam As Integer = Tmcol * convtr
                    Dim numerov As Boolean = True
                    ' Numeric cells are right-aligned by padding on the left and keeping the
                    ' rightmost Cartam characters. Other cells are padded on the right and cut to
                    ' Cartam. Long numbers therefore lose their start and long text loses its end.
                    If IsNumeric(DtaLinez(cldat, J).Value) Then
                        Lcolum(k) = Right(Space(Cartam) & DtaLinez(cldat, J).Value, Cartam)
                    Else
                        Lcolum(k) = Left(DtaLinez(cldat, J).Value & Space(Cartam), Cartam)
                    End If
                    ' Each column is followed by one space. A row's length is the sum of the
                    ' widths plus one per column, so it can exceed isizes.
                    lalinea = lalinea + Lcolum(k) + Space(1)
                Next
                Dfiscal.LineaDNF(lalinea)
            Next
            Dfiscal.LineaDNF("   ")
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            ' Success depends only on CerrarDNF. Failures of individual LineaDNF calls are not
            ' checked.
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            ' On an exception the non-fiscal document is cancelled and the port is closed.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            QUO_CerrarPuerto()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints an operator shift report from parametros, a "|"-separated list read by fixed
    ''' position. Position 1 is the operator, 2 the start, 3 the close, 4-6 the cash fund, 7-9 the
    ''' cash balance, 13-15 income, 16-18 outflows, 19-34 the breakdown by payment type, and 36, 10,
    ''' 11 and 12 the totals. Where three positions go together they hold the Mone, Monex1 and
    ''' Monex2 amounts in that order. With fewer than 37 fields, an index error ends in the Catch.
    ''' </summary>
    Friend Function QUO_Operador(ByVal isizes As Short, ByVal parametros As String) As Boolean
        QUO_Iniciopts()
        Try
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            HeaderDocsPrint(isizes)
            Dim arrlinhe() As String = Split(parametros, "|")
            Minu = Dfiscal.LineaDNF_TextoEnriquecido(Left("INFORME OPERADOR " + arrlinhe(1), isizes), True, False, False, False, False, False, 0, 0, 0, False)
            ' If the rich-text title fails, the function returns False at once, before CerrarDNF
            ' and QUO_CerrarPuerto run.
            If Minu > 0 Then Return False
            Dfiscal.LineaDNF("Fecha de Reporte: " & Main.LblFecaja.Text)
            Dfiscal.LineaDNF(StrDup(isizes, "-"))

            Dfiscal.LineaDNF("Operador: " + arrlinhe(1))

            Dfiscal.LineaDNF("Inicio: " + arrlinhe(2))
            Dfiscal.LineaDNF("Cierre: " + arrlinhe(3))
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' Exchange-rate lines are printed only for currencies whose rate is positive.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                ' All label/value rows share one layout: the label padded and cut to isizes-18
                ' characters, one space, then the value right-aligned in 17 characters. The total
                ' is exactly isizes; at 42 columns that is 24 + 1 + 17.
                Dfiscal.LineaDNF(Left("TASA DE CAMBIO " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1), 17))
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                Dfiscal.LineaDNF(Left("TASA DE CAMBIO " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1), 17))
            End If
            ' The separator under the rate lines is printed only when at least one rate line was
            ' printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                Dfiscal.LineaDNF(StrDup(isizes, "-"))
            End If
            ' The text field is compared with 0 through implicit numeric conversion, so only
            ' positive amounts are printed. An empty or non-numeric field raises an exception that
            ' ends in the Catch.
            If arrlinhe(4) > 0 Then
                Dfiscal.LineaDNF(Left("Fondo de Caja en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(4), 17))
            End If
            If arrlinhe(5) > 0 Then
                Dfiscal.LineaDNF(Left("Fondo de Caja en " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(5), 17))
            End If
            If arrlinhe(6) > 0 Then
                Dfiscal.LineaDNF(Left("Fondo de Caja en " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(6), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If arrlinhe(7) > 0 Then
                Dfiscal.LineaDNF(Left("Saldo Efectivo en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(7), 17))
            End If
            If arrlinhe(8) > 0 Then
                Dfiscal.LineaDNF(Left("Saldo Efectivo en " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(8), 17))
            End If
            If arrlinhe(9) > 0 Then
                Dfiscal.LineaDNF(Left("Saldo Efectivo en " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(9), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dfiscal.LineaDNF("- TOTAL DE TRANSACIONES -")
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' The Mone totals for income and outflows, at positions 13 and 16, are printed even
            ' when zero. Only the other currencies are skipped when zero.
            Dfiscal.LineaDNF(Left("Total Ingresos " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(13), 17))
            If arrlinhe(14) > 0 Then
                Dfiscal.LineaDNF(Left("Total Ingresos " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(14), 17))
            End If
            If arrlinhe(15) > 0 Then
                Dfiscal.LineaDNF(Left("Total Ingresos " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(15), 17))
            End If
            Dfiscal.LineaDNF(Left("Total Salidas " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(16), 17))
            If arrlinhe(17) > 0 Then
                Dfiscal.LineaDNF(Left("Total Salidas " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(17), 17))
            End If
            If arrlinhe(18) > 0 Then
                Dfiscal.LineaDNF(Left("Total Salidas " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(18), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dfiscal.LineaDNF("- CUADRE DE CAJA -")
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If arrlinhe(19) > 0 Then
                Dfiscal.LineaDNF(Left("Efectivo " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(19), 17))
            End If
            If arrlinhe(20) > 0 Then
                Dfiscal.LineaDNF(Left("Efectivo " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(20), 17))
            End If
            If arrlinhe(21) > 0 Then
                Dfiscal.LineaDNF(Left("Efectivo " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(21), 17))
            End If
            If arrlinhe(22) > 0 Then
                Dfiscal.LineaDNF(Left("Tarjetas Débito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(22), 17))
            End If
            If arrlinhe(23) > 0 Then
                Dfiscal.LineaDNF(Left("Tarjetas Débito " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(23), 17))
            End If
            If arrlinhe(24) > 0 Then
                Dfiscal.LineaDNF(Left("Tarjetas Débito " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(24), 17))
            End If
            If arrlinhe(25) > 0 Then
                Dfiscal.LineaDNF(Left("Tarjetas Crédito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(25), 17))
            End If
            If arrlinhe(26) > 0 Then
                Dfiscal.LineaDNF(Left("Tarjetas Crédito " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(26), 17))
            End If
            If arrlinhe(27) > 0 Then
                Dfiscal.LineaDNF(Left("Tarjetas Crédito " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(27), 17))
            End If
            If arrlinhe(28) > 0 Then
                Dfiscal.LineaDNF(Left("Transferencias " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(28), 17))
            End If
            If arrlinhe(29) > 0 Then
                Dfiscal.LineaDNF(Left("Transferencias " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(29), 17))
            End If
            If arrlinhe(30) > 0 Then
                Dfiscal.LineaDNF(Left("Transferencias " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(30), 17))
            End If
            If arrlinhe(31) > 0 Then
                ' This label has no space before the currency name, unlike the other labels in
                ' this section.
                Dfiscal.LineaDNF(Left("Por Cobrar" + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(31), 17))
            End If
            If arrlinhe(32) > 0 Then
                Dfiscal.LineaDNF(Left("Notas de Crédito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(32), 17))
            End If
            If arrlinhe(33) > 0 Then
                Dfiscal.LineaDNF(Left("Cheques " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(33), 17))
            End If
            If arrlinhe(34) > 0 Then
                Dfiscal.LineaDNF(Left("Retenciones " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(34), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' The Mone balance total is at position 36. The Monex1 and Monex2 totals come from
            ' positions 10 and 11, and the all-currency total from 12.
            Dfiscal.LineaDNF(Left("Total cuadre " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(36), 17))
            If arrlinhe(10) > 0 Then
                Dfiscal.LineaDNF(Left("Total cuadre " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(10), 17))
            End If
            If arrlinhe(11) > 0 Then
                Dfiscal.LineaDNF(Left("Total cuadre " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(11), 17))
            End If
            Dfiscal.LineaDNF(Left("Totalizado todo en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + arrlinhe(12), 17))
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            ' The Catch cancels the document but does not close the port.
            QUO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a text file line by line as a non-fiscal document, with detmon as the path. A Nothing
    ''' path or an empty file ends through Exit Function, which yields the Boolean default False. A
    ''' missing file returns False explicitly.
    ''' </summary>
    Friend Function QUO_ReciboPOS(ByVal detmon As String, ByVal isizes As Short) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        If detmon = Nothing Then Exit Function
        Try
            Dim Nombre_Archivo As String = detmon
            If Not My.Computer.FileSystem.FileExists(Nombre_Archivo) Then Return False
            Dim ArchDat As New System.Text.StringBuilder
            ArchDat.Length = 0
            Try
                ' Uses file number 1. Each line is stored followed by "|". Read errors are
                ' swallowed, and whatever was read before the error is printed.
                FileOpen(1, Nombre_Archivo, OpenMode.Input)
                Dim tlinea As String
                Dim campos(6) As String
                Do While Not EOF(1)
                    tlinea = LineInput(1)
                    ArchDat.Append(tlinea + "|")
                Loop
                FileClose(1)
            Catch Exception As Exception
            Finally
                FileClose(1)
            End Try
            ' An empty builder compares equal to Nothing in a Visual Basic string comparison, so
            ' an empty file stops here.
            If ArchDat.ToString = Nothing Then Exit Function
            ' Another "|" is appended before splitting. Lines "A" and "B" give "A|B||", which
            ' splits into A, B and two empty entries. The loop stops at UBound - 1, so A and B are
            ' printed followed by one blank line. A source line that contains "|" is split into
            ' separate printed lines.
            Dim carray() As String = Split(ArchDat.ToString + "|", "|")
            Dim i, j, errs As Integer, linkot As String
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            HeaderDocsPrint(isizes)
            Minu = Dfiscal.LineaDNF("   ")
            ' If the first line after the header fails, the document is closed and the port
            ' released before returning False.
            If Minu > 0 Then Dfiscal.CerrarDNF() : QUO_CerrarPuerto() : Return False
            For i = 0 To UBound(carray) - 1
                Minu = Dfiscal.LineaDNF(Left(carray(i), isizes))
                ' errs counts lines the printer rejected, but the result still depends only on
                ' CerrarDNF.
                If Minu > 0 Then
                    errs = errs + 1
                End If
            Next
            Dfiscal.LineaDNF("     ")
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a payment receipt as a non-fiscal document without the shared header. Each line pairs
    ''' a label from a new ReciboDatos with the matching value from alldata, which is cast to
    ''' ReciboDatosInlude. Optional amounts print only when their value text is not empty. The
    ''' company name and RIF close the receipt.
    ''' </summary>
    Friend Function QUO_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            Dim miRec As New ReciboDatos
            Dim InclDatos As ReciboDatosInlude = alldata
            ' The receipt number is formatted to six digits, so 45 prints as 000045 after the
            ' label.
            Dfiscal.LineaDNF(Left(miRec.reciboNro + Format(NroRecibo, "000000"), isizes))
            Dfiscal.LineaDNF(Left(miRec.nombre, isizes))
            Dfiscal.LineaDNF(Left(InclDatos.nombre, isizes))
            Dfiscal.LineaDNF(Left(miRec.rifCedula + " " + InclDatos.rifCedula, isizes))

            Dfiscal.LineaDNF(Left(miRec.concepto, isizes))
            Dfiscal.LineaDNF(Left(InclDatos.concepto, isizes))
            Dfiscal.LineaDNF(Left(miRec.fechaEmite + " " + InclDatos.fechaEmite, isizes))
            Dfiscal.LineaDNF(Left(miRec.horaEmite + " " + InclDatos.horaEmite, isizes))
            Dfiscal.LineaDNF(Left(miRec.ambitoDocumento, isizes))
            Dfiscal.LineaDNF(Left(InclDatos.ambitoDocumentos, isizes))
            Dfiscal.LineaDNF(Left(miRec.numeroDocumento, isizes))
            Dfiscal.LineaDNF(Left(InclDatos.numeroDocumento, isizes))
            Dfiscal.LineaDNF(Left(miRec.monedaDoc + " " + InclDatos.monedaDoc, isizes))
            Dfiscal.LineaDNF(Left(miRec.tasaCambioMoneda + " " + InclDatos.tasaCambioMoneda, isizes))
            If Not InclDatos.fechaInicio = "" Then
                Dfiscal.LineaDNF(Left(miRec.fechaInicio + " " + InclDatos.fechaInicio, isizes))
            End If
            If Not InclDatos.totalDeudaInicial = "" Then
                Dfiscal.LineaDNF(Left(miRec.totalDeudaInicial + " " + InclDatos.totalDeudaInicial, isizes))
            End If
            If Not InclDatos.totalPagosPrevios = "" Then
                Dfiscal.LineaDNF(Left(miRec.totalPagosPrevios + " " + InclDatos.totalPagosPrevios, isizes))
            End If
            If Not InclDatos.totalRecibo = "" Then
                Dfiscal.LineaDNF(Left(miRec.totalRecibo + " " + InclDatos.totalRecibo, isizes))
            End If
            If Not InclDatos.totalDeuda = "" Then
                Dfiscal.LineaDNF(Left(miRec.totalDeuda + " " + InclDatos.totalDeuda, isizes))
            End If
            If Not InclDatos.listadoPagosCodif = "" Then
                Dfiscal.LineaDNF(Left(miRec.titulodeMediosPagosCobros, isizes))
                ' Payments are separated by " -!>" and their fields by "|". The fields are joined
                ' with "-", leaving a trailing dash, so "Cash|10.00" becomes "Cash-10.00-".
                Dim arrPagos() As String = Split(InclDatos.listadoPagosCodif, " -!>")
                Dim i, j As Integer
                For i = 0 To UBound(arrPagos)
                    Dim detallePago() As String = Split(arrPagos(i), "|")
                    Dim LadescriP As String = ""
                    For j = 0 To UBound(detallePago)
                        LadescriP = LadescriP + detallePago(j) + "-"
                    Next
                    If Not LadescriP = "" Then
                        ' The first isizes characters print at once; the loop below prints the
                        ' rest in chunks isizes wide.
                        Dfiscal.LineaDNF(Left(LadescriP, isizes))
                        If LadescriP.Length > isizes Then
                            Dim cont, jj, errs As Integer
                            ' cont counts characters since the last chunk, and errs acts as a
                            ' print flag. Trace with isizes 10 and a 25-character text: jj runs
                            ' from 11 to 25. cont reaches 9 at jj 20, which prints characters 11
                            ' to 20. jj 25 is the last position, which prints 21 to 25. The
                            ' expression (jj-1)\isizes*isizes+1 gives the first character of the
                            ' chunk that jj falls in.
                            For jj = isizes + 1 To LadescriP.Length
                                If cont = isizes - 1 Or jj = LadescriP.Length Then
                                    errs = 1
                                    cont = 0
                                Else
                                    cont = cont + 1
                                End If
                                If errs = 1 Then
                                    Dfiscal.LineaDNF(Mid(LadescriP, ((jj - 1) \ isizes) * isizes + 1, isizes))
                                    errs = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            Dfiscal.LineaDNF(Left(miRec.totalRecibo, isizes))

            Dfiscal.LineaDNF(Left(InclDatos.totalRecibo, isizes))
            ' Company name and RIF come from shared variables and are cut to isizes.
            Dfiscal.LineaDNF(Left(NombreEmpresa.ToString + " - " + RifEmpresa.ToString, isizes))
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the exchange rate as text formatted "000000.00" with commas stripped. Under a culture
    ''' whose decimal separator is a comma, 36.5 becomes 000036,50 and then 00003650. It calls
    ''' neither QUO_Iniciopts nor QUO_CerrarPuerto, so it uses the current port state. The result is
    ''' True only when ConfigurarTasa returns 0.
    ''' </summary>
    Friend Function QUO_CambiarTasaCambioUSD(ByVal t1 As Double) As Boolean
        Dim Minu As Integer
        Dim laspruebs As String = Replace(Format(t1, "000000.00"), ",", "")
        Minu = 0
        Dim Neue As Integer = Dfiscal.ConfigurarTasa(laspruebs)
        If Neue = 0 Then Minu = Minu + 1
        If Minu > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Prints one text line between blank lines, under the shared header laid out for 42 columns.
    ''' </summary>
    Friend Function QUO_PrintText(ByVal textTest As String) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            HeaderDocsPrint(42)
            Minu = Dfiscal.LineaDNF("   ")
            ' If the first line after the header fails, the document is closed and the port
            ' released before returning False.
            If Minu > 0 Then Dfiscal.CerrarDNF() : QUO_CerrarPuerto() : Return False
            Minu = Dfiscal.LineaDNF(textTest)
            Dfiscal.LineaDNF("     ")
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            ' This Catch neither shows a message nor closes the port.
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The date loses slashes and dashes. The time loses colons and keeps four characters, so
    ''' 14:35:10 becomes 1435. Like QUO_CambiarTasaCambioUSD, it works on the current port state
    ''' without opening or closing it.
    ''' </summary>
    Friend Function QUO_CambiarFechaHora(ByVal Cfecha As String, ByVal Chora As String) As Boolean
        Cfecha = Replace(Cfecha, "/", "")
        Cfecha = Replace(Cfecha, "-", "")
        Chora = Replace(Chora.Trim, ":", "")
        Chora = Left(Chora, 4)
        Dim Minu As Integer = Dfiscal.ConfigurarFechaHora(Cfecha, Chora)
        If Minu = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function QUO_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim Minu As Integer
        Minu = 0
        Dim Neue As Integer = Dfiscal.ConfigurarLineasEncabezado(1, t1)
        Minu = Minu + 1
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasEncabezado(2, t2)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasEncabezado(3, t3)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasEncabezado(4, t4)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasEncabezado(5, t5)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasEncabezado(6, t6)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same chain as QUO_CambiarEncabezados, applied to footer lines through ConfigurarLineasCola.
    ''' </summary>
    Friend Function QUO_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim Minu As Integer
        Minu = 0
        Dim Neue As Integer = Dfiscal.ConfigurarLineasCola(1, t1)
        Minu = Minu + 1
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasCola(2, t2)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasCola(3, t3)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasCola(4, t4)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasCola(5, t5)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Neue = Dfiscal.ConfigurarLineasCola(6, t6)
            Minu = Minu + 1
        End If
        If Neue = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Builds the text for a barcode comment line: the cmd prefix followed by data shaped by
    ''' SItipCodBar. Type 0 needs numeric input and pads it to 12 digits, so 123 gives cmd followed
    ''' by 000000000123; non-numeric input yields "". Types 1 to 3 keep up to 20 characters and
    ''' types 4 and 5 up to 120. Any other type yields "", and callers skip printing an empty
    ''' result.
    ''' </summary>
    Public Function QUO_CodigoBarra(ByVal inuma As String, ByVal cmd As String) As String

        Dim PartCodeb As String = ""
        If SItipCodBar = 0 Then
            If IsNumeric(inuma) Then
                PartCodeb = cmd + Left(Format(Val(inuma), "000000000000"), 12)
            Else
                PartCodeb = ""
            End If
        ElseIf SItipCodBar = 1 Then
            PartCodeb = cmd + Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            PartCodeb = cmd + Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            PartCodeb = cmd + Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            PartCodeb = cmd + Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            PartCodeb = cmd + Left(inuma, 120)
        End If
        Return PartCodeb
    End Function
    ''' <summary>
    ''' Registers payments on an open fiscal document. When MedioP equals payment category 11, each
    ''' amount in MontosPagados is sent under its own method. Otherwise Mipago is sent as a single
    ''' payment under MedioP. MontosPagados must hold at least 11 entries.
    ''' </summary>
    Private Function QUO_MediosdePagos(ByVal MedioP As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal MontoPagado As Double) As Boolean
        Dim oProd_listados As New Prod_listados
        Dim Minu As Integer
        Dim ccpago, cerrs As Integer
        If MedioP = oProd_listados.DevCategoriaMedioPagoSTR(11) Then
            Dim i As Integer
            Dim LaSuma As Double = 0
            ' IsNumeric is always True for a Double element, so every entry is summed.
            For i = 0 To UBound(MontosPagados)
                If IsNumeric(MontosPagados(i)) Then
                    LaSuma = LaSuma + MontosPagados(i)
                End If
            Next
            ' Any shortfall against MontoPagado is added to entry 3 before sending. For example,
            ' entries summing 50 against 80 add 30 to entry 3, which is then sent under category
            ' 4.
            If LaSuma < MontoPagado Then
                Dim Lre As Double = MontoPagado - LaSuma
                MontosPagados(3) = MontosPagados(3) + Lre
            End If
            Dim LaSumax As Double = 0
            ' Each positive entry becomes one PagoCF, mapped to a category as follows: 0 to 1, 1
            ' to 2, 2 to 3, 3 to 4, 4 to 10, 5 to 6, 6 to 5, 7 to 7, 9 to 4, and 10 to 10. When a
            ' call fails, its amount is added to LaSumax.
            If MontosPagados(0) > 0 Then
                ' Amounts are formatted with DecTot decimals and have only commas removed.
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(0), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(1), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(0)
                End If
            End If
            If MontosPagados(1) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(1), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(2), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(1)
                End If
            End If
            If MontosPagados(2) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(2), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(3), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(2)
                End If
            End If
            If MontosPagados(3) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(3), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(4), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(3)
                End If
            End If
            If MontosPagados(4) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(4), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(10), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(4)
                End If
            End If
            If MontosPagados(5) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(5), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(6), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(5)
                End If
            End If
            If MontosPagados(6) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(6), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(5), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(6)
                End If
            End If
            If MontosPagados(7) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(7), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(7), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(7)
                End If
            End If
            If MontosPagados(9) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(9), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(4), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(9)
                End If
            End If
            If MontosPagados(10) > 0 Then
                Dim NewNumx As String = Replace(My_Formati(MontosPagados(10), DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(10), NewNumx, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    LaSumax = LaSumax + MontosPagados(10)
                End If
            End If
            ' If any payment failed, the failed total is sent again as a single PagoCF under
            ' category 4, and that call decides the result. With no failures the result is True.
            If cerrs > 0 And LaSumax > 0 Then
                Dim newLaSumax As String = Replace(My_Formati(LaSumax, DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, oProd_listados.DevCategoriaMedioPagoSTR(4), newLaSumax, False)
                ccpago = ccpago + 1
                If Minu > 0 Then
                    cerrs = cerrs + 1
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Else
            Dim NewNum As String = Replace(My_Formati(Mipago, DecTot, 0), ",", "")
            Minu = Dfiscal.PagoCF(1, MedioP, NewNum, False)
            If Minu > 0 Then
                Return False
            Else
                Return True
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Builds the data for an item barcode according to CodPartfis. Mode 1 is the code alone. Mode
    ''' 2 adds the quantity with commas and dots removed. Mode 3 adds the order number and item
    ''' index. Mode 4 adds a five-digit random suffix to that. Mode 5 is the code, item index and a
    ''' six-digit random suffix. Other values give "". Randomize reseeds from the clock on every
    ''' call.
    ''' </summary>
    Private Function PrepareCodeClic(ByVal ecode As String, ByVal lacant As String, ByVal elpedid As String, ByVal elitem As Integer) As String
        Dim CodePAra As String = ""
        Randomize()
        If CodPartfis = 1 Then
            CodePAra = ecode
        ElseIf CodPartfis = 2 Then
            CodePAra = ecode + Replace(Replace(lacant, ",", ""), ".", "")
        ElseIf CodPartfis = 3 Then
            CodePAra = ecode & elpedid & elitem
        ElseIf CodPartfis = 4 Then
            ' With Rnd() returning 0.5, this suffix is 05000. In mode 5 the same value gives
            ' 050000.
            Dim lae As String = Format(Val(10000 * Rnd()), "00000")
            CodePAra = ecode & elpedid & elitem & lae
        ElseIf CodPartfis = 5 Then
            Dim lae As String = Format(Val(100000 * Rnd()), "000000")
            CodePAra = ecode & elitem & lae
        End If
        Return CodePAra
    End Function
    ''' <summary>
    ''' Prints the common header: "SENIAT", then RIF, name, address and phone, each centered,
    ''' followed by a blank line. The pad is (Isizes - length) / 2 converted to Integer with
    ''' round-half-to-even. On 42 columns "SENIAT" gets 18 spaces, and a 5-character text gets 18.5,
    ''' rounded to 18. Only name, address and phone are cut to Isizes first.
    ''' </summary>
    Private Sub HeaderDocsPrint(ByVal Isizes As Integer)
        Dfiscal.LineaDNF(Space((Isizes - "SENIAT".Length) / 2) + "SENIAT")
        Dfiscal.LineaDNF(Space((Isizes - RifEmpresa.ToString.Length) / 2) + RifEmpresa.ToString)
        Dfiscal.LineaDNF(Space((Isizes - Left(NombreEmpresa.ToString, Isizes).Length) / 2) + Left(NombreEmpresa.ToString, Isizes))
        Dfiscal.LineaDNF(Space((Isizes - Left(DirEmpresa.ToString, Isizes).Length) / 2) + Left(DirEmpresa.ToString, Isizes))
        Dfiscal.LineaDNF(Space((Isizes - Left(TelEmpresa.ToString, Isizes).Length) / 2) + Left(TelEmpresa.ToString, Isizes))
        Dfiscal.LineaDNF(" ")
    End Sub
    ''' <summary>
    ''' Prints a fiscal invoice in this order: status check, AbrirCF, comment lines, one item per
    ''' grid row, coupon, global discount and surcharge, SubtotalCF, closing comments, payments, and
    ''' finally CerrarCF. Every failing step cancels the document and returns False. The port is
    ''' closed only on the success path.
    ''' </summary>
    Friend Function QUOLegal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        Dim ln, ce, ci As Double, Sumbase, Sumcdito, Sumexen, Enext As Double, ctaxx As Short
        ' Grid columns used: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name, 7
        ' warranty, 10 "#"-separated serials, 16 discount percent, and 18 and 19 lot data.
        Dim DtaLinez As DataGridView = Obji
        Dim desma As Double, ItOrD As Double, ItT As Double
        Dim Minu As Integer
        Dim sizet As Integer = 42
        QUO_Iniciopts()
        ' A reported status error cancels whatever document is pending and the invoice continues.
        ' Only PFNerror, which QUO_OpenPort may have set, stops it here.
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Threading.Thread.Sleep(1)
        If PFNerror = True Then
            QUO_CancelTR()
            Return False
        End If
        Try
            Dim Isizes As Integer = 42
            clinti = ReemP(clinti)
            ' Opens document type 0 with the client name passed through ReemP, the ID cut to 16
            ' characters, and three empty trailing fields.
            Minu = Dfiscal.AbrirCF(0, clinti, Left(ReemP(cii), 16), "", "", "")
            If Minu > 0 Then
                QUO_CancelTR()
                Return False
            End If
            Dim lanrtf As UInt32 = Dfiscal.RetornoAbrirCF.uiNumeroDocumento
            If Not diri = Nothing Then
                Minu = Dfiscal.LineaComentarioCF(Left(diri, Isizes))
                ' Long addresses use at most two 42-character comment lines; text beyond 84
                ' characters is dropped.
                If diri.Length > Isizes Then Minu = Dfiscal.LineaComentarioCF(Mid(diri, Isizes + 1, Isizes))
            End If

            Dim lacadhenas As String = ""
            If Not tili = Nothing Then lacadhenas = lacadhenas + "Tlf: " & tili & " "
            If Not OperadorDiariodeTurno = "" Then
                lacadhenas = lacadhenas + "Operador: " + OperadorDiariodeTurno
            End If
            If Not lacadhenas = "" Then
                Minu = Dfiscal.LineaComentarioCF(Left(lacadhenas, Isizes))
            End If
            Dim lacadhena As String = ""
            ' The order number takes up to 19 characters plus two spaces. The seller text is added
            ' only when longer than two characters and is cut to Isizes - 19.
            lacadhena = Left("Pedido: " & PedNum, 19) + "  "

            If vendedor.Length > 2 Then lacadhena = lacadhena + Left("Vend: " + vendedor, Isizes - 19)
            Minu = Dfiscal.LineaComentarioCF(Left(lacadhena, Isizes))
            lacadhena = ""
            ' Packages take up to 15 characters plus a space, and transport up to Isizes - 16. The
            ' line prints only when at least one of them was added.
            If Not CajasBul = Nothing Then lacadhena = Left("Bultos: " + CajasBul, 15) + " "
            If Not Transporte = "" Then lacadhena = lacadhena + Left("Transp: " + Transporte, Isizes - 16)
            If lacadhena.Length > 1 Then Minu = Dfiscal.LineaComentarioCF(Left(lacadhena, Isizes))
            If Cond_pago = True Then
                Minu = Dfiscal.LineaComentarioCF(Left("VENTA A CREDITO, Vence: " + FechaVence, Isizes))
            Else
                Minu = Dfiscal.LineaComentarioCF(Left("VENTA DE CONTADO", Isizes))
            End If
            Minu = Dfiscal.LineaComentarioCF(Left(StrDup(Isizes, "="), Isizes))
            Threading.Thread.Sleep(1)
            If PFNerror = True Then
                QUO_CancelTR()
                Return False
            End If
            Dim t_Garrin As Short = 0
            For Yu = 0 To DtaLinez.Rows.Count - 1
                ' Tax group from column 5: DevTaxNameSTR(0) through (3) give groups 0 to 3,
                ' DevTaxNameSTR(5) gives 4, and any other text, DevTaxNameSTR(4) included, gives
                ' 5.
                If DtaLinez(5, Yu).Value = DevTaxNameSTR(0) Then
                    t_Garrin = 0
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(1) Then
                    t_Garrin = 1
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(2) Then
                    t_Garrin = 2
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(3) Then
                    t_Garrin = 3
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(5) Then
                    t_Garrin = 4
                Else
                    t_Garrin = 5
                End If
                desma = 0
                If IsNumeric(DtaLinez(16, Yu).Value) Then
                    desma = DtaLinez(16, Yu).Value
                End If
                ci = DtaLinez(3, Yu).Value
                ln = (ci * DtaLinez(0, Yu).Value)
                Dim lpoduct As String = DtaLinez(2, Yu).Value
                If Fis1 Then
                    lpoduct = DtaLinez(1, Yu).Value.ToString + " " & DtaLinez(2, Yu).Value
                End If
                Dim lprodc As String = lpoduct
                Dim Descumx As Double = 0
                ' Rows with zero or negative quantity print their description only as a comment
                ' and register no item.
                If DtaLinez(0, Yu).Value <= 0 Then
                    Minu = Dfiscal.LineaComentarioCF(Left(ReemP(lprodc), sizet))
                Else
                    Dim plbasei As Double = DtaLinez(3, Yu).Value
                    ' ActualBase is quantity times unit price, formatted to DecTot decimals. The
                    ' product discount is sent later as a separate line and does not reduce this
                    ' amount.
                    Dim ActualBase As Double = My_Formati(plbasei * DtaLinez(0, Yu).Value, DecTot, 0)
                    If desma > 0 Then
                        Dim pursto1 As Double = DtaLinez(16, Yu).Value
                        Dim pursto11 As Double = My_Formati((plbasei) * pursto1 / 100, DecTot, 0)
                        Dim pursto12 As Double = My_Formati(plbasei - pursto11, DecTot, 0)
                        Dim pursto13 As Double = My_Formati(pursto12 * DtaLinez(0, Yu).Value, DecTot, 0)
                        Descumx = My_Formati(ActualBase - (pursto13), DecTot, 0)
                    End If

                    ' A quantity other than 1 puts "quantity x currency price" in front of the
                    ' description.
                    If CDbl(DtaLinez(0, Yu).Value) = 1 Then
                        lprodc = lpoduct
                    Else
                        lprodc = DtaLinez(0, Yu).Value & " x " & Mone.ToString & plbasei & " " & lpoduct
                    End If
                    lprodc = ReemP(lprodc)
                    ' Descriptions longer than 20 characters spill into comment lines so the item
                    ' line keeps 20 characters or fewer. A 50-character text prints 42 as a
                    ' comment and leaves 8. A 30-character text prints 10 and leaves the last 20.
                    If lprodc.Length > 20 Then
                        Do While lprodc.Length > 20
                            Dim NewLenn As Integer = sizet
                            If lprodc.Length < sizet + 1 Then NewLenn = lprodc.Length - 20
                            Minu = Dfiscal.LineaComentarioCF(Left(lprodc, NewLenn))
                            lprodc = Mid(lprodc, NewLenn + 1)
                        Loop
                    End If
                    ' Both separators are stripped, so a formatted 25.00 reaches ItemFactura as
                    ' 2500, digits with implied decimals.
                    Dim NewNum As String = Replace(Replace(My_Formati(ActualBase, DecTot, 0), ",", ""), ".", "")
                    Minu = Dfiscal.ItemFactura(0, Left(ReemP(lprodc), sizet), NewNum, t_Garrin)
                    If Minu > 0 Then
                        QUO_GetReadStatus()
                        QUO_CancelTR()
                        Return False
                    End If
                End If
                ' The product discount is sent as a type 2 item for ln * desma / 100 under the
                ' same tax group, with only commas removed. A 25.00 line at 10% sends 2.5
                ' formatted to DecTot decimals.
                If desma > 0 Then
                    Dim newporcentg As String = Format(desma, "0.00")
                    Dim liteme As String = Replace(My_Formati((ln * newporcentg / 100), DecTot, 0), ",", "")
                    Minu = Dfiscal.ItemFactura(2, Left(ReemP("***DESCUENTO X PRODUCTO***"), sizet), liteme, t_Garrin)
                    If Minu > 0 Then
                        QUO_CancelTR()
                        Return False
                    End If
                End If
                ' Lot, warranty and serial comment lines start with "@".
                If Fis7 And CStr(DtaLinez(18, Yu).Value) <> "" And CStr(DtaLinez(19, Yu).Value) <> "" Then
                    Dim lep As String = "Lote # " & DtaLinez(18, Yu).Value & "-" & DtaLinez(19, Yu).Value
                    Minu = Dfiscal.LineaComentarioCF("@" + Left(lep, sizet))
                End If
                If Fis2 And DtaLinez(7, Yu).Value <> Nothing Then
                    Minu = Dfiscal.LineaComentarioCF("@ Garantia: " + Left(DtaLinez(7, Yu).Value, sizet - 11))
                End If
                If Not Trim(DtaLinez(10, Yu).Value) = "" And Not PREPARAsERIAL Then
                    Dim serialx() As String = Split(DtaLinez(10, Yu).Value, "#")
                    Dim Lsr As Integer
                    ' Serials are split on "#" and the last piece is skipped. "A1#B2#" prints A1
                    ' and B2, while "A1#B2" prints only A1.
                    For Lsr = LBound(serialx) To UBound(serialx) - 1
                        Minu = Dfiscal.LineaComentarioCF("@" + Left("S/N: " + serialx(Lsr), sizet))
                        Threading.Thread.Sleep(20)
                    Next
                End If
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then
                        ' The per-item barcode uses prefix "Y", with data from PrepareCodeClic
                        ' built from code, quantity, order number and row index.
                        Dim cldbar As String = QUO_CodigoBarra(PrepareCodeClic(DtaLinez(1, Yu).Value, DtaLinez(0, Yu).Value, PedNum, Yu), "Y")
                        If Not cldbar = "" Then
                            Minu = Dfiscal.LineaComentarioCF(cldbar)
                        End If
                    End If
                End If
            Next
            If Not CuponDesc = "" Then
                Dim darrdesc() As String = Split(CuponDesc, "|")
                ' CuponDesc is "|"-separated and positions 1 and 2 are printed, so it needs at
                ' least three fields.
                Minu = Dfiscal.LineaComentarioCF("@" + Left("*** DCTO " + darrdesc(1) + " - " + darrdesc(2) + " ***", sizet))
            End If
            If prdes > 0 Then
                ' Percentages are sent as digits with two implied decimals, so 5.5 formats as
                ' 05.50 and is sent as 0550.
                Dim newporcentg As String = Replace(Replace(Format(prdes, "00.00"), ",", ""), ".", "")
                Minu = Dfiscal.DescuentoGlobal("Descuento Gral", newporcentg)
                If Minu > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim newporcentg As String = Replace(Replace(Format(prRec, "00.00"), ",", ""), ".", "")
                Minu = Dfiscal.RecargoGlobal("Recargo Gral", newporcentg)
                If Minu > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            ' A positive IGTF amount goes to SubtotalCF with commas removed; otherwise 0 is sent.
            If NmontoIGTF > 0 Then
                Dim Comisionz As String = Replace(My_Formati(NmontoIGTF, DecTot, 0), ",", "")
                Minu = Dfiscal.SubtotalCF(Comisionz)
            Else
                Minu = Dfiscal.SubtotalCF(0)
            End If
            If Minu > 0 Then
                QUO_CancelTR()
                Return False
            End If
            If Fis5 Then
                If SIcodigobarra Then
                    ' The order-level barcode uses prefix "y". Under type 0, PedNum is padded to
                    ' 12 digits.
                    Dim cldbar As String = QUO_CodigoBarra(PedNum, "y")
                    If Not cldbar = "" Then
                        Minu = Dfiscal.LineaComentarioCF(cldbar)
                    End If
                End If
            End If
            If mensajeNuevo.Length > 2 Then Minu = Dfiscal.LineaComentarioCF(Left(mensajeNuevo, Isizes))
            ' The shared dynamic message takes at most two lines of Isizes characters.
            If FisMsgDynamic.Length > 2 Then
                Minu = Dfiscal.LineaComentarioCF(Left(FisMsgDynamic.ToString, Isizes))
                If FisMsgDynamic.Length > Isizes Then Minu = Dfiscal.LineaComentarioCF(Mid(FisMsgDynamic.ToString, Isizes + 1, Isizes))
            End If
            If Fis8 Then
                Minu = Dfiscal.LineaComentarioCF(ColetillaTasaCambioFiscal(MontoApagar, 0))
            End If
            If NmontoIGTF > 0 Then
                Minu = Dfiscal.LineaComentarioCF(Left("PAGO DIVISAS IGTF 3,00% " & NmontoIGTF, Isizes))
            End If
            ' A credit sale registers one payment of Mipago1 under det_Pago. Otherwise
            ' QUO_MediosdePagos splits the payment, and its Boolean result becomes the 0 or 1 code
            ' that the check below expects.
            If Cond_pago Then
                Dim NewNum As String = Replace(My_Formati(Mipago1, DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, det_Pago, NewNum, False)
            Else
                Minu = If(QUO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar), 0, 1)

            End If
            If Minu > 0 Then
                ' After a payment failure, the document is cancelled only if the status read
                ' reports a known error.
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If

            ' A failing CerrarCF cancels the document and sets PFNerror, which sends the flow to
            ' the failure branch below.
            Minu = Dfiscal.CerrarCF()
            If Minu > 0 Then
                QUO_CancelTR()
                PFNerror = True
            End If
            If PFNerror = False Then
                QUO_CerrarPuerto()
                Return True
            Else
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' An exception cancels the document and sets PFNerror. The flag stays True until
            ' QUO_OpenPort or QUO_CancelTR clears it, so a later invoice or credit note stops at
            ' its opening check.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            QUO_CancelTR()
            PFNerror = True
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Credit-note version of QUOLegal with the same layout, item, discount and payment logic. It
    ''' opens document type 2 with the affected invoice data and registers lines through
    ''' ItemNotaCredito. It prints neither the coupon line nor the exchange-rate line controlled by
    ''' Fis8.
    ''' </summary>
    Friend Function QUOLegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim ln, ce, ci As Double, Sumbase, Sumcdito, Sumexen, Enext As Double, ctaxx As Short
        Dim DtaLinez As DataGridView = Obji
        Dim desma As Double, ItOrD As Double, ItT As Double
        Dim Minu As Integer, Sal
        Dim sizet As Integer = 42
        QUO_Iniciopts()
        ' Unlike QUOLegal, any reported status error sets PFNerror, so the credit note is
        ' cancelled and never opened.
        If QUO_GetReadStatus() Then PFNerror = True
        Threading.Thread.Sleep(10)
        If PFNerror = True Then
            QUO_CancelTR()
            Return False
        End If
        Try
            Dim Isizes As Integer = 42
            ' Empty client, ID and printer serial become "No Aplica" before AbrirCF.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' nota2, nota1 and serialprt1 are passed, in that order, as the last three AbrirCF
            ' arguments.
            Minu = Dfiscal.AbrirCF(2, ReemP(clinti), Left(ReemP(cii), 16), nota2, nota1, serialprt1)
            If Minu > 0 Then
                QUO_CancelTR()
                Return False
            End If
            Dim lanrtf As UInt32 = Dfiscal.RetornoAbrirCF.uiNumeroDocumento
            If Not diri = Nothing Then
                Minu = Dfiscal.LineaComentarioCF(Left(diri, Isizes))
                If diri.Length > Isizes Then Minu = Dfiscal.LineaComentarioCF(Mid(diri, Isizes + 1, Isizes))
            End If
            Dim lacadhenas As String = ""
            If Not tili = Nothing Then lacadhenas = lacadhenas + "Tlf: " & tili & " "
            If Not OperadorDiariodeTurno = "" Then
                lacadhenas = lacadhenas + "Operador: " + OperadorDiariodeTurno
            End If
            If Not lacadhenas = "" Then
                Minu = Dfiscal.LineaComentarioCF(Left(lacadhenas, Isizes))
            End If
            Dim lacadhena As String = ""
            lacadhena = Left("Pedido: " & PedNum, 19) + "  "

            If vendedor.Length > 2 Then lacadhena = lacadhena + Left("Vend: " + vendedor, Isizes - 19)
            Minu = Dfiscal.LineaComentarioCF(Left(lacadhena, Isizes))
            lacadhena = ""
            If Not CajasBul = Nothing Then lacadhena = Left("Bultos: " + CajasBul, 15) + " "
            If Not Transporte = "" Then lacadhena = lacadhena + Left("Transp: " + Transporte, Isizes - 16)
            If lacadhena.Length > 1 Then Minu = Dfiscal.LineaComentarioCF(Left(lacadhena, Isizes))
            If Cond_pago = True Then
                Minu = Dfiscal.LineaComentarioCF(Left("VENTA A CREDITO, Vence: " + FechaVence, Isizes))
            Else
                Minu = Dfiscal.LineaComentarioCF(Left("VENTA DE CONTADO", Isizes))
            End If
            Minu = Dfiscal.LineaComentarioCF(Left(StrDup(Isizes, "="), Isizes))
            Threading.Thread.Sleep(1)
            If PFNerror = True Then
                QUO_CancelTR()
                Return False
            End If
            Dim t_Garrin As Short = 0
            For Yu = 0 To DtaLinez.Rows.Count - 1
                ' Same tax-group mapping as the invoice: anything other than DevTaxNameSTR(0) to
                ' (3) and (5) gives 5.
                If DtaLinez(5, Yu).Value = DevTaxNameSTR(0) Then
                    t_Garrin = 0
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(1) Then
                    t_Garrin = 1
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(2) Then
                    t_Garrin = 2
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(3) Then
                    t_Garrin = 3
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(5) Then
                    t_Garrin = 4
                Else
                    t_Garrin = 5
                End If
                desma = 0
                If IsNumeric(DtaLinez(16, Yu).Value) Then
                    desma = DtaLinez(16, Yu).Value
                End If
                ci = DtaLinez(3, Yu).Value
                ln = (ci * DtaLinez(0, Yu).Value)
                Dim lpoduct As String = DtaLinez(2, Yu).Value
                If Fis1 Then
                    lpoduct = DtaLinez(1, Yu).Value.ToString + " " & DtaLinez(2, Yu).Value
                End If
                Dim lprodc As String = lpoduct

                Dim Descumx As Double = 0
                If DtaLinez(0, Yu).Value <= 0 Then
                    Minu = Dfiscal.LineaComentarioCF(Left(ReemP(lprodc), sizet))
                Else
                    Dim plbasei As Double = DtaLinez(3, Yu).Value
                    Dim ActualBase As Double = My_Formati(plbasei * DtaLinez(0, Yu).Value, DecTot, 0)
                    If desma > 0 Then
                        Dim pursto1 As Double = DtaLinez(16, Yu).Value
                        Dim pursto11 As Double = My_Formati((plbasei) * pursto1 / 100, DecTot, 0)
                        Dim pursto12 As Double = My_Formati(plbasei - pursto11, DecTot, 0)
                        Dim pursto13 As Double = My_Formati(pursto12 * DtaLinez(0, Yu).Value, DecTot, 0)
                        Descumx = My_Formati(ActualBase - (pursto13), DecTot, 0)
                    End If

                    If CDbl(DtaLinez(0, Yu).Value) = 1 Then
                        lprodc = lpoduct
                    Else
                        lprodc = DtaLinez(0, Yu).Value & " x " & Mone.ToString & plbasei & " " & lpoduct
                    End If
                    lprodc = ReemP(lprodc)
                    ' Same 20-character spill into comment lines as the invoice, so
                    ' ItemNotaCredito receives at most 20 characters of description.
                    If lprodc.Length > 20 Then
                        Do While lprodc.Length > 20
                            Dim NewLenn As Integer = sizet
                            If lprodc.Length < sizet + 1 Then NewLenn = lprodc.Length - 20
                            Minu = Dfiscal.LineaComentarioCF(Left(lprodc, NewLenn))
                            lprodc = Mid(lprodc, NewLenn + 1)
                        Loop
                    End If
                    Dim NewNum As String = Replace(Replace(My_Formati(ActualBase, DecTot, 0), ",", ""), ".", "")
                    Minu = Dfiscal.ItemNotaCredito(0, Left(ReemP(lprodc), sizet), NewNum, t_Garrin)
                    If Minu > 0 Then
                        QUO_GetReadStatus()
                        QUO_CancelTR()
                        Return False
                    End If
                End If
                If desma > 0 Then
                    Dim newporcentg As String = Format(desma, "0.00")
                    Dim liteme As String = Replace(My_Formati((ln * newporcentg / 100), DecTot, 0), ",", "")
                    ' The product discount on a credit note is also sent as a type 2 line, for ln
                    ' * desma / 100.
                    Minu = Dfiscal.ItemNotaCredito(2, Left(ReemP("***DESCUENTO X PRODUCTO***"), sizet), liteme, t_Garrin)
                    If Minu > 0 Then
                        QUO_CancelTR()
                        Return False
                    End If
                End If
                If Fis7 And CStr(DtaLinez(18, Yu).Value) <> "" And CStr(DtaLinez(19, Yu).Value) <> "" Then
                    Dim lep As String = "Lote # " & DtaLinez(18, Yu).Value & "-" & DtaLinez(19, Yu).Value
                    Minu = Dfiscal.LineaComentarioCF("@" + Left(lep, sizet))
                End If
                If Fis2 And DtaLinez(7, Yu).Value <> Nothing Then
                    Minu = Dfiscal.LineaComentarioCF("@ Garantia: " + Left(DtaLinez(7, Yu).Value, sizet - 11))
                End If
                If Not Trim(DtaLinez(10, Yu).Value) = "" And Not PREPARAsERIAL Then
                    Dim serialx() As String = Split(DtaLinez(10, Yu).Value, "#")
                    Dim Lsr As Integer
                    ' As in the invoice, the piece after the last "#" is not printed.
                    For Lsr = LBound(serialx) To UBound(serialx) - 1
                        Minu = Dfiscal.LineaComentarioCF("@" + Left("S/N: " + serialx(Lsr), sizet))
                        Threading.Thread.Sleep(20)
                    Next
                End If
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then
                        Dim cldbar As String = QUO_CodigoBarra(PrepareCodeClic(DtaLinez(1, Yu).Value, DtaLinez(0, Yu).Value, PedNum, Yu), "Y")
                        If Not cldbar = "" Then
                            Minu = Dfiscal.LineaComentarioCF(cldbar)
                        End If
                    End If
                End If
            Next
            If prdes > 0 Then
                Dim newporcentg As String = Replace(Replace(Format(prdes, "00.00"), ",", ""), ".", "")
                Minu = Dfiscal.DescuentoGlobal("Descuento Gral", newporcentg)
                If Minu > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim newporcentg As String = Replace(Replace(Format(prRec, "00.00"), ",", ""), ".", "")
                Minu = Dfiscal.RecargoGlobal("Recargo Gral", newporcentg)
                If Minu > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            If NmontoIGTF > 0 Then
                Dim Comisionz As String = Replace(My_Formati(NmontoIGTF, DecTot, 0), ",", "")
                Minu = Dfiscal.SubtotalCF(Comisionz)
            Else
                Minu = Dfiscal.SubtotalCF(0)
            End If
            If Minu > 0 Then
                QUO_CancelTR()
                Return False
            End If
            If Fis5 Then
                If SIcodigobarra Then
                    Dim cldbar As String = QUO_CodigoBarra(PedNum, "y")
                    If Not cldbar = "" Then
                        Minu = Dfiscal.LineaComentarioCF(cldbar)
                    End If
                End If
            End If
            If mensajeNuevo.Length > 2 Then Minu = Dfiscal.LineaComentarioCF(Left(mensajeNuevo, Isizes))
            If FisMsgDynamic.Length > 2 Then
                Minu = Dfiscal.LineaComentarioCF(Left(FisMsgDynamic.ToString, Isizes))
                If FisMsgDynamic.Length > Isizes Then Minu = Dfiscal.LineaComentarioCF(Mid(FisMsgDynamic.ToString, Isizes + 1, Isizes))
            End If
            If NmontoIGTF > 0 Then
                Minu = Dfiscal.LineaComentarioCF(Left("PAGO DIVISAS IGTF 3,00% " & NmontoIGTF, Isizes))
            End If
            If Cond_pago Then
                Dim NewNum As String = Replace(My_Formati(Mipago1, DecTot, 0), ",", "")
                Minu = Dfiscal.PagoCF(1, det_Pago, NewNum, False)
            Else
                Minu = If(QUO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar), 0, 1)
            End If
            If Minu > 0 Then
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If
            ' As in QUOLegal, a failing CerrarCF leads to PFNerror and to the failure branch.
            Minu = Dfiscal.CerrarCF()
            If Minu > 0 Then
                QUO_CancelTR()
                PFNerror = True
            End If
            If PFNerror = False Then
                QUO_CerrarPuerto()
                Return True
            Else
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            QUO_CancelTR()
            PFNerror = True
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Prints a non-fiscal copy of an issued document: header, "COPIA", client data, terms, a title
    ''' chosen by itipo, item lines, totals and the payment text. itipo 0 means invoice, 1 credit
    ''' note, and any other value debit note. Bases b1 to b3, taxes i1 to i3, exempt total be,
    ''' subtotal and total are printed exactly as passed; only line prices are computed from the
    ''' grid.
    ''' </summary>
    Friend Function QUO_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        QUO_Iniciopts()
        Dim DtaLinez As DataGridView = Obji
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            Dim ln, ce, ci As Double, Sumbase, Sumcdito, Sumexen, Enext As Double, ctaxx As Short
            Dim desma As Double, ItOrD As Double, ItT As Double
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            HeaderDocsPrint(isizes)
            Minu = Dfiscal.LineaDNF("COPIA")
            ' If the first line after the header fails, the document is closed and the port
            ' released before returning False.
            If Minu > 0 Then Dfiscal.CerrarDNF() : QUO_CerrarPuerto() : Return False
            If Not clinti = Nothing Then Dfiscal.LineaDNF("CLIENTE: " + Left(clinti, isizes - 9))
            ' A second client line holds the next isizes characters in upper case.
            If Not clinti = Nothing AndAlso clinti.Length > isizes - 9 Then Dfiscal.LineaDNF(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            If Not cii = Nothing Then Dfiscal.LineaDNF(Left(IDpais.ToString & ": " & cii, isizes))
            If Not diri = Nothing Then Dfiscal.LineaDNF(Left(diri, isizes))
            If Not diri = Nothing AndAlso diri.Length > isizes Then Dfiscal.LineaDNF(Mid(diri, isizes + 1, isizes))
            If Not tili = Nothing Then Dfiscal.LineaDNF(Left("Tlf: " & tili, isizes))
            Dim lacadhena As String = ""
            lacadhena = Left("Pedido: " & PedNum, 19) + "  "
            If vendedor.Length > 2 Then lacadhena = lacadhena + Left("Vend: " + vendedor, isizes - 21)
            Dfiscal.LineaDNF(lacadhena)
            lacadhena = ""
            If Not CajasBul = Nothing Then lacadhena = Left("Bultos: " + CajasBul, 15) + "  "
            If Not Transporte = "" Then lacadhena = lacadhena + Left("Transp: " + Transporte, isizes - 17)
            If lacadhena.Length > 1 Then Dfiscal.LineaDNF(lacadhena)

            If Cond_pago = True Then
                Dfiscal.LineaDNF(Left("VENTA A CREDITO, Vence: " + FechaVence, isizes))
            Else
                Dfiscal.LineaDNF("VENTA DE CONTADO")
            End If

            If itipo = 0 Then
                ' "FACTURA: " is 9 characters, followed by isizes-17 spaces and an 8-digit number,
                ' for exactly isizes. The note titles are 16 characters with isizes-24 spaces,
                ' giving the same total.
                Dfiscal.LineaDNF("FACTURA: " + Space(isizes - 17) + Format(nrft, "00000000"))
                Dfiscal.LineaDNF("FECHA: " + FechaEmite)
            ElseIf itipo = 1 Then
                Dfiscal.LineaDNF("NOTA DE CREDITO " + Space(isizes - 24) + Format(nrft, "00000000"))
                Dfiscal.LineaDNF("FECHA: " + FechaEmite)
                ' Above 77 columns the affected-invoice data fits on one line; narrower paper uses
                ' three.
                If isizes > 77 Then
                    Dfiscal.LineaDNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    Dfiscal.LineaDNF(Left("FACTURA AFECTADA: " + nota1, isizes))
                    Dfiscal.LineaDNF(Left("DE FECHA: " + nota2, isizes))
                    Dfiscal.LineaDNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            Else
                Dfiscal.LineaDNF("NOTA DE DEBITO: " + Space(isizes - 24) + Format(nrft, "00000000"))
                Dfiscal.LineaDNF("FECHA: " + FechaEmite)
                If isizes > 77 Then
                    Dfiscal.LineaDNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    Dfiscal.LineaDNF(Left("FACTURA AFECTADA: " + nota1, isizes))
                    Dfiscal.LineaDNF(Left("DE FECHA: " + nota2, isizes))
                    Dfiscal.LineaDNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            For Yu = 0 To DtaLinez.Rows.Count - 1
                Dim ctax As String
                ' ctax becomes a rate from Iva1 to Iva3, "0%" for DevTaxNameSTR(4), "P" for (5),
                ' and "(E)" for exempt or unmatched names. Only the "(E)" or "(G)" flag derived
                ' from it is printed.
                If DtaLinez(5, Yu).Value = DevTaxNameSTR(0) Then
                    ctax = "(E)"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(1) Then
                    ctax = Iva1 & "%"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(2) Then
                    ctax = Iva2 & "%"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(3) Then
                    ctax = Iva3 & "%"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(4) Then
                    ctax = 0 & "%"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(5) Then
                    ctax = "P"
                Else
                    ctax = "(E)"
                End If
                desma = 0
                If IsNumeric(DtaLinez(16, Yu).Value) Then
                    desma = DtaLinez(16, Yu).Value
                End If
                ' The unit price is net of the product discount, so 10.00 at 15% gives 8.50. The
                ' line total is that price times the quantity.
                ci = DtaLinez(3, Yu).Value - (DtaLinez(3, Yu).Value * desma / 100)
                ln = (ci * DtaLinez(0, Yu).Value)
                Dim lpoduct As String = DtaLinez(2, Yu).Value
                If Fis1 Then lpoduct = DtaLinez(1, Yu).Value.ToString + "-" & DtaLinez(2, Yu).Value
                Dim GorE As String = "(G)"
                If ctax = "(E)" Then GorE = "(E)"
                If DtaLinez(0, Yu).Value <= 0 Then

                    Dfiscal.LineaDNF(Left(lpoduct, isizes))
                Else
                    If isizes > 77 Then
                        ' Wide layout: quantity right-aligned in 9, one space, description in
                        ' isizes-44, space, flag, space, then unit price and line amount in 14
                        ' each separated by a space. 9+1+(isizes-44)+1+3+1+14+1+14 equals isizes.
                        Dfiscal.LineaDNF(Right(Space(9) + My_Formati(DtaLinez(0, Yu).Value, 3, 0), 9) + " " + Left(lpoduct.ToUpper & Space(isizes - 44), isizes - 44) + " " + GorE + " " + Right(Space(14) + Format(ci, "#,##0.00"), 14) + " " + Right(Space(14) + Format(ln, "#,##0.00"), 14))
                    Else
                        If DtaLinez(0, Yu).Value = 1 Then
                            ' Narrow layout: description in isizes-22, space, 3-character flag,
                            ' space, and a 17-character amount, totalling isizes. Quantities other
                            ' than 1 get an extra "quantity x price" line above.
                            Dfiscal.LineaDNF(Left(lpoduct + Space(isizes), isizes - 22) + " " + GorE + " " + Right(Space(17) + Mone.ToString + Format(ci, "#,##0.00"), 17))
                        Else
                            Dfiscal.LineaDNF(My_Formati(DtaLinez(0, Yu).Value, 3, 0) + " x " + Mone.ToString + Format(ci, "#,##0.00"))
                            Dfiscal.LineaDNF(Left(lpoduct + Space(isizes), isizes - 22) + " " + GorE + " " + Right(Space(17) + Mone.ToString + Format(ln, "#,##0.00"), 17))
                        End If
                    End If
                End If
                If Fis7 And CStr(DtaLinez(18, Yu).Value) <> "" And CStr(DtaLinez(19, Yu).Value) <> "" Then
                    Dim lep As String = "Lote # " & DtaLinez(18, Yu).Value & "-" & DtaLinez(19, Yu).Value
                    Dfiscal.LineaDNF(Left(lep, isizes))
                End If
                If Fis2 And DtaLinez(7, Yu).Value <> Nothing Then
                    Dfiscal.LineaDNF("Garantia: " + Left(DtaLinez(7, Yu).Value, isizes - 10))
                End If
                If desma > 0 Then
                    Dfiscal.LineaDNF("Descuento en Producto " & desma & "% ")
                End If
                If Not Trim(DtaLinez(10, Yu).Value) = "" And Not PREPARAsERIAL Then
                    Dim serialx() As String = Split(DtaLinez(10, Yu).Value, "#")
                    Dim Lsr As Integer
                    ' Here every piece after splitting on "#" is printed, including the last.
                    For Lsr = LBound(serialx) To UBound(serialx)
                        Dfiscal.LineaDNF(Left("S/N: " & serialx(Lsr), isizes))
                    Next
                End If
            Next
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' Total rows use the same label/amount layout as QUO_Operador: isizes-18 characters, a
            ' space and 17 characters.
            Dfiscal.LineaDNF(Left("SUBTTL " + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(SubTotal, "#,##0.00"), 17))
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If prdes > 0 Then
                Dim newporcentg As String = Format(prdes, "00.00")
                Dfiscal.LineaDNF(Left("DESCUENTO " + newporcentg + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim newporcentg As String = Format(prRec, "00.00")
                Dfiscal.LineaDNF(Left("RECARGO " + newporcentg + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            If be > 0 Then Dfiscal.LineaDNF(Left("TOTAL EXENTO " + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(be, "#,##0.00"), 17))
            If b1 > 0 Then
                Dfiscal.LineaDNF(Left("BI G (" + Format(Iva1, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b1, "#,##0.00"), 17))
                Dfiscal.LineaDNF(Left("IVA G (" + Format(Iva1, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                Dfiscal.LineaDNF(Left("BI G (" + Format(Iva2, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b2, "#,##0.00"), 17))
                Dfiscal.LineaDNF(Left("IVA G (" + Format(Iva2, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                Dfiscal.LineaDNF(Left("BI G (" + Format(Iva3, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b3, "#,##0.00"), 17))
                Dfiscal.LineaDNF(Left("IVA G (" + Format(Iva3, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i3, "#,##0.00"), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' The TOTAL row uses isizes-19 characters plus two spaces before the 17-character
            ' amount, still summing to isizes.
            Dfiscal.LineaDNF(Left("TOTAL " + Space(isizes), isizes - 19) + "  " + Right(Space(17) + Mone.ToString + Format(MontoApagar, "#,##0.00"), 17))
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If Cond_pago Then
                Dfiscal.LineaDNF("VENTA CREDITO")
            Else
                ' For cash sales the payment description det_Pago is printed in upper case.
                Dfiscal.LineaDNF(det_Pago.ToUpper)
            End If
            Dfiscal.LineaDNF(mensajeNuevo)
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a coupon from Detmon, a "|"-separated list with at least eight fields. Field 0 is the
    ''' invoice number, 1 the purchase amount, 2 the client, 3 the ID, 4 the address, 5 the phone, 6
    ''' the invoice date and 7 the printer serial. A Nothing Detmon yields False through Exit
    ''' Function after the status check.
    ''' </summary>
    Friend Function QUO_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        If Detmon = Nothing Then Exit Function
        Try
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            HeaderDocsPrint(isizes)
            Dim arrlinhe() As String = Split(Detmon, "|")
            Minu = Dfiscal.LineaDNF("   ")
            ' If the first line after the header fails, the document is closed and the port
            ' released before returning False.
            If Minu > 0 Then Dfiscal.CerrarDNF() : QUO_CerrarPuerto() : Return False
            Dfiscal.LineaDNF("CUPON")
            Dfiscal.LineaDNF(Left("CLIENTE: " + arrlinhe(2), isizes))
            Dfiscal.LineaDNF(Left(IDpais.ToString + ": " + arrlinhe(3), isizes))
            Dfiscal.LineaDNF(Left("Dirección: " + arrlinhe(4), isizes))
            Dfiscal.LineaDNF(Left("Teléfono: " + arrlinhe(5), isizes))
            Dfiscal.LineaDNF(Left("FACTURA: " + arrlinhe(0) + " de Fecha: " + arrlinhe(6), isizes))
            ' The printer serial line appears only when field 7 is not empty.
            If Not arrlinhe(7) = "" Then Dfiscal.LineaDNF(Left("SERIAL IMPRESORA FISCAL: " + arrlinhe(7), isizes))
            Dfiscal.LineaDNF(Left("Monto de la Compra: " + Mone.ToString + " " + My_Formati(arrlinhe(1), DecTot, 1), isizes))
            Dfiscal.LineaDNF("     ")
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints an order as a non-fiscal document: npedido as the number, n2 as the ID, n3 as the
    ''' client, the station name from YoSoy, and the operator when set. Item lines use the same
    ''' layouts as QUO_CopiaFull. Subtotal, bases, taxes and total are printed as passed in.
    ''' </summary>
    Friend Function QUO_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Dim DtaLinez As DataGridView = Obji
        Try
            Dim ln, ce, ci As Double, Sumbase, Sumcdito, Sumexen, Enext As Double, ctaxx As Short
            Dim desma As Double, ItOrD As Double, ItT As Double
            Dim Minu As Integer
            Minu = Dfiscal.AbrirDNF()
            HeaderDocsPrint(isizes)
            Minu = Dfiscal.LineaDNF("PEDIDO #: " + npedido)
            ' If the order-number line fails, the document is closed and the port released before
            ' returning False.
            If Minu > 0 Then Dfiscal.CerrarDNF() : QUO_CerrarPuerto() : Return False
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dfiscal.LineaDNF(Left(IDpais.ToString + ": " + n2, isizes))
            Dfiscal.LineaDNF(Left("CLIENTE: " + n3, isizes))
            Dfiscal.LineaDNF("EQUIPO: " + YoSoy)
            If Not OperadorDiariodeTurno = Nothing Then Dfiscal.LineaDNF("OPERADOR DE CAJA: " + OperadorDiariodeTurno)
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' "Descrip..." fills 10 characters, and "Precio" is right-aligned in the remaining
            ' isizes-10 characters.
            Dfiscal.LineaDNF(Left("Descrip...", 10) + Right(Space(isizes - 10) + "Precio", isizes - 10))

            For Yu = 0 To DtaLinez.Rows.Count - 1
                Dim ctax As String
                ' Unlike QUO_CopiaFull, DevTaxNameSTR(5) has no branch here and gets "(E)".
                If DtaLinez(5, Yu).Value = DevTaxNameSTR(0) Then
                    ctax = "(E)"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(1) Then
                    ctax = Iva1 & "%"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(2) Then
                    ctax = Iva2 & "%"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(3) Then
                    ctax = Iva3 & "%"
                ElseIf DtaLinez(5, Yu).Value = DevTaxNameSTR(4) Then
                    ctax = 0 & "%"
                Else
                    ctax = "(E)"
                End If
                desma = 0
                If IsNumeric(DtaLinez(16, Yu).Value) Then
                    desma = DtaLinez(16, Yu).Value
                End If
                ' The net unit price and line total are computed as in QUO_CopiaFull.
                ci = DtaLinez(3, Yu).Value - (DtaLinez(3, Yu).Value * desma / 100)
                ln = (ci * DtaLinez(0, Yu).Value)
                Dim lpoduct As String = DtaLinez(2, Yu).Value
                If Fis1 Then lpoduct = DtaLinez(1, Yu).Value.ToString + "-" & DtaLinez(2, Yu).Value
                Dim GorE As String = "(G)"
                If ctax = "(E)" Then GorE = "(E)"
                If DtaLinez(0, Yu).Value <= 0 Then
                    Dfiscal.LineaDNF(Left(lpoduct, isizes))
                Else
                    If isizes > 77 Then
                        Dfiscal.LineaDNF(Right(Space(9) + My_Formati(DtaLinez(0, Yu).Value, 3, 0), 9) + " " + Left(lpoduct.ToUpper & Space(isizes - 44), isizes - 44) + " " + GorE + " " + Right(Space(14) + Format(ci, "#,##0.00"), 14) + " " + Right(Space(14) + Format(ln, "#,##0.00"), 14))
                    Else
                        If DtaLinez(0, Yu).Value = 1 Then
                            Dfiscal.LineaDNF(Left(lpoduct + Space(isizes), isizes - 22) + " " + GorE + " " + Right(Space(17) + Mone.ToString + Format(ci, "#,##0.00"), 17))
                        Else
                            Dfiscal.LineaDNF(My_Formati(DtaLinez(0, Yu).Value, 3, 0) + " x " + Mone.ToString + Format(ci, "#,##0.00"))
                            Dfiscal.LineaDNF(Left(lpoduct + Space(isizes), isizes - 22) + " " + GorE + " " + Right(Space(17) + Mone.ToString + Format(ln, "#,##0.00"), 17))
                        End If
                    End If
                End If
                If desma > 0 Then
                    Dfiscal.LineaDNF("Descuento en Producto " & desma & "% ")
                End If
            Next
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dfiscal.LineaDNF(Left("SUBTTL " + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(SubTotal, "#,##0.00"), 17))
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If prdes > 0 Then
                Dim newporcentg As String = Format(prdes, "00.00")
                Dfiscal.LineaDNF(Left("DESCUENTO " + newporcentg + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim newporcentg As String = Format(prRec, "00.00")
                Dfiscal.LineaDNF(Left("RECARGO " + newporcentg + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            If be > 0 Then Dfiscal.LineaDNF(Left("TOTAL EXENTO " + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(be, "#,##0.00"), 17))
            If b1 > 0 Then
                Dfiscal.LineaDNF(Left("BI G (" + Format(Iva1, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b1, "#,##0.00"), 17))
                Dfiscal.LineaDNF(Left("IVA G (" + Format(Iva1, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                Dfiscal.LineaDNF(Left("BI G (" + Format(Iva2, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b2, "#,##0.00"), 17))
                Dfiscal.LineaDNF(Left("IVA G (" + Format(Iva2, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                Dfiscal.LineaDNF(Left("BI G (" + Format(Iva3, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b3, "#,##0.00"), 17))
                Dfiscal.LineaDNF(Left("IVA G (" + Format(Iva3, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i3, "#,##0.00"), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dim newp1B As String = ""
            Dfiscal.LineaDNF(newp1B + Left("TOTAL " + Space(isizes), isizes - 19) + "  " + Right(Space(17) + Mone.ToString + Format(TotalDoc, "#,##0.00"), 17))
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Minu = Dfiscal.CerrarDNF()
            Dim Sal As Boolean = False
            If Minu > 0 Then
                QUO_GetReadStatus()
                Sal = False
            Else
                Sal = True
            End If
            QUO_CerrarPuerto()
            Return Sal
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
End Class
