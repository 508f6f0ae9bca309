' Wraps fiscal printer operations: closing fiscal documents (with or without IGTF), X and Z
' reports, audit and fiscal memory reports by number or date range, barcodes, cash drawer and
' status checks. Each Friend or Public wrapper calls a lower-level routine that returns a
' pipe-delimited string, and it succeeds only when the first field is "OK". The low-level senders
' here build a byte frame and write it to PuertoFiscalPrinter. The frame is STX, SEC, a command
' byte, optional SEP-prefixed parameters, ETX and four check bytes from GettheBcc. Each sender
' then reads the reply with RecibirComando, splits it on Chr(28) and passes field 3 to
' ValidarRespuestas. The report, status and drawer wrappers call PNPiniciaPuerto first; the
' document closers, barcode and extra-line senders do not.
Imports System.Convert
Partial Public Class FiscalPrinters_Pnp
    ''' <summary>
    ''' Frame markers are kept as decimal text, and assigning one to a Byte element converts it
    ''' implicitly. So "002" is stored as 2 and "028" as 28, the same value replies are split on
    ''' with Chr(28).
    ''' </summary>
    Private Const STX As String = "002"
    Private Const ETX As String = "003"
    Private Const SEC As String = "032"
    Private Const SEP As String = "028"

    ''' <summary>
    ''' Cierre parcialmente el documento fiscal con IGTF
    ''' </summary>
    ''' <param name="ncual">Ingresa un acantidad parcial en la cual se hizo el 2% de IGTF</param>
    Private Function PNP_CierreParcialIGTF(ncual As Double) As Boolean
        Dim tmpstr As String

        Try
            ' Passes the amount unchanged to CerrarDocFiscalParcialmenteConIGTF and only inspects
            ' the first pipe field of its reply.
            tmpstr = CerrarDocFiscalParcialmenteConIGTF(ncual)
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Only this partial close shows a message box on an exception; the two full-close
            ' variants below return False silently.
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Cierre completamente el documento fiscal
    ''' </summary>
    Friend Function PNP_CierreTotal() As Boolean
        Dim tmpstr As String

        Try
            tmpstr = CerrarDocFiscal()
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same flow as the partial IGTF close, but calls CerrarDocFiscalConIGTF to close the whole
    ''' document; any exception yields False with no message.
    ''' </summary>
    Friend Function PNP_CierreTotalIGTF(ncual As Double) As Boolean
        Dim tmpstr As String

        Try
            tmpstr = CerrarDocFiscalConIGTF(ncual)
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' genera un reporte de auditoria por numero de reporte z
    ''' </summary>
    ''' <param name="zeta1">Numero del primer reporte z</param>
    ''' <param name="zeta2">Numero de ultimo reporte z</param>
    ''' <param name="cmdoRDEN">Comando de impresion 0 Impresion el cierre,1 Exportar</param>
    Friend Function PNPReport_AuditoriaPNumero(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim tmpstr As String
        ' Port setup runs before the Try, so an exception from PNPiniciaPuerto reaches the caller
        ' instead of the message box below.
        PNPiniciaPuerto()
        Try
            ' Val keeps the leading digits and Format pads to four places: "12" becomes "0012",
            ' non-numeric text becomes "0000", and a value above 9999 keeps all of its digits.
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            tmpstr = RepMemoriaAuditoriaxNumero(zeta1, zeta2, cmdoRDEN)
            Threading.Thread.Sleep(50)
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Date-range twin of PNPReport_AuditoriaPNumero, with the same port setup, 50 ms pause and OK
    ''' check; the bounds are reordered dates passed to RepMemoriaAuditoriaxFecha.
    ''' </summary>
    Friend Function PNPReport_AuditoriaPFecha(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim tmpstr As String
        PNPiniciaPuerto()
        Try
            ' Slashes are dropped, then the last two, middle two and first two characters are
            ' joined in reverse order, so "dd/mm/yy" becomes "ddmmyy" and then "yymmdd". With a
            ' four-digit year, "ddmmyyyy" still yields the month from Mid(3,2) and the year's last
            ' two digits from Right, giving the same yymmdd form.
            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")
            zeta1 = Right(zeta1, 2) & _
                    Mid(zeta1, 3, 2) & _
                    Left(zeta1, 2)
            zeta2 = Right(zeta2, 2) & _
                    Mid(zeta2, 3, 2) & _
                    Left(zeta2, 2)

            tmpstr = RepMemoriaAuditoriaxFecha(zeta1, zeta2, cmdoRDEN)
            Threading.Thread.Sleep(50)
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' envia un codigo de barras a la impresora fiscal
    ''' </summary>
    ''' <param name="inuma">codigo de barras numerico</param>
    ''' <returns>true o false</returns>
    Public Function PNPCodigoBarra(ByVal inuma As String) As Boolean
        Dim tmpstr As String = ""
        Dim swViable As Boolean = False
        ' Default barcode type letter; only modes 0, 2 and 3 set it, so modes 1, 4, 5 and any
        ' unlisted value send "I".
        Dim tiptCodBarr As String = "I"

        If SItipCodBar = 0 Then
            tiptCodBarr = "C"
            If IsNumeric(inuma) Then
                ' Mode 0 zero-pads a numeric code to twelve digits, so "123" becomes
                ' "000000000123", and Left cuts longer numbers to their first twelve characters.
                ' Non-numeric input leaves an empty payload that is still sent.
                tmpstr = Left(Format(Val(inuma), "000000000000"), 12)
            Else
                tmpstr = ""
            End If
        ElseIf SItipCodBar = 1 Then
            ' Modes 1 to 3 cap the payload at 20 characters and modes 4 and 5 at 120; an unlisted
            ' mode leaves tmpstr empty.
            tmpstr = Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            tiptCodBarr = "I"
            tmpstr = Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            tiptCodBarr = "E"
            tmpstr = Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            tmpstr = Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            tmpstr = Left(inuma, 120)
        End If

        ' Unlike the other wrappers, the reply is compared whole to "OK" rather than split. There
        ' is no Try, so exceptions from BarraCodePrint reach the caller.
        Dim RespImprCodBarra As String = BarraCodePrint(tmpstr, tiptCodBarr, "I")
        If RespImprCodBarra = "OK" Then
            swViable = True
        End If
        Return swViable
    End Function


    ''' <summary>
    ''' Cierre de la impresora fiscal o zeta
    ''' </summary>
    Friend Function PNPCierreZ() As Boolean

        ' Opens the port, sends ReporteZ and returns True only when the first pipe field is OK;
        ' PNPStatusError also calls this to force a Z close.
        PNPiniciaPuerto()
        Try
            Dim tmpstr As String = ReporteZ()
            Dim swImprime As Boolean = False
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                swImprime = True
            End If
            Return swImprime
        Catch ex As Exception
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Cierre parcial de la impresora fiscal o X
    ''' </summary>
    Friend Function PNPCierreX() As Boolean

        ' X-report counterpart of PNPCierreZ; on success ReporteX returns "OK||", whose first
        ' field passes the check.
        PNPiniciaPuerto()
        Try
            Dim tmpstr As String = ReporteX()
            Dim swImprime As Boolean = False

            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                swImprime = True
            End If
            Return swImprime
        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Requests status with parameter "N" and passes the third pipe field of GetTheStatus, which is
    ''' raw reply field 4, to PNPStatusError. A non-OK reply or any exception gives False.
    ''' </summary>
    Friend Function PNPCheckPrinter() As Boolean
        Dim RspStat As String
        Dim isF As Boolean = False

        PNPiniciaPuerto()
        Try
            RspStat = GetTheStatus("N")
            Dim DatoFiscal As String() = Split(RspStat, "|")
            If DatoFiscal(0) = "OK" Then
                If PNPStatusError(DatoFiscal(2)) Then
                    isF = True
                End If
            End If

            Return isF
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a two-character status code to whether work may continue. Codes 00 to 03 return True,
    ''' with 01 and 02 first cancelling or closing the open document. Code 04 forces a Z report but
    ''' returns False, and 08 returns the Z report's own result. Codes 05, 10 to 14 and any other
    ''' value, including an empty string, return False.
    ''' </summary>
    Friend Function PNPStatusError(respPF As String) As Boolean
        Select Case respPF
            Case "00"
                Return True
            Case "01"
                PNPCancelDoc()
                Return True
            Case "02"
                CerrarDNFl()
                Return True
            Case "03"
                Return True
            Case "04"
                MsgBox("Mas de un día desde el último reporte Z." & vbCrLf & "Es necesario realizar un reporte Z", MsgBoxStyle.Exclamation, "Necesario un Reporte Z")
                ' The Z result is discarded here, so the caller gets False even when the Z report
                ' succeeds.
                PNPCierreZ()
                Return False
            Case "05"
                Return False
            Case "08"
                MsgBox("Equipo Bloqueado a la espera de impresión de cierre Z" & vbCrLf & _
                       "Debe Reiniciar la Impresora fiscal" & vbCrLf & _
                       "Imprima un reporte Z al Reiniciar", MsgBoxStyle.Critical, "Reiniciar equipo")
                ' PNPCierreZ calls PNPiniciaPuerto again before sending the Z command.
                If PNPCierreZ() = True Then
                    Return True
                Else
                    Return False
                End If
            Case "10"
                MsgBox("Error critico. Error en BCC RAM" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "11"
                MsgBox("Error critico. Error en BCC ROM" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "12"
                MsgBox("Error critico. Error de formato de FECHA en RAM" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "13"
                MsgBox("Error critico. Error de formato de datos al realizar un Z" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "14"
                MsgBox("Error critico. Limite de memoria fiscal" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False

        End Select
        Return False
    End Function


    ''' <summary>
    ''' genera un reporte de zetas
    ''' </summary>
    ''' <param name="zeta1">Numero del primer reporte z</param>
    ''' <param name="zeta2">Numero de ultimo reporte z</param>
    ''' <param name="cmdoRDEN">Comando de impresion 0 Impresion el cierre,1 Exportar</param>
    Friend Function PNPReport_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean

        Dim tmpstr As String
        PNPiniciaPuerto()
        Try
            ' Same four-place padding as the audit report: "7" becomes "0007".
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            tmpstr = RepMemoriaFiscalxNumero(zeta1, zeta2, cmdoRDEN)
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fiscal memory report by date range; it uses the same yymmdd conversion as
    ''' PNPReport_AuditoriaPFecha but without the 50 ms pause.
    ''' </summary>
    Friend Function PNPReport_FechaZeta(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        Dim tmpstr As String
        PNPiniciaPuerto()
        Try
            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")
            zeta1 = Right(zeta1, 2) & _
                    Mid(zeta1, 3, 2) & _
                    Left(zeta1, 2)
            zeta2 = Right(zeta2, 2) & _
                    Mid(zeta2, 3, 2) & _
                    Left(zeta2, 2)

            tmpstr = RepMemoriaFiscalxFecha(zeta1, zeta2, cmdoRDEN)
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' envia el comanmdo de apertura de gaveta
    ''' </summary>
    ''' <returns>true o false</returns>
    Friend Function PNPGavetaRJ11() As Boolean
        ' The drawer reply is checked like the others; exceptions return False with no message.
        PNPiniciaPuerto()
        Try

            Dim tmpstr As String = AbrirGaveta()
            Dim DatoFiscal As String() = Split(tmpstr, "|")
            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Function PNP_LineaEXFiscal(nlinea As String) As Boolean
        Dim tmpstr As String
        Try

            ' Extra lines are cut to 64 characters before being sent, so longer text is truncated
            ' without notice.
            tmpstr = ItemExtra(Left(nlinea, 64))

            Dim DatoFiscal As String() = Split(tmpstr, "|")

            If DatoFiscal(0) = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' determina el codigo del plu a enviar al fiscal
    ''' </summary>
    ''' <param name="ecode">Codigo del producto</param>
    ''' <param name="lacant">Cantidad vendida</param>
    ''' <param name="elpedid">Numero de pedido incrementado al dia</param>
    ''' <returns>el codigo del plu</returns>
    Private Function PrepareCodeClic(ByVal ecode As String, lacant As String, elpedid As String, elitem As Integer) As String
        Dim numerotal As String = ""
        ' Randomize reseeds Rnd from the system timer; only modes 4 and 5 use the random digits.
        Randomize()
        If CodPartfis = 1 Then
            numerotal = ecode
        ElseIf CodPartfis = 2 Then
            ' Mode 2 appends the quantity with commas and periods removed, so code "P7" with
            ' quantity "1.500" gives "P71500".
            numerotal = ecode & Replace(Replace(lacant, ",", ""), ".", "")
        ElseIf CodPartfis = 3 Then
            ' Mode 3 joins code, order number and item index as text, so "P7", "12" and 3 give
            ' "P7123".
            numerotal = ecode & elpedid & elitem
        ElseIf CodPartfis = 4 Then
            ' Rnd lies in [0,1), so 10000*Rnd is below 10000. Format rounds to a whole number
            ' padded to five digits, from "00000" up to "10000" when rounding reaches it.
            Dim randomnum As String = Format(Val(10000 * Rnd), "00000")
            numerotal = ecode & elpedid & elitem & randomnum
        ElseIf CodPartfis = 5 Then
            ' Mode 5 drops the order number and appends six random digits the same way; an
            ' unlisted mode returns an empty string.
            Dim randomnum As String = Format(Val(100000 * Rnd), "000000")
            numerotal = ecode & elitem & randomnum
        End If

        Return numerotal
    End Function

    ''' <summary>
    ''' funcion que envia el comando de cerrar el puerto serial al fiscal
    ''' </summary>
    ''' <returns>String para manejo del flujo</returns>
    Private Function ClosePort() As String
        ' Returns "ER" when no port object exists; an already closed port still returns "OK", so
        ' repeated calls all report OK.
        If PuertoFiscalPrinter Is Nothing Then
            Return "ER"
        End If
        Try
            If PuertoFiscalPrinter.IsOpen Then
                PuertoFiscalPrinter.Close()
            End If
            Return "OK"
        Catch ex As Exception
            Return "ER"
        End Try
    End Function


    ''' <summary>
    ''' Obtiene el serial de la impresora
    ''' </summary>
    ''' <returns>Serial de la impresora</returns>
    Private Function ObtenerSerialyRif() As String
        Try
            Dim ncomand As String = "128"
            ' The array has nine slots but only indices 0 to 7 are filled. The Write sends Length
            ' - 1 = 8 bytes, so the last slot is never sent, although GettheBcc receives the whole
            ' array.
            Dim PTRbufferToSend(8) As Byte
            PTRbufferToSend(0) = STX
            PTRbufferToSend(1) = SEC
            PTRbufferToSend(2) = ncomand
            PTRbufferToSend(3) = ETX
            Dim ttbcc As Byte() = GettheBcc(PTRbufferToSend)
            PTRbufferToSend(4) = ttbcc(0)
            PTRbufferToSend(5) = ttbcc(1)
            PTRbufferToSend(6) = ttbcc(2)
            PTRbufferToSend(7) = ttbcc(3)
            PuertoFiscalPrinter.Write(PTRbufferToSend, 0, PTRbufferToSend.Length - 1)
            Dim cadenaRecepcion As String = RecibirComando()

            ' Field 3 of the Chr(28)-split reply is the part checked by ValidarRespuestas, and
            ' field 4 is returned with it. A reply with too few fields raises an index error,
            ' which the Catch turns into the generic ER string.
            Dim tmpstr As String() = Split(cadenaRecepcion, Chr(28))
            Dim datosokerr As String() = Split(ValidarRespuestas(tmpstr(3)), "|")
            If datosokerr(0) = "OK" Then
                Return "OK|" & tmpstr(3) & "|" & tmpstr(4)
            Else
                Return "ER|" & datosokerr(1) & "|" & datosokerr(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function
    ''' <summary>
    ''' Busca el estatus de la impredora fiscal
    ''' </summary>
    ''' <param name="nNcarac">Numero de caracteres en la respusta</param>
    ''' <returns>Estatus de la impresora fiscal</returns>
    Private Function GetTheStatus(ByVal nNcarac As String) As String
        Try

            ' &H38 becomes Decimal 56, is stored as the string "56" and converts back to byte 56
            ' when assigned to the frame.
            Dim ncomand As String = Convert.ToDecimal(&H38)
            Dim PTRbufferToSend(9) As Byte
            PTRbufferToSend(0) = STX
            PTRbufferToSend(1) = SEC
            PTRbufferToSend(2) = ncomand
            PTRbufferToSend(3) = SEP
            ' Only the first character of nNcarac is sent, as its character code; an empty
            ' argument makes Asc throw, and the method returns the generic ER string.
            PTRbufferToSend(4) = Asc(nNcarac)
            PTRbufferToSend(5) = ETX
            Dim ttbcc As Byte() = GettheBcc(PTRbufferToSend)
            PTRbufferToSend(6) = ttbcc(0)
            PTRbufferToSend(7) = ttbcc(1)
            PTRbufferToSend(8) = ttbcc(2)
            PTRbufferToSend(9) = ttbcc(3)

            ' This frame fills all ten slots, so the full Length is written, unlike the nine-slot
            ' frames that send Length - 1.
            PuertoFiscalPrinter.Write(PTRbufferToSend, 0, PTRbufferToSend.Length)
            Dim cadenaRecepcion As String = RecibirComando()

            Dim tmpstr As String() = Split(cadenaRecepcion, Chr(28))
            Dim datosokerr As String() = Split(ValidarRespuestas(tmpstr(3)), "|")
            If datosokerr(0) = "OK" Then
                Dim Xlpi As Integer
                Dim Newrespuesta As String = ""
                ' Every reply field from index 3 on is re-joined with a trailing pipe, so callers
                ' see "OK|field3|field4|...". That is why PNPCheckPrinter reads index 2 for raw
                ' field 4.
                For Xlpi = 3 To UBound(tmpstr)
                    Newrespuesta = Newrespuesta & tmpstr(Xlpi) & "|"
                Next
                Return "OK" & "|" & Newrespuesta
            Else
                Return "ER|" & datosokerr(1) & "|" & datosokerr(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function

    ''' <summary>
    ''' Avanza el papel de la impresora termica
    ''' </summary>
    ''' <returns>OK | ER</returns>
    Private Function AvancedePapel() As String
        Try

            ' Sends command &H50 (byte 80) with no parameters. Success is reduced to "OK||" so
            ' callers get the same three-field shape as an error reply.
            Dim ncomand As String = Convert.ToDecimal(&H50)
            Dim PTRbufferToSend(8) As Byte
            PTRbufferToSend(0) = STX
            PTRbufferToSend(1) = SEC
            PTRbufferToSend(2) = ncomand
            PTRbufferToSend(3) = ETX
            Dim ttbcc As Byte() = GettheBcc(PTRbufferToSend)
            PTRbufferToSend(4) = ttbcc(0)
            PTRbufferToSend(5) = ttbcc(1)
            PTRbufferToSend(6) = ttbcc(2)
            PTRbufferToSend(7) = ttbcc(3)
            PuertoFiscalPrinter.Write(PTRbufferToSend, 0, PTRbufferToSend.Length - 1)
            Dim cadenaRecepcion As String = RecibirComando()

            Dim tmpstr As String() = Split(cadenaRecepcion, Chr(28))
            Dim datosokerr As String() = Split(ValidarRespuestas(tmpstr(3)), "|")
            If datosokerr(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & datosokerr(1) & "|" & datosokerr(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function
    ''' <summary>
    ''' Corta la cinta de la impresora termica
    ''' </summary>
    ''' <returns>OK | ER</returns>
    Private Function CortarPapel() As String
        Try

            ' Uses the same frame and reply handling as AvancedePapel; only the command byte
            ' differs, &H4B (75).
            Dim ncomand As String = Convert.ToDecimal(&H4B)
            Dim PTRbufferToSend(8) As Byte
            PTRbufferToSend(0) = STX
            PTRbufferToSend(1) = SEC
            PTRbufferToSend(2) = ncomand
            PTRbufferToSend(3) = ETX
            Dim ttbcc As Byte() = GettheBcc(PTRbufferToSend)
            PTRbufferToSend(4) = ttbcc(0)
            PTRbufferToSend(5) = ttbcc(1)
            PTRbufferToSend(6) = ttbcc(2)
            PTRbufferToSend(7) = ttbcc(3)
            PuertoFiscalPrinter.Write(PTRbufferToSend, 0, PTRbufferToSend.Length - 1)
            Dim cadenaRecepcion As String = RecibirComando()

            Dim tmpstr As String() = Split(cadenaRecepcion, Chr(28))
            Dim datosokerr As String() = Split(ValidarRespuestas(tmpstr(3)), "|")
            If datosokerr(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & datosokerr(1) & "|" & datosokerr(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function
    ''' <summary>
    ''' Reporte X de diario fiscal
    ''' </summary>
    ''' <returns>OK | ER</returns>
    Private Function ReporteX() As String
        Try
            Dim ncomand As String = Convert.ToDecimal(&H39)
            ' Thirteen slots with indices 0 to 11 filled: command 57, two SEP-prefixed parameters
            ' that convert to 88 and 80, ETX and four check bytes. Length - 1 sends exactly the 12
            ' filled bytes.
            Dim PTRbufferToSend(12) As Byte
            PTRbufferToSend(0) = STX
            PTRbufferToSend(1) = SEC
            PTRbufferToSend(2) = ncomand
            PTRbufferToSend(3) = SEP
            PTRbufferToSend(4) = "88"
            PTRbufferToSend(5) = SEP
            PTRbufferToSend(6) = "080"
            PTRbufferToSend(7) = ETX
            Dim ttbcc As Byte() = GettheBcc(PTRbufferToSend)
            PTRbufferToSend(8) = ttbcc(0)
            PTRbufferToSend(9) = ttbcc(1)
            PTRbufferToSend(10) = ttbcc(2)
            PTRbufferToSend(11) = ttbcc(3)
            PuertoFiscalPrinter.Write(PTRbufferToSend, 0, PTRbufferToSend.Length - 1)
            ' Waits 10 ms after writing the frame before RecibirComando reads the reply.
            Threading.Thread.Sleep(10)
            Dim cadenaRecepcion As String = RecibirComando()

            Dim tmpstr As String() = Split(cadenaRecepcion, Chr(28))
            Dim datosokerr As String() = Split(ValidarRespuestas(tmpstr(3)), "|")
            If datosokerr(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & datosokerr(1) & "|" & datosokerr(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try

    End Function


End Class
