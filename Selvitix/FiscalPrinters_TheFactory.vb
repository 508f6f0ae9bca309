' Drives a fiscal printer through the TfhkaNet library object Impr_thfka, covering raw commands, X
' and Z closings, report ranges, customer display text, payment-method setup and reading counters.
' Almost every public entry point follows the same bracket: BIO_Iniciopts opens the port unless
' KeepPortFPOpen is set, the work is done, and BIO_Closeport closes it again under the same flag.
' Raw commands go through SendCmdToLast, which retries once after a failed send. After that
' failure it reads the printer status, and BIO_StatusErroR turns the error code into a message box
' and a blocking/non-blocking answer. Counters read from the printer are written into shared
' buffers such as Pfdate, NControlft and lAZz, which BIO_fechaPrinter later checks against the
' program date.
Imports TfhkaNet.IF.VE
Imports TfhkaNet.IF
Imports System.IO.Ports

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Amount added to the printer's daily sales total before comparing it with the configured
    ''' limit in BIO_LeerTotalventas.
    ''' </summary>
    Private TotalWorkBs As Double
    Private IdBsFormat As String = "00000000.00"
    Private SItamPapel As Integer
    Private VlFlag21 As Integer
    Private VlFlag50 As Integer


    ''' <summary>
    ''' Sends one command through SendCmdFel and returns its text reply. It waits ntempMiliSec after
    ''' the call and before closing the port, so the printer finishes before the port is released.
    ''' </summary>
    Friend Function SendCmdPFPasarela(ByVal cmdStr As String, Optional ntempMiliSec As Integer = 50) As String
        BIO_Iniciopts()
        SendCmdPFPasarela = Impr_thfka.SendCmdFel(cmdStr)
        Threading.Thread.Sleep(ntempMiliSec)
        BIO_Closeport()
    End Function

    ''' <summary>
    ''' Sends a command at most twice. If the first send fails it waits five pauses (250 ms with the
    ''' default), reads the status, sends once more, and returns False if that also fails. A
    ''' successful send waits one pause and returns True.
    ''' </summary>
    Private Function SendCmdToLast(ByVal cmdStr As String, Optional ntempMiliSec As Integer = 50) As Boolean
        Dim vlclingLl As Boolean = False
        Dim vlclingTime As Integer = 0
        Dim nticknn As Byte = 0
10:
        ' nticknn counts send attempts. It is 1 on the first pass and 2 on the retry, and that
        ' value decides between retrying and giving up.
        nticknn += 1
        vlclingLl = Impr_thfka.SendCmd(cmdStr)
20:
        Threading.Thread.Sleep(ntempMiliSec)
        vlclingTime += 1
        ' The loop only sleeps and does not resend. It leaves after one pause on success, or after
        ' the fifth pause on failure.
        If vlclingTime >= 5 Or vlclingLl = True Then GoTo 30
        GoTo 20
30:
        If vlclingTime >= 5 And vlclingLl = False Then
            vlclingTime = 0
            ' Shows any printer error to the user before the single retry. The boolean it returns
            ' is not used here.
            BIO_GetReadStatus()
            If nticknn = 1 Then
                GoTo 10
            Else
                SendCmdToLast = False
                Exit Function
            End If
        Else
            SendCmdToLast = vlclingLl
        End If
    End Function


    ''' <summary>
    ''' Opens the printer port and leaves PFNerror True only if two open attempts both fail. Any
    ''' port already open is closed first so OpenFpCtrl starts clean.
    ''' </summary>
    Private Sub BIO_OpenPort()
        Dim PuertoABuscar As String
        PFNerror = False
        PuertoABuscar = PFpuerto.ToString
        ' The "IP" setting is opened as COM9.
        If PFpuerto.ToString = "IP" Then PuertoABuscar = "COM9"
        If Impr_thfka.StatusPort Then Impr_thfka.CloseFpCtrl()
        Dim BIOkpuerto As Boolean
        BIOkpuerto = Impr_thfka.OpenFpCtrl(PuertoABuscar)
        If BIOkpuerto = False Then
            Impr_thfka.CloseFpCtrl()
            BIOkpuerto = Impr_thfka.OpenFpCtrl(PuertoABuscar)
            If BIOkpuerto = False Then PFNerror = True
        End If
    End Sub

    ''' <summary>
    ''' Callers pair this with BIO_Iniciopts, so a session kept open with KeepPortFPOpen survives
    ''' the many open/close brackets in this class.
    ''' </summary>
    Friend Sub BIO_Closeport()
        If KeepPortFPOpen = False Then Impr_thfka.CloseFpCtrl()
    End Sub

    ''' <summary>
    ''' Forces a real close and reopen even when KeepPortFPOpen is set, by clearing the flag for the
    ''' duration. BIO_OpenPort and BIO_LeerFlagsAll run on the fresh port, then the caller's flag is
    ''' restored.
    ''' </summary>
    Friend Sub BIO_IniciarPuertosInForze()
        Dim TMPkeepPort As Boolean = KeepPortFPOpen
        KeepPortFPOpen = False
        BIO_Closeport()
        BIO_OpenPort()
        BIO_LeerFlagsAll()
        KeepPortFPOpen = TMPkeepPort
    End Sub

    Friend Sub BIO_Iniciopts()
        If KeepPortFPOpen = False Then BIO_OpenPort()
    End Sub

    Friend Function BIO_CheckPrinter() As Boolean
        BIO_Iniciopts()
        BIO_CheckPrinter = Impr_thfka.CheckFPrinter()
        BIO_Closeport()
    End Function

    Friend Function BIO_CheckDrawer() As Boolean
        BIO_Iniciopts()
        BIO_CheckDrawer = Impr_thfka.CheckDrawer()
        BIO_Closeport()
    End Function

    ''' <summary>
    ''' Reads the printer status and returns True when BIO_StatusErroR classifies the code as
    ''' blocking. It assumes the port is already open; SendCmdToLast and the error handlers call it
    ''' inside their own open/close bracket.
    ''' </summary>
    Friend Function BIO_GetReadStatus() As Boolean
        Dim Impr_thfka_mstatus As PrinterStatus = Impr_thfka.GetPrinterStatus
        Threading.Thread.Sleep(20)
        Return BIO_StatusErroR(CStr(Impr_thfka_mstatus.PrinterErrorCode))
    End Function



    ''' <summary>
    ''' Thin wrapper that opens the port, sends one raw command with the retry logic, and closes the
    ''' port.
    ''' </summary>
    Friend Function BIO_Enviar(ByVal loct As String) As Boolean
        BIO_Iniciopts()
        Dim kcmdoK As Boolean = SendCmdToLast(loct, 50)
        BIO_Closeport()
        If kcmdoK = True Then
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' opt 1 sends "a" and opt 3 sends "b". opt 2 sends "PI" plus up to 50 characters of the first
    ''' line. opt 4 sends two lines, each padded or cut to exactly 20 characters, with prefixes "cU"
    ''' and "cL". Any other opt sends an empty command.
    ''' </summary>
    Friend Function BIO_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional opt As Integer = 4) As Boolean 'modo=4 prende modo=1 borra modo=2 mIniciamensaje modo3 Mensaje Final. limpia todo
        Dim str1, str2 As String
        Dim enviado As Boolean
        str1 = ""
        str2 = ""
        If opt = 1 Then str1 = "a"
        If opt = 2 Then str1 = "PI" & Left(linea1str, 50)
        If opt = 3 Then str1 = "b"
        If opt = 4 Then
            str1 = "cU" & Left(linea1str & Space(20), 20)
            str2 = "cL" & Left(Linea2str & Space(20), 20)
        End If
        Try
            BIO_Iniciopts()
            enviado = SendCmdToLast(str1, 50)
            Threading.Thread.Sleep(50)
            ' The second display line is sent only if the first one was accepted, so a failure
            ' never leaves just the lower line updated.
            If enviado = True And str2 <> "" Then
                enviado = SendCmdToLast(str2, 50)
            End If
            BIO_Closeport()
            Return enviado
        Catch ex As Exception
            BIO_Closeport()
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reads the printer's S1 data into the shared buffers and predicts the next document numbers.
    ''' hp22 is 0 for invoice, 1 for credit note, and anything else for debit note. On any failure
    ''' it shows a message and sets PFNerror.
    ''' </summary>
    Friend Sub BIO_func(ByVal hp22 As Short)

        BIO_Iniciopts()

        Try
            Dim lastInvoices As S1PrinterData = Impr_thfka.GetS1PrinterData()
            Threading.Thread.Sleep(50)
            Pfdate.Length = 0
            ' Takes the first 10 characters of the date text and strips slashes, so a dd/MM/yyyy
            ' culture yields ddMMyyyy. BIO_fechaPrinter compares that form with the program date.
            Pfdate.Append(Replace(Left(CStr(lastInvoices.CurrentPrinterDateTime.Date), 10), "/", ""))
            pftime.Length = 0
            pftime.Append(lastInvoices.CurrentPrinterDateTime.TimeOfDay)
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(lastInvoices.RegisteredMachineNumber)
            FraudeRif.Length = 0
            FraudeRif.Append(lastInvoices.RIF.ToUpper)
            If hp22 = 0 Then
                ' Val drops leading zeros, so a last invoice of "00000123" becomes "124". The
                ' chosen number is also copied into NControlft.
                NFacturaGeneral = CStr(Val(lastInvoices.LastInvoiceNumber) + 1)
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = CStr(Val(lastInvoices.LastCreditNoteNumber) + 1)
                NControlft = NCreditoGeneral
            Else
                NDebitogeneral = CStr(Val(lastInvoices.LastDebitNoteNumber) + 1)
                NControlft = NDebitogeneral
            End If
            ' The next daily closure number is the printer's counter plus one.
            lAZz = CStr(Val(lastInvoices.DailyClosureCounter) + 1)
            BIO_Closeport()
        Catch ex As Exception
            BIO_Closeport()
            MsgBox("No hay comunicación con la impresora Fiscal", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
        End Try
    End Sub

    ''' <summary>
    ''' Builds a one-line summary of the last invoice and credit note numbers, or returns an empty
    ''' string if reading fails. Only the invoice number goes through Val, so only it loses leading
    ''' zeros.
    ''' </summary>
    Friend Function BIO_Secnumbers() As String
        Try
            BIO_Iniciopts()
            Dim lastInvoices As S1PrinterData = Impr_thfka.GetS1PrinterData()
            Threading.Thread.Sleep(50)
            Dim lfkdoc As String = CStr(Val(lastInvoices.LastInvoiceNumber))
            Dim lfkNC As String = CStr(lastInvoices.LastCreditNoteNumber)
            Dim nCOMPl As String = "Documento FCT: " & lfkdoc & ", Documento NCD: " & lfkNC
            BIO_Closeport()
            Return nCOMPl
        Catch ex As Exception
            BIO_Closeport()
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Returns True only when Pfdate, filled by BIO_func, equals the program date with "/" and "-"
    ''' removed. It also refreshes Hoyes and AhoraEs.
    ''' </summary>
    Friend Function BIO_fechaPrinter() As Boolean
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(Main.LblFecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        Dim fechaImpresora As String
        fechaImpresora = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)
        If Pfdate.ToString <> Hoyes.ToString Then
            ' fechaImpresora starts with "//" only when Pfdate is empty, meaning the printer was
            ' never read. That case is reported as a connection problem rather than a date
            ' mismatch.
            If Left(fechaImpresora, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" & vbNewLine & "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación " & Pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbNewLine & "Impresora fiscal: " & fechaImpresora & vbNewLine & "Fecha de Programa: " & Main.LblFecaja.Text & vbNewLine & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha " & Pfdate.ToString)
            End If
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' With an empty cmdoRDEN the library prints a Z report range by closure number. Otherwise a
    ''' raw command is built from the two numbers. Any exception ends with a status read and False.
    ''' </summary>
    Public Function BIO_Report_NuZetaMF(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        BIO_Iniciopts()
        If cmdoRDEN = "" Then
            Try
                Impr_thfka.PrintZReport(CInt(Val(zeta1)), CInt(Val(zeta2)))
                BIO_Closeport()
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                BIO_Closeport()
                Return False
            End Try
        End If
        zeta1 = Format(Val(zeta1), "0000")
        zeta2 = Format(Val(zeta2), "0000")
        Try
            ' Each number is formatted to four digits after "00". For example, zeta1 "5" and zeta2
            ' "12" append "000005000012" to cmdoRDEN.
            Dim lenCmd As String = cmdoRDEN & "00" & zeta1 & "00" & zeta2
            Dim nOK As Boolean = SendCmdToLast(lenCmd, 50)
            BIO_Closeport()
            If nOK = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            BIO_GetReadStatus()
            BIO_Closeport()
        End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Same two paths as BIO_Report_NuZetaMF, but the range is given by dates. The library path
    ''' converts the texts with EformatTime and CDate.
    ''' </summary>
    Friend Function BIO_Report_FechasMF(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
        BIO_Iniciopts()
        If cmdoRDEN = "" Then
            Dim lfecha1dt As Date = CDate(EformatTime(lFEcHA1))
            Dim lfecha2dt As Date = CDate(EformatTime(lFEcHA2))
            Try
                Impr_thfka.PrintZReport(lfecha1dt, lfecha2dt)
                BIO_Closeport()
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                BIO_Closeport()
                Return False
            End Try
        End If
        lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
        lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
        ' After removing "/", the two characters at positions 5 and 6 are dropped. For dd/mm/yyyy
        ' input this keeps day, month and the last two year digits.
        lFEcHA1 = lFEcHA1.Remove(4, 2)
        lFEcHA2 = lFEcHA2.Remove(4, 2)
        Try
            Dim lenCmd As String = cmdoRDEN & lFEcHA1 & lFEcHA2
            Dim nOK As Boolean = SendCmdToLast(lenCmd, 50)
            Threading.Thread.Sleep(50)
            BIO_Closeport()
            If nOK = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            BIO_GetReadStatus()
            BIO_Closeport()
        End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Prints the daily Z closing. On failure it shows a message and the status error, and returns
    ''' False.
    ''' </summary>
    Friend Function BIO_CierreZ() As Boolean
        Try
            BIO_Iniciopts()
            Impr_thfka.PrintZReport()
            Threading.Thread.Sleep(50)
            BIO_Closeport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            BIO_GetReadStatus()
            BIO_Closeport()
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Prints an X report. BIO_StatusErroR also calls it when the printer buffer is full.
    ''' </summary>
    Friend Function BIO_CierreX() As Boolean
        Try
            BIO_Iniciopts()
            Impr_thfka.PrintXReport()
            BIO_Closeport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", MsgBoxStyle.Critical, "Impresora Fiscal")
            BIO_GetReadStatus()
            BIO_Closeport()
            Exit Function
        End Try
    End Function


    ''' <summary>
    ''' Returns True when the printer's daily sales plus TotalWorkBs reach the limit from
    ''' GET_Restricci_Money. It returns False on a non-numeric total or an exception. The result
    ''' only chooses which message error 50 shows.
    ''' </summary>
    Private Function BIO_LeerTotalventas() As Boolean
        Try
            Dim Lst1Rp As S1PrinterData = Impr_thfka.GetS1PrinterData
            Threading.Thread.Sleep(50)
            If IsNumeric(Lst1Rp.TotalDailySales) = True Then
                Dim DoubleStrParte1 As Double = CDbl(Lst1Rp.TotalDailySales)
                Dim DoubleStrParte2 As Double
                Dim OGETfiscal As New Fiscales
                DoubleStrParte2 = OGETfiscal.GET_Restricci_Money(ImpFact.ToString, 0, 3)
                If DoubleStrParte1 + TotalWorkBs >= DoubleStrParte2 Then
                    BIO_LeerTotalventas = True
                    Exit Function
                Else
                    BIO_LeerTotalventas = False
                    Exit Function
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' nError is converted to hexadecimal before matching, so a PrinterErrorCode of 128 matches
    ''' "80". True means the error should stop the operation. Codes 0–3 (except 3), 60 and unlisted
    ''' codes return False.
    ''' </summary>
    Public Function BIO_StatusErroR(ByVal nError As String) As Boolean
        Dim Error_hex As String = Hex(nError)
        Select Case Error_hex
            Case "0"
                Return False
            Case "1"
                MsgBox("La impresora está mostrando advertencias sobre Papel", MsgBoxStyle.Exclamation, "Poco papel")
                Return False
            Case "2"
                Return False
            Case "3"
                MsgBox("No hay papel en la impresora, Corriga Falla para continuar", MsgBoxStyle.Exclamation, "Error de Papel")
                Return True
            Case "50"
                ' Error 50 covers both an invalid command and an exceeded total. The sales
                ' comparison decides which explanation to show.
                If BIO_LeerTotalventas() Then
                    MsgBox("El monto Total del Item o la Venta supera el Total acumulado en la Memoria Fiscal, Es necesario Realizar un Reporte Zeta para vaciar los Totales Acumulados en Memoria", MsgBoxStyle.Exclamation, "Valor Excedido")
                Else
                    MsgBox("Comando invalido o Valor de Total invalido" & vbNewLine & "Revise Comando o Totales Acumulados", MsgBoxStyle.Exclamation, "Error de Comando o Valor Excedido")
                End If
                Return True
            Case "54"
                MsgBox("Tasa de Impuesto invalida", MsgBoxStyle.Exclamation, "Error de Parametros")
                Return True
            Case "58"
                MsgBox("No hay Directivas asignadas", MsgBoxStyle.Exclamation, "Error de Parametros")
                Return True
            Case "5C"
                MsgBox("Uno de los comandos recibidos no es valido", MsgBoxStyle.Exclamation, "Error de Comando (5C)")
                Return True
            Case "60"
                MsgBox("Ha ocurrido un Error fiscal", MsgBoxStyle.Exclamation, "Fiscal error")
                Return False
            Case "64"
                MsgBox("Existe un Error al comprobar la memoria fiscal", MsgBoxStyle.Exclamation, "Error de memoria Fiscal (64)")
                Return True
            Case "6C"
                MsgBox("La memoria fiscal está llena, debe ponerse en contacto son servicio técnico", MsgBoxStyle.Exclamation, "Memoria Fiscal llena (6C)")
                Return True
            Case "70"
                MsgBox("¡El Buffer de la impresora esta lleno! ", MsgBoxStyle.Exclamation, "Buffer lleno (70)")
                ' After the X report, BIO_CierreX may have closed the port, so it is reopened for
                ' the caller that is still inside its own bracket.
                BIO_CierreX()
                BIO_Iniciopts()
                Return True
            Case "80"
                MsgBox("Posibles Fallas" & vbNewLine & "1. Comando Invalido" & vbNewLine & "2. Error de Comunicación", MsgBoxStyle.Exclamation, "No hay respuesta Error(80)")
                ' Reopens the port unconditionally to recover from a missing reply.
                BIO_Closeport()
                BIO_OpenPort()
                Return True
            Case "89"
                MsgBox("¡Impresora Apagada, o Cable de Datos desconectado!" & vbNewLine & "Apague y prenda el equipo, Verifique conexiones de Datos", MsgBoxStyle.Exclamation, "No hay respuesta del Equipo")
                Return True
            Case "90"
                MsgBox("¡Error en LRC (Desconocido)!Apague la impresora y enciendala nuevamente", MsgBoxStyle.Exclamation, "No hay respuesta (90)")
                Return True
            Case "91"
                MsgBox("¡Error en la Libreria!", MsgBoxStyle.Exclamation, "lerror # 91")
                Return True
            Case "99"
                MsgBox("¡Error en archivo de comando!", MsgBoxStyle.Exclamation, "lerror # 99")
                Return True
            Case Else
        End Select
    End Function


    ''' <summary>
    ''' Returns False without touching the port when elcmd is 0. Any other value sends the raw
    ''' command "0".
    ''' </summary>
    Public Function BIO_GavetaOpenIt(Optional elcmd As Single = 0) As Boolean
        If elcmd = 0 Then
            Return False
        End If
        Dim kcmd As String = CStr(0)
        BIO_Iniciopts()
        Dim enviado As Boolean
        enviado = SendCmdToLast(kcmd, 50)
        Threading.Thread.Sleep(50)
        BIO_Closeport()
        Return enviado
    End Function

    ''' <summary>
    ''' Loads payment-method names into slots PE01 to PE13 and PE20. If PE01 fails, the rest are
    ''' skipped and False is returned. Results of the later sends are ignored, and True is returned
    ''' once they have all been attempted.
    ''' </summary>
    Public Function BIO_AsignarMediosDePago() As Boolean
        Dim OProd_listados As New Prod_listados
        BIO_Iniciopts()
        ' Slot numbers and DevCategoriaMedioPagoSTR indexes do not follow each other; for example,
        ' PE05 uses category 10 and PE07 uses category 5. Change them as pairs.
        Dim kcmdoK As Boolean = SendCmdToLast("PE01" & OProd_listados.DevCategoriaMedioPagoSTR(1), 50)
        If kcmdoK = False Then
            BIO_Closeport()
            Return False
        End If
        SendCmdToLast("PE02" & OProd_listados.DevCategoriaMedioPagoSTR(2), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE03" & OProd_listados.DevCategoriaMedioPagoSTR(3), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE04" & OProd_listados.DevCategoriaMedioPagoSTR(4), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE05" & OProd_listados.DevCategoriaMedioPagoSTR(10), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE06" & OProd_listados.DevCategoriaMedioPagoSTR(6), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE07" & OProd_listados.DevCategoriaMedioPagoSTR(5), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE08" & OProd_listados.DevCategoriaMedioPagoSTR(7), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE09" & OProd_listados.DevCategoriaMedioPagoSTR(0), 50)
        Threading.Thread.Sleep(200)
        SendCmdToLast("PE10" & OProd_listados.DevCategoriaMedioPagoSTR(4), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE11" & OProd_listados.DevCategoriaMedioPagoSTR(10), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE12" & OProd_listados.DevCategoriaMedioPagoSTR(9), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE13" & OProd_listados.DevCategoriaMedioPagoSTR(8), 50)
        Threading.Thread.Sleep(50)
        SendCmdToLast("PE20" & OProd_listados.DevCategoriaMedioPagoSTR(10), 50)
        BIO_Closeport()
        Return True
    End Function
    ''' <summary>
    ''' Sends the first 40 characters as PH92. If the argument is longer than 40, it also sends PH93
    ''' with characters 41 to 80 of MensajeEnFacturayNotas. Only the PH92 result decides the return
    ''' value.
    ''' </summary>
    Public Function BIO_AsignarMensaje(ByVal elMensajel As String) As Boolean
        BIO_Iniciopts()
        Dim mensajeOK As Boolean = SendCmdToLast("PH92" & Left(elMensajel, 40), 50)
        Threading.Thread.Sleep(50)
        If mensajeOK = True Then
            If elMensajel.Length > 40 Then
                mensajeOK = SendCmdToLast("PH93" & Mid(MensajeEnFacturayNotas.ToString, 41, 40), 50)
            End If
            BIO_Closeport()
            Return True
        Else
            BIO_Closeport()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the raw command "7" without calling BIO_Iniciopts, so the port must already be open.
    ''' PFNerror is cleared only if the printer accepted the command.
    ''' </summary>
    Friend Sub BIO_CancelTR()
        Dim Cfiscal As String = "7"
        Dim kcmdoK As Boolean
        kcmdoK = SendCmdToLast(Cfiscal, 50)
        Threading.Thread.Sleep(50)
        BIO_Closeport()
        If kcmdoK = True Then PFNerror = False
    End Sub


    ''' <summary>
    ''' Rejects a reversed range before sending. Both bounds are padded to seven digits; for
    ''' example, tipa "S", desde "15" and hasta "120" produce "RS00000150000120".
    ''' </summary>
    Friend Function BIO_RepMemAuditoriaNro(ByVal desde As String, ByVal hasta As String, ByVal tipa As String) As Boolean
        BIO_Iniciopts()
        If Val(desde) > Val(hasta) Then
            BIO_Closeport()
            Return False
        End If
        Dim enviado As Boolean = SendCmdToLast("R" & tipa & Format((Val(desde)), "0000000") & Format((Val(hasta)), "0000000"), 50)
        Threading.Thread.Sleep(50)
        BIO_Closeport()
        Return enviado
    End Function

End Class
