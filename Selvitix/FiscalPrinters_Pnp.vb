' Drives a fiscal printer over a serial port: it opens and closes the connection, reads status and
' configuration, and prints a non-fiscal payment receipt. PuertoAbierto records a successful open
' and is shared by the open and close methods. KeepPortFPOpen lets PNPCierraPuerto leave the port
' open, and PNPIniciarPuertosInForze clears it for one close-and-reopen cycle. Printer helpers
' return pipe-separated strings, and a first field of "OK" means success. PNPFunciones fills
' Pfdate and the next document numbers, and EPfechaPrinter later checks Pfdate against the program
' date, so PNPFunciones must run first.
Imports System
Imports System.IO.Ports
Imports System.Data.SqlClient
Partial Public Class FiscalPrinters_Pnp

#Region "Declaraciones"

    Dim SerialesAdd As New System.Text.StringBuilder
    ''' <summary>
    ''' Set only after a successful open and cleared on every failed open or close, so a later
    ''' PNPOpenPort can return True without touching the port again.
    ''' </summary>
    Dim PuertoAbierto As Boolean = False
#End Region

#Region "Conexiones al Puerto"
    Public Function PNPOpenPort() As Boolean

        ' The literal "IP" in PFpuerto sends the call to the network path. Any other value is
        ' taken as a serial port name and passed to OpenPort.
        If PFpuerto.ToString = "IP" Then
            PNPOpenPort = PNPOpenPortWifi()
        Else
            Try
                ' This is the cached case: once an open has succeeded, later calls skip OpenPort
                ' until PNPCierraPuerto resets the flag.
                If PuertoAbierto Then
                    Return True
                Else
                    Dim sPuerto As String = OpenPort(PFpuerto.ToString)
                    If sPuerto = "OK" Then
                        PuertoAbierto = True
                        Return True
                    Else
                        PuertoAbierto = False
                        If sPuerto = "ER" Then
                        ElseIf sPuerto = "NP" Then
                            sPuerto = OpenPort(PFpuerto.ToString)
                            If sPuerto = "OK" Then ' probar sino el comando 23
                                Return True
                            End If
                        ElseIf sPuerto = "TO" Then
                        End If
                    End If
                    Return False
                End If
            Catch ex As Exception
                ' Any exception marks the port as closed, so the next call tries a fresh open
                ' instead of trusting the cache.
                PuertoAbierto = False
                Return False
            End Try
        End If
    End Function

    Public Function PNPOpenPortWifi() As Boolean
        Dim sPuerto As String
        Dim localnip As String
        ' The address is read before the Try, so the same value is used for both the first attempt
        ' and the "NP" retry on remote port 5000.
        localnip = NdataPrintIPFollow.ToString()
        Try

            If PuertoAbierto Then
                Return True
            Else
                sPuerto = OpenPortWifi(localnip, "5000")
                If sPuerto = "OK" Then
                    PuertoAbierto = True
                    Return True
                Else
                    If sPuerto = "ER" Then
                    ElseIf sPuerto = "NP" Then
                        sPuerto = OpenPortWifi(localnip, "5000")
                        ' probar sino el comando 23
                        If sPuerto = "OK" Then
                            PuertoAbierto = True
                            Return True
                        End If
                    ElseIf sPuerto = "TO" Then
                    End If
                End If
                PuertoAbierto = False
                Return False
            End If
        Catch ex As Exception
            PuertoAbierto = False
            Return False
        End Try
    End Function


    Friend Function PNPCierraPuerto() As Boolean

        Try

            ' With KeepPortFPOpen set the port stays open and the cached PuertoAbierto is kept,
            ' which is what lets PNPiniciaPuerto stay cheap between commands.
            If KeepPortFPOpen Then Return True
            Dim sPuerto As String = ClosePort()
            ' The flag is cleared whatever ClosePort returns, so a failed close still forces the
            ' next PNPOpenPort to open again.
            PuertoAbierto = False
            If sPuerto = "OK" Then
                Return True
            Else
                If sPuerto = "ER" Then
                ElseIf sPuerto = "NP" Then
                ElseIf sPuerto = "TO" Then
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function OpenPortWifi(ByVal NIP As String, ByVal Nremoteport As String) As String
        Dim Response As String = "ER"

        OpenPortWifi = Response
    End Function

    Private Function OpenPort(ByVal Nport As String) As String
        Dim Respuesta As String = "ER"

        Try
            ' An existing port that is already open is reused and reported as "OK". A missing or
            ' closed port falls through to a new open.
            If PuertoFiscalPrinter Is Nothing OrElse Not PuertoFiscalPrinter.IsOpen Then
            Else
                If PuertoFiscalPrinter.IsOpen Then
                    Return "OK"

                End If
            End If

            ' Opens the named port at 9600 baud, no parity, 8 data bits and one stop bit. A bad
            ' name or a port already in use throws, and the Catch turns that into "ER".
            PuertoFiscalPrinter = My.Computer.Ports.OpenSerialPort(Nport, 9600, Parity.None, 8, StopBits.One)

            If PuertoFiscalPrinter.IsOpen Then Respuesta = "OK"
        Catch ex As Exception
            Respuesta = "ER"
        Finally
            ' This guards against the case where no port object was ever assigned, so the reply is
            ' never "OK" without a port.
            If PuertoFiscalPrinter Is Nothing Then Respuesta = "ER"
        End Try
        Return Respuesta
    End Function

    Friend Sub PNPiniciaPuerto()
        ' Closing first and then opening gives a fresh connection only when KeepPortFPOpen is
        ' False. Otherwise the close is skipped and the open returns the cached result.
        PNPCierraPuerto()
        PNPOpenPort()
    End Sub

    Friend Sub PNPIniciarPuertosInForze()
        ' The caller's KeepPortFPOpen setting is saved, cleared so the close really happens, and
        ' then put back, whatever the open returned.
        Dim OldStateKeepPort As Boolean = KeepPortFPOpen
        KeepPortFPOpen = False
        PNPiniciaPuerto()
        KeepPortFPOpen = OldStateKeepPort
    End Sub

    Friend Function EPfechaPrinter() As Boolean
        Hoyes.Length = 0
        ' Hoyes is built as two-digit day, month and year from Main.LblFecaja, the same ddMMyy
        ' layout that PNPFunciones gives Pfdate.
        Hoyes.Append(Format(CDate(EformatTime(Main.LblFecaja.Text)), "dd") +
            Format(CDate(EformatTime(Main.LblFecaja.Text)), "MM") +
            Format(CDate(EformatTime(Main.LblFecaja.Text)), "yy"))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        Dim Validado As Boolean
        Dim FechaFiscalA As String
        ' This only builds the text for the message. For Pfdate "123456" it gives "12/34/2056".
        ' When Pfdate is empty it gives "//20", which the next check treats as no communication.
        FechaFiscalA = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & "20" & Mid(Pfdate.ToString, 5, 2)
        If Pfdate.ToString <> Hoyes.ToString Then
            ' An empty Pfdate, left by a failed PNPFunciones, shows the communication error
            ' instead of a date mismatch.
            If Left(FechaFiscalA, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" + vbNewLine +
               "¡Verifique que este encendida y correctamente conectada!", vbCritical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" + vbNewLine +
                    "Impresora fiscal: " & FechaFiscalA + vbNewLine +
                     "Fecha de Programa: " & Main.LblFecaja.Text + vbNewLine +
                "Deben coincidir las fechas para facturar", vbCritical, "Error de Fecha")
            End If
            Return False
        Else
            Validado = True
        End If

        Return Validado
    End Function

