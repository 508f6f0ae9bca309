' Drives a fiscal printer over a serial port by building framed byte commands and turning the
' replies into pipe-separated result strings. Each low-level command fills a Byte array with STX,
' SEC, a command byte, optional SEP-separated parameters and ETX. It then appends four check bytes
' from GettheBcc, writes the frame to PuertoFiscalPrinter, reads the reply with RecibirComando and
' hands the fourth reply field to ValidarRespuestas, returning "OK|..." or "ER|code|text". Most
' RIG functions call RIGiniciaPuerto first, reshape dates or numbers, call one command and reduce
' its string to True only when the first field is exactly "OK".
Imports System.IO.Ports
Imports Selvitix.PrinterFiscalHasar
Imports System.Web.Script.Serialization
Imports DTPDFiscalCOM

Imports DevPrFiscal
Imports System.Net.Sockets
Imports System.Threading


Partial Public Class FiscalPrinters_NetSoft


    ''' <summary>
    ''' Prints an audit-memory report for a date range; any exception shows a generic message box
    ''' and yields False.
    ''' </summary>
    Friend Function RIGReport_AuditoriaPFecha(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim rrest As Boolean
        Dim rtest As String

        Call RIGiniciaPuerto()

        Try

            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")

            ' Slashes are dropped, then the last two, middle two and first two characters are put
            ' in reverse order, so "25/12/23" becomes "251223" and then "231225". A four-digit
            ' year also ends as "231225", since Right keeps only the year's last two digits.
            zeta1 = Right(zeta1, 2) + Mid(zeta1, 3, 2) + Left(zeta1, 2)
            zeta2 = Right(zeta2, 2) + Mid(zeta2, 3, 2) + Left(zeta2, 2)

            rtest = RepMemoriaAuditoriaxFecha(zeta1, zeta2, cmdoRDEN)
            Thread.Sleep(50)
            Dim respuesta() As String
            respuesta = Split(rtest, "|")


            ' Only an exact "OK" first field counts as success; an "ER|code|text" reply falls
            ' through to False.
            If respuesta(0) = "OK" Then
                rrest = True
                Return rrest
            End If
            rrest = False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            rrest = False
        End Try
        Return rrest

    End Function

    ''' <summary>
    ''' Prints a barcode whose content and document letter depend on SItipCodBar. Mode 0 sends a
    ''' twelve-digit zero-padded number with "C"; modes 1 and 2 cut to 20 characters with "I"; mode
    ''' 3 cuts to 20 with "E"; modes 4 and 5 cut to 120 with "I". Any other mode sends an empty code
    ''' with "I". Success needs BarraCodePrint to return exactly "OK", not merely start with it.
    ''' </summary>
    Public Function RIGCodigoBarra(inuma As String) As Boolean
        Dim cdigoABarra As String = ""
        Dim ntdocu As String = "I"
        Dim resp As Boolean = False
        If SItipCodBar = 0 Then
            ntdocu = "C"
            If IsNumeric(inuma) Then
                ' Val and the twelve-zero format pad on the left, so "1234" becomes
                ' "000000001234"; Left keeps the first twelve characters when the number is
                ' longer. Non-numeric input in this mode sends an empty code.
                cdigoABarra = Microsoft.VisualBasic.Left(Format(Val(inuma), "000000000000"), 12) 'metre ceros
            Else
                cdigoABarra = ""
            End If

        ElseIf SItipCodBar = 1 Then
            cdigoABarra = Microsoft.VisualBasic.Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            ntdocu = "I"
            cdigoABarra = Microsoft.VisualBasic.Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            ntdocu = "E"
            cdigoABarra = Microsoft.VisualBasic.Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            cdigoABarra = Microsoft.VisualBasic.Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            cdigoABarra = Microsoft.VisualBasic.Left(inuma, 120)
        End If

        Dim rresp As String = BarraCodePrint(cdigoABarra, ntdocu, "I")

        If rresp = "OK" Then
            resp = True
        End If
        Return resp
    End Function

    ''' <summary>
    ''' Runs the Z report after reopening the port; an exception yields False without any message,
    ''' unlike the date and number reports.
    ''' </summary>
    Friend Function RIGCierreZ() As Boolean
        Dim rrest As Boolean
        Dim rtest As String
        Call RIGiniciaPuerto()
        Try
            rtest = ReporteZ()
            rrest = False
            Dim respuesta() = Split(rtest, "|")
            If respuesta(0) = "OK" Then rrest = True
            Return rrest
        Catch ex As Exception
            Return False
        End Try

    End Function
    Friend Function RIGCierreX() As Boolean
        Dim rrest As Boolean
        Dim rtest As String

        Call RIGiniciaPuerto()

        Try
            rtest = ReporteX()
            rrest = False
            Dim respuesta() = Split(rtest, "|")
            If respuesta(0) = "OK" Then rrest = True
            Return rrest
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Queries status with parameter "N" and maps the result through RIGStatusError. GetTheStatus
    ''' returns "OK|" followed by the reply fields from the fourth on, so respuesta(2) is the fifth
    ''' reply field, the one after the field ValidarRespuestas checked. A reply too short for that
    ''' index throws, and the Catch turns it into False.
    ''' </summary>
    Friend Function RIGCheckPrinter() As Boolean
        Call RIGiniciaPuerto()
        Dim rrest As Boolean
        Dim rtest As String
        Dim status1 As Boolean = False
        Try

            rtest = GetTheStatus("N")
            Dim respuesta() = Split(rtest, "|")
            If respuesta(0) = "OK" Then

                status1 = RIGStatusError(respuesta(2))

            End If


            rrest = status1
        Catch ex As Exception
            rrest = False
        End Try

        Return rrest
    End Function

    ''' <summary>
    ''' Maps a two-character status code to whether work can continue, acting on some codes: "01"
    ''' cancels the open document and "02" calls CerrarDNFl, both then reporting True. "05" and
    ''' unknown codes give False with no message.
    ''' </summary>
    Friend Function RIGStatusError(ByVal respPF As String) As Boolean

        Select Case respPF
            Case "00"
                Return True 'estado normal
            Case "01"
                RIGCancelDoc()
                Return True
            Case "02"
                CerrarDNFl()
                Return True 'estado normal si la alerta visual es de que la impresora tiene menos de 100 lineas , o los 5 dias, sujetar acciones
            Case "03"
                Return True

            Case "04"
                ' Code "04" warns, runs a Z report and returns False whether or not the Z
                ' succeeded, so the caller does not proceed on this check.
                MsgBox("Mas de un día desde el último reporte Z." + Chr(13) + Chr(10) + "Es necesario realizar un reporte Z", MsgBoxStyle.Exclamation, "Necesario un Reporte Z")
                RIGCierreZ()
                Return False
            Case "05"
                'final memoria auditoria
                Return False
            Case "08"
                MsgBox("Equipo Bloqueado a la espera de impresión de cierre Z" + Chr(13) + Chr(10) + "Debe Reiniciar la Impresora fiscal" + Chr(13) + Chr(10) + "Imprima un reporte Z al Reiniciar", MsgBoxStyle.Critical, "Reiniciar equipo")
                ' For "08" the result follows the Z report, so True here means the Z went through.
                If RIGCierreZ() = True Then
                    Return True
                Else
                    Return False
                End If

            ' Codes "10" to "14" only inform the user; nothing is retried.
            Case "10"
                MsgBox("Error critico. Error en BCC RAM" + Chr(13) + Chr(10) + "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "11"
                MsgBox("Error critico. Error en BCC ROM" + Chr(13) + Chr(10) + "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "12"
                MsgBox("Error critico. Error de formato de FECHA en RAM" + Chr(13) + Chr(10) + "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "13"
                MsgBox("Error critico. Error de formato de datos al realizar un Z" + Chr(13) + Chr(10) + "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "14"
                MsgBox("Error critico. Limite de memoria fiscal" + Chr(13) + Chr(10) + "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case Else
                Return False
        End Select

    End Function


    ''' <summary>
    ''' Prints a fiscal memory report by Z number range. Each number is padded to four digits, so
    ''' "7" becomes "0007", and non-numeric input becomes "0000" because Val returns 0.
    ''' </summary>
    Friend Function RIGReport_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim rrest As Boolean
        Dim rtest As String

        Call RIGiniciaPuerto()

        Try

            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")

            rtest = RepMemoriaFiscalxNumero(zeta1, zeta2, cmdoRDEN)
            Dim respuesta() As String
            respuesta = Split(rtest, "|")


            If respuesta(0) = "OK" Then
                rrest = True
                Return rrest
            End If
            rrest = False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            rrest = False
        End Try
        Return rrest

    End Function
    ''' <summary>
    ''' Prints a fiscal memory report for a date range, using the same slash removal and
    ''' two-character reordering as RIGReport_AuditoriaPFecha.
    ''' </summary>
    Friend Function RIGReport_FechaZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim rrest As Boolean
        Dim rtest As String

        Call RIGiniciaPuerto()

        Try

            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")

            zeta1 = Right(zeta1, 2) + Mid(zeta1, 3, 2) + Left(zeta1, 2)
            zeta2 = Right(zeta2, 2) + Mid(zeta2, 3, 2) + Left(zeta2, 2)

            rtest = RepMemoriaFiscalxFecha(zeta1, zeta2, cmdoRDEN)
            Dim respuesta() As String
            respuesta = Split(rtest, "|")


            If respuesta(0) = "OK" Then
                rrest = True
                Return rrest
            End If
            rrest = False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            rrest = False
        End Try
        Return rrest

    End Function
    ''' <summary>
    ''' Opens the cash drawer through AbrirGaveta after preparing the port, and reports True only on
    ''' an "OK" first field.
    ''' </summary>
    Friend Function RIGGavetaRJ11() As Boolean
        Dim rrest As Boolean
        Dim rtest As String
        Call RIGiniciaPuerto()
        Try
            rtest = AbrirGaveta()
            Dim resp() As String = Split(rtest, "|")
            If resp(0) = "OK" Then
                rrest = True
                Return rrest
            End If
            rrest = False
        Catch ex As Exception
            rrest = False
        End Try
        Return rrest
    End Function

    ''' <summary>
    ''' Sends one extra text line, cut to 64 characters, through ItemExtra. It does not call
    ''' RIGiniciaPuerto, so the port must already be open; any exception gives False.
    ''' </summary>
    Private Function RIG_LineaEXFiscal(ByVal nlinea As String) As Boolean
        Dim rrest As Boolean
        Try
            Dim rtest As String = ItemExtra(Left(nlinea, 64))
            Dim respuesta() = Split(rtest, "|")
            If respuesta(0) = "OK" Then
                rrest = True
                Return rrest
            End If
            rrest = False
        Catch
            rrest = False
        End Try
        Return rrest
    End Function
    ''' <summary>
    ''' Builds an item code from ecode according to CodPartfis. Mode 2 appends the quantity with
    ''' commas and dots removed, so "ABC" and "1.500" give "ABC1500". Mode 3 appends the order and
    ''' item numbers, and modes 4 and 5 add a random zero-padded suffix. Any other mode returns an
    ''' empty string.
    ''' </summary>
    Private Function PrepareCodeClic(ByVal ecode As String, ByVal lacant As String, ByVal elpedid As String, ByVal elitem As Integer) As String
        Dim lcodec As String = ""

        ' Seeds Rnd from the system timer so the random suffixes of modes 4 and 5 differ between
        ' runs.
        Randomize()


        If CodPartfis = 1 Then
            lcodec = ecode
        ElseIf CodPartfis = 2 Then
            lcodec = ecode & Replace(Replace(lacant, ",", ""), ".", "")
        ElseIf CodPartfis = 3 Then
            lcodec = ecode & elpedid & CStr(elitem)
        ElseIf CodPartfis = 4 Then
            Dim ncco As String
            ' 10000 times Rnd lies from 0 to just under 10000 and the format rounds it, so the
            ' suffix runs from "00000" to "10000"; mode 5 does the same with six digits up to
            ' "100000".
            ncco = Format(Val(10000 * Rnd()), "00000")
            lcodec = ecode & elpedid & CStr(elitem) & ncco
        ElseIf CodPartfis = 5 Then
            Dim ccod As String
            ccod = Format(Val(100000 * Rnd()), "000000")
            lcodec = ecode & CStr(elitem) & ccod
        End If

        Return lcodec
    End Function

    ''' <summary>
    ''' Returns "ER" only when no port object exists or Close throws; an already closed port still
    ''' gives "OK".
    ''' </summary>
    Private Function ClosePort() As String
        If PuertoFiscalPrinter Is Nothing Then Return "ER"


        Try
            If PuertoFiscalPrinter.IsOpen Then PuertoFiscalPrinter.Close()
            Return "OK"
        Catch ex As Exception
            Return "ER"
        End Try
    End Function


    Private Function OpenPortWifi(ByVal NIP As String, ByVal Nremoteport As String) As String
        Return "ER"
    End Function

    ''' <summary>
    ''' An existing open port is reused and Nport is ignored in that case. Otherwise a new port is
    ''' opened at 9600 baud, 8 data bits, no parity and one stop bit.
    ''' </summary>
    Private Function OpenPort(ByVal Nport As String) As String
        Dim rretest As String = "ER"

        Try
            If PuertoFiscalPrinter Is Nothing Then
            Else
                If PuertoFiscalPrinter.IsOpen Then
                    Return "OK"
                End If

            End If

            PuertoFiscalPrinter = My.Computer.Ports.OpenSerialPort(Nport, 9600, Parity.None, 8, StopBits.One)

            If PuertoFiscalPrinter.IsOpen Then rretest = "OK"

        Catch ex As Exception
            rretest = "ER"
        Finally
            ' Guarantees "ER" whenever no port object exists after the attempt, whichever path was
            ' taken.
            If PuertoFiscalPrinter Is Nothing Then
                rretest = "ER"
            End If
        End Try
        Return rretest
    End Function

    ''' <summary>
    ''' Requests serial and tax identifier data and returns "OK|" plus the fourth and fifth reply
    ''' fields. The string "128" is converted implicitly to its numeric value when stored in the
    ''' Byte array.
    ''' </summary>
    Private Function ObtenerSerialyRif() As String
        Try
            Dim cabec As String = "128"
            Dim response(8) As Byte

            response(0) = STX
            response(1) = SEC
            response(2) = cabec
            response(3) = ETX

            Dim bcc_1() As Byte = GettheBcc(response)

            response(4) = bcc_1(0)
            response(5) = bcc_1(1)
            response(6) = bcc_1(2)
            response(7) = bcc_1(3)

            ' The array has nine slots but only indexes 0 to 7 are filled, so Length - 1 writes
            ' exactly those eight bytes.
            PuertoFiscalPrinter.Write(response, 0, response.Length - 1)

            Dim reader As String = RecibirComando()

            ' Reply fields are separated by character 0x1C; the fourth field is the one
            ' ValidarRespuestas turns into "OK" or "ER|code|text".
            Dim campos() = Split(reader, Chr(&H1C))
            Dim rrest As String
            Dim respuesta() = Split(ValidarRespuestas(campos(3)), "|")
            If respuesta(0) = "OK" Then
                rrest = "OK" & "|" & campos(3) & "|" & campos(4)
            Else
                rrest = "ER" & "|" & respuesta(1) & "|" & respuesta(2)
            End If

            Return rrest

        Catch
            ' Any exception, including a reply too short for the indexed fields, gives a
            ' three-field "ER" string, so callers can still read respuesta(1) and respuesta(2).
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Status query: command byte 0x38, then SEP and the ASCII code of nNcarac. All ten slots are
    ''' filled, so the whole array is written. On success every reply field from the fourth onward
    ''' is appended, each followed by "|".
    ''' </summary>
    Private Function GetTheStatus(ByVal nNcarac As String) As String

        Try
            ' Convert.ToDecimal(&H38) becomes the text "56", which converts back to byte 56 when
            ' stored; the other commands get their bytes by the same round trip.
            Dim cabec As String = Convert.ToDecimal(&H38)
            Dim response(9) As Byte

            response(0) = STX
            response(1) = SEC
            response(2) = cabec
            response(3) = SEP
            response(4) = Microsoft.VisualBasic.Asc(nNcarac)
            response(5) = ETX

            Dim bcc_1() As Byte = GettheBcc(response)

            response(6) = bcc_1(0)
            response(7) = bcc_1(1)
            response(8) = bcc_1(2)
            response(9) = bcc_1(3)

            PuertoFiscalPrinter.Write(response, 0, response.Length)


            Dim reader As String = RecibirComando()


            Dim campos() = Split(reader, Chr(&H1C))
            Dim respuesta() = Split(ValidarRespuestas(campos(3)), "|")
            Dim rrest As String
            If respuesta(0) = "OK" Then
                Dim inti As Integer
                Dim respime As String = ""

                For inti = 3 To UBound(campos)
                    respime = respime & campos(inti) & "|"
                Next
                rrest = "OK" & "|" & respime

            Else

                rrest = "ER" & "|" & respuesta(1) & "|" & respuesta(2)
            End If

            Return rrest

        Catch
            Return "ER|Error del lado de desarrollo|"

        End Try

    End Function


    ''' <summary>
    ''' Paper feed is a parameterless command framed like ObtenerSerialyRif; on success it returns
    ''' "OK||" so callers always find three fields.
    ''' </summary>
    Private Function AvancedePapel() As String
        Try
            Dim cabec As String = Convert.ToDecimal(&H50)
            Dim response(8) As Byte

            response(0) = STX
            response(1) = SEC
            response(2) = cabec
            response(3) = ETX

            Dim bcc_1() As Byte = GettheBcc(response)

            response(4) = bcc_1(0)
            response(5) = bcc_1(1)
            response(6) = bcc_1(2)
            response(7) = bcc_1(3)

            PuertoFiscalPrinter.Write(response, 0, response.Length - 1)

            Dim reader As String = RecibirComando()

            Dim campos() = Split(reader, Chr(&H1C))
            Dim rrest As String
            Dim respuesta() = Split(ValidarRespuestas(campos(3)), "|")
            If respuesta(0) = "OK" Then
                rrest = "OK" & "||"
            Else
                rrest = "ER" & "|" & respuesta(1) & "|" & respuesta(2)
            End If

            Return rrest

        Catch
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function

    ''' <summary>
    ''' Paper cut uses the same nine-slot frame and eight-byte write as the paper feed, differing
    ''' only in command byte 0x4B.
    ''' </summary>
    Private Function CortarPapel() As String
        Try
            Dim cabec As String = Convert.ToDecimal(&H4B)
            Dim response(8) As Byte

            response(0) = STX
            response(1) = SEC
            response(2) = cabec
            response(3) = ETX

            Dim bcc_1() As Byte = GettheBcc(response)

            response(4) = bcc_1(0)
            response(5) = bcc_1(1)
            response(6) = bcc_1(2)
            response(7) = bcc_1(3)

            PuertoFiscalPrinter.Write(response, 0, response.Length - 1)

            Dim reader As String = RecibirComando()

            Dim campos() = Split(reader, Chr(&H1C))
            Dim rrest As String
            Dim respuesta() = Split(ValidarRespuestas(campos(3)), "|")
            If respuesta(0) = "OK" Then
                rrest = "OK" & "||"
            Else
                rrest = "ER" & "|" & respuesta(1) & "|" & respuesta(2)
            End If

            Return rrest

        Catch
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function

    ''' <summary>
    ''' The X report and ReporteZ share command byte 0x39 and differ only in the first parameter,
    ''' "88" here against "090" there, each stored as its numeric byte value. The second parameter
    ''' is "080" in both.
    ''' </summary>
    Private Function ReporteX() As String
        Try
            Dim cabec As String = Convert.ToDecimal(&H39)

            Dim response(12) As Byte

            response(0) = STX
            response(1) = SEC
            response(2) = cabec
            response(3) = SEP
            response(4) = "88"
            response(5) = SEP
            response(6) = "080"
            response(7) = ETX

            Dim bcc_1() As Byte = GettheBcc(response)
            response(8) = bcc_1(0)
            response(9) = bcc_1(1)
            response(10) = bcc_1(2)
            response(11) = bcc_1(3)


            ' Thirteen slots with indexes 0 to 11 filled; Length - 1 writes those twelve bytes.
            PuertoFiscalPrinter.Write(response, 0, response.Length - 1)

            Dim reader As String = RecibirComando()

            Dim campos() = Split(reader, Chr(&H1C))
            Dim rrest As String
            Dim respuesta() = Split(ValidarRespuestas(campos(3)), "|")
            If respuesta(0) = "OK" Then
                rrest = "OK" & "||"
            Else
                rrest = "ER" & "|" & respuesta(1) & "|" & respuesta(2)
            End If

            Return rrest

        Catch
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function
    Private Function ReporteZ() As String
        Try
            Dim cabec As String = Convert.ToDecimal(&H39)
            Dim response(12) As Byte

            response(0) = STX
            response(1) = SEC
            response(2) = cabec
            response(3) = SEP
            response(4) = "090"
            response(5) = SEP
            response(6) = "080"
            response(7) = ETX

            Dim bcc_1() As Byte = GettheBcc(response)
            response(8) = bcc_1(0)
            response(9) = bcc_1(1)
            response(10) = bcc_1(2)
            response(11) = bcc_1(3)


            PuertoFiscalPrinter.Write(response, 0, response.Length - 1)

            Dim reader As String = RecibirComando()

            Dim campos() = Split(reader, Chr(&H1C))
            Dim rrest As String
            Dim respuesta() = Split(ValidarRespuestas(campos(3)), "|")
            If respuesta(0) = "OK" Then
                rrest = "OK" & "||"
            Else
                rrest = "ER" & "|" & respuesta(1) & "|" & respuesta(2)
            End If

            Return rrest

        Catch
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function
    ''' <summary>
    ''' Drawer opening with command byte 0x7B. Like the other command builders it assumes the port
    ''' is already open, which RIGGavetaRJ11 ensures by calling RIGiniciaPuerto first.
    ''' </summary>
    Public Function AbrirGaveta() As String
        Try


            Dim cabec As String = Convert.ToDecimal(&H7B)
            Dim response(8) As Byte

            response(0) = STX
            response(1) = SEC
            response(2) = cabec
            response(3) = ETX

            Dim bcc_1() As Byte = GettheBcc(response)

            response(4) = bcc_1(0)
            response(5) = bcc_1(1)
            response(6) = bcc_1(2)
            response(7) = bcc_1(3)

            PuertoFiscalPrinter.Write(response, 0, response.Length - 1)


            Dim reader As String = RecibirComando()


            Dim campos() = Split(reader, Chr(&H1C))
            Dim rrest As String
            Dim respuesta() = Split(ValidarRespuestas(campos(3)), "|")
            If respuesta(0) = "OK" Then


                rrest = "OK" & "||"
            Else

                rrest = "ER" & "|" & respuesta(1) & "|" & respuesta(2)
            End If

            Return rrest
        Catch
            Return "ER|Error del lado de desarrollo|"
        End Try


    End Function


End Class