#End Region

#Region "Funciones para documentos fiscales"
    ''' <summary>
    ''' hp22 chooses the counter to advance: 0 uses the status field 8, 1 uses field 6 of a second
    ''' "T" query, and any other value sets the number to 1. Too few fields in a reply raises an
    ''' index error, which the Catch shows as a message box and then returns False.
    ''' </summary>
    Friend Function PNPFunciones(ByVal hp22 As Short) As Boolean
        PNPiniciaPuerto()
        Dim ConteoT As Short = 0
        Try

            Dim sFunciones As String = GetTheStatus("N")
            Dim spTS() As String = Split(sFunciones, "|")
            If spTS(0) = "OK" Then
                Pfdate.Length = 0
                ' The three two-character pairs of field 4 are reversed, so "AABBCC" becomes
                ' "CCBBAA". This is the order EPfechaPrinter compares against.
                Pfdate.Append(Right(spTS(4), 2) + Mid(spTS(4), 3, 2) + Left(spTS(4), 2))
                pftime.Length = 0
                pftime.Append(spTS(5))
                ' Val turns a non-numeric field into 0, so the derived next numbers start at 1 in
                ' that case.
                lAZz = Val(spTS(10)) + 1
                If hp22 = 0 Then
                    NFacturaGeneral = Val(spTS(8)) + 1
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    sFunciones = GetTheStatus("T")
                    Dim spTC() As String = Split(sFunciones, "|")
                    If spTC(0) = "OK" Then
                        NCreditoGeneral = Val(spTC(6)) + 1
                        NControlft = NCreditoGeneral
                    Else
                        Return False
                    End If
                Else
                    NDebitogeneral = 1
                    NControlft = NDebitogeneral
                End If
                ' Serial and RIF are read from the printer only when one of them is still empty,
                ' so later calls do not send that extra command.
                If SerialMaquinaN.ToString = "" Or FraudeRif.ToString = "" Then
                    PNPserialPrinter()
                End If
                Return True
            Else
                MsgBox("Mensaje de Error desde la Maquina fiscal (" & spTS(0) & ")", _
                       MsgBoxStyle.Exclamation, "Mensaje de Maquina " & spTS(0))
                Pfdate.Length = 0
                pftime.Length = 0
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Function PNPserialPrinter() As Boolean
        Try
            Dim Respu As Boolean = False
            Dim infSerialData As String = ObtenerSerialyRif()
            Dim spTS() As String = Split(infSerialData, "|")
            If spTS(0) = "OK" Then
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(spTS(1))
                FraudeRif.Length = 0
                ' The second field is trimmed and loses every "-" and ":", so "J-12:3" is stored
                ' as "J123".
                FraudeRif.Append(Replace(Replace(spTS(2).Trim, "-", ""), ":", ""))
                Respu = True
            End If
            PNPserialPrinter = Respu
        Catch ex As Exception
            PNPserialPrinter = False
        End Try

    End Function


    Friend Function PNPProgramaPrint() As Boolean
        PNPiniciaPuerto()
        Dim Ntasas As String
        Dim encontrado As Boolean
        Try
            Ntasas = ConsultarConfiguraciones("S")
            Dim spTS() As String = Split(Ntasas, "|")
            ' Only the first field is checked. The rest of the configuration reply is split but
            ' not read, and encontrado stays False unless the reply is "OK".
            If spTS(0) = "OK" Then
                encontrado = True
            End If
            PNPProgramaPrint = encontrado

        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Function PNPCancelDocFiscal() As Boolean
        Try
            ' Here the whole reply must equal "OK". The DNF helpers below compare only the first
            ' pipe field.
            Dim Ntasas As String = CancelarDoc()
            If Ntasas = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Function PNPCancelDoc() As Boolean
        Try
            Dim Ntasas As String = CerrarDNFl()
            If Ntasas = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Function PNPAbrirDNF() As Boolean
        ' Opening a non-fiscal document is the only DNF step that resets the port first. The text
        ' and close steps reuse whatever connection this call left open.
        PNPiniciaPuerto()
        Try
            Dim Ntasas As String
            Ntasas = AbrirDNFl()
            Dim spTS() As String = Split(Ntasas, "|")
            If spTS(0) = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Function PNPCerrarDNF() As Boolean
        Try
            Dim Ntasas As String
            Ntasas = CerrarDNFl()
            Dim spTS() As String = Split(Ntasas, "|")
            If spTS(0) = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function PNPTextoNF(ByVal edlinea As String) As Boolean
        Try

            Dim Ntasas As String = TextoDNFl(edlinea)
            Dim spTS() As String = Split(Ntasas, "|")
            If spTS(0) = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region
#Region "Recibo de pago"
    ''' <summary>
    ''' isizes is the width each printed line is cut to. Only the results of opening and closing the
    ''' document decide the return value, because individual line writes are not checked.
    ''' </summary>
    Friend Function PNP_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean
        Dim iItem As Integer
        Dim iosize As Integer
        If isizes > 70 Then
        Else
        End If

        Dim imprimeTramo As Integer
        Dim Respu As Boolean = PNPAbrirDNF()
        If Respu = False Then
            Return False
        End If
        Try
            Dim rcoPC As New ReciboDatos
            ' alldata must hold a ReciboDatosInlude. Any other type throws inside the Try, which
            ' sends control to PNPCancelDoc after the document was already opened.
            Dim rcoWeb As ReciboDatosInlude = CType(alldata, ReciboDatosInlude)
            PNPTextoNF(Left(rcoPC.reciboNro & Format(NroRecibo, "000000"), isizes))
            PNPTextoNF(Left(rcoPC.nombre, isizes))
            PNPTextoNF(Left(rcoWeb.nombre, isizes))
            PNPTextoNF(Left(rcoPC.rifCedula & " " & rcoWeb.rifCedula, isizes))
            PNPTextoNF(Left(rcoPC.concepto, isizes))
            PNPTextoNF(Left(rcoWeb.concepto, isizes))
            PNPTextoNF(Left(rcoPC.fechaEmite & " " & rcoWeb.fechaEmite, isizes))
            PNPTextoNF(Left(rcoPC.horaEmite & " " & rcoWeb.horaEmite, isizes))
            PNPTextoNF(Left(rcoPC.ambitoDocumento, isizes))
            PNPTextoNF(Left(rcoWeb.ambitoDocumentos, isizes))
            PNPTextoNF(Left(rcoPC.numeroDocumento, isizes))
            PNPTextoNF(Left(rcoWeb.numeroDocumento, isizes))
            PNPTextoNF(Left(rcoPC.monedaDoc & " " & rcoWeb.monedaDoc, isizes))
            PNPTextoNF(Left(rcoPC.tasaCambioMoneda & " " & rcoWeb.tasaCambioMoneda, isizes))
            ' Each of these optional totals is printed only when its value in rcoWeb is non-empty.
            ' The label from rcoPC is never printed on its own.
            If rcoWeb.fechaInicio <> "" Then
                PNPTextoNF(Left(rcoPC.fechaInicio & " " & rcoWeb.fechaInicio, isizes))
            End If
            If rcoWeb.totalDeudaInicial <> "" Then
                PNPTextoNF(Left(rcoPC.totalDeudaInicial & " " & rcoWeb.totalDeudaInicial, isizes))
            End If
            If rcoWeb.totalPagosPrevios <> "" Then
                PNPTextoNF(Left(rcoPC.totalPagosPrevios & " " & rcoWeb.totalPagosPrevios, isizes))
            End If
            If rcoWeb.totalRecibo <> "" Then
                PNPTextoNF(Left(rcoPC.totalRecibo & " " & rcoWeb.totalRecibo, isizes))
            End If
            If rcoWeb.totalDeuda <> "" Then
                PNPTextoNF(Left(rcoPC.totalDeuda & " " & rcoWeb.totalDeuda, isizes))
            End If
            If rcoWeb.listadoPagosCodif <> "" Then '" -!>FormaPago|MontoTotalIGTF|AliasTarjetaCredito|AliasTarjetaDebito"
                PNPTextoNF(Left(rcoPC.titulodeMediosPagosCobros, isizes))
                Dim iIemPayment As Integer
                ' Payments are separated by " -!>" and their fields by "|". Each field gets a
                ' trailing "-", so "A|B" prints as "A-B-".
                Dim ArrayOFPayments() As String = Split(rcoWeb.listadoPagosCodif, " -!>")
                For iIemPayment = 0 To UBound(ArrayOFPayments)
                    Dim sPagoinflito() As String = Split(ArrayOFPayments(iIemPayment), "|")
                    Dim iP, posicion As Integer
                    Dim lineaPago As String = ""
                    For iP = 0 To UBound(sPagoinflito)
                        lineaPago += sPagoinflito(iP) + "-"
                    Next
                    If lineaPago = "" Then
                    Else
                        PNPTextoNF(Left(lineaPago, isizes))
                        If lineaPago.Length > isizes Then
                            ' Text beyond the first isizes characters is printed in further
                            ' chunks. With isizes 10 and a 25-character line, iosize reaches 10 at
                            ' position 20 and prints characters 11 to 20. Position 25 then prints
                            ' characters 21 to 25 and resets iosize for the next payment.
                            For posicion = isizes + 1 To lineaPago.Length
                                iosize += 1
                                If iosize = isizes Or posicion = lineaPago.Length Then
                                    imprimeTramo = 1
                                End If
                                If imprimeTramo = 1 Then
                                    PNPTextoNF(Mid(lineaPago, posicion - iosize + 1, isizes))
                                    imprimeTramo = 0
                                    iosize = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            PNPTextoNF(Left(rcoPC.totalRecibo, isizes))
            PNPTextoNF(Left(rcoWeb.totalRecibo, isizes))
            PNPTextoNF(Left(NombreEmpresa.ToString + " - " + RifEmpresa.ToString, isizes))
            ' The document is closed only after every line is sent. A failed close returns False
            ' without trying PNPCancelDoc, which runs only on an exception.
            Respu = PNPCerrarDNF()
            If Respu = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            PNPCancelDoc()
            Return False
        End Try
    End Function

#End Region

End Class
