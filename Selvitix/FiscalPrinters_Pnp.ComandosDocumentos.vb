Imports System.IO.Ports
Imports System.Threading

Partial Public Class FiscalPrinters_Pnp

    ''' <summary>
    ''' Sends the same twelve-byte frame as ReporteX with command 57, which is the same byte as
    ''' &amp;H39. The only difference is at index 4, which holds 90 instead of 88. Success comes
    ''' back as "OK||" so that callers can split it into three fields.
    ''' </summary>
    Private Function ReporteZ() As String
        Try
            Dim nCommand As String = Convert.ToDecimal(57)
            Dim bufferX(12) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = SEP
            bufferX(4) = "090"
            bufferX(5) = SEP
            bufferX(6) = "080"
            bufferX(7) = ETX

            ' For this frame the sum is 2+32+57+28+90+28+80+3 = 320, which is hex 140. The four
            ' BCC bytes are therefore the ASCII codes of "0140": 48, 49, 52, 48.
            Nsum = GettheBcc(bufferX)
            bufferX(8) = Nsum(0)
            bufferX(9) = Nsum(1)
            bufferX(10) = Nsum(2)
            bufferX(11) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length - 1)
            ' The 10 ms pause comes before RecibirComando, which then waits another 60 ms before
            ' its first read.
            Thread.Sleep(10)
            Dim nres As String = RecibirComando()
            Dim ArrRes() As String = Split(nres, Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Ares(1) & "|" & Ares(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' This is Public and does not open the port, unlike PNPGavetaRJ11. Called directly on a closed
    ''' port, Write throws and the Catch returns the generic error text.
    ''' </summary>
    Public Function AbrirGaveta() As String
        Try
            Dim nCommand As String = Convert.ToDecimal(123)
            ' Nine slots with eight filled: STX, SEC, command 123, ETX and four BCC bytes. Length
            ' - 1 sends exactly those eight.
            Dim bufferX(8) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = ETX

            Nsum = GettheBcc(bufferX)
            bufferX(4) = Nsum(0)
            bufferX(5) = Nsum(1)
            bufferX(6) = Nsum(2)
            bufferX(7) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length - 1)
            Dim nres As String = RecibirComando()
            Dim ArrRes() As String = Split(nres, Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Ares(1) & "|" & Ares(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command 77 with a one-character argument. It returns "OK|" followed by the reply
    ''' fields from 3 up to, but not including, the last one.
    ''' </summary>
    Private Function ConsultarConfiguraciones(ByVal nNcarac As String) As String
        Try
            Dim nCommand As String = Convert.ToDecimal(77)

            Dim bufferX(9) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = SEP
            ' Only the first character is sent. An empty nNcarac makes Asc throw, and the generic
            ' ER text is returned.
            bufferX(4) = Asc(nNcarac)
            bufferX(5) = ETX

            Nsum = GettheBcc(bufferX)
            bufferX(6) = Nsum(0)
            bufferX(7) = Nsum(1)
            bufferX(8) = Nsum(2)
            bufferX(9) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length)

            Dim nres As String = RecibirComando()
            Dim ArrRes() As String = Split(nres, Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Dim i As Integer
                Dim Aresultados As String = ""
                ' The loop stops one field short of the end. A reply split into fields 0 to 5
                ' yields "OK|f3|f4|", and one with only fields 0 to 3 yields "OK|".
                For i = 3 To UBound(ArrRes) - 1
                    Aresultados = Aresultados & ArrRes(i) & "|"
                Next
                Return "OK|" & Aresultados
            Else
                Return "ER|" & Ares(1) & "|" & Ares(2)
            End If

        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Renders each byte as three decimal digits followed by a space, so {2, 32, 57} becomes "002
    ''' 032 057 " with a trailing space.
    ''' </summary>
    Private Function Mostrarqueenvio(ByVal nsum() As Byte) As String
        Mostrarqueenvio = ""
        Dim i As Integer
        For i = 0 To UBound(nsum)
            Mostrarqueenvio += Format(nsum(i), "000") & " "
        Next
        Return Mostrarqueenvio
    End Function

    ''' <summary>
    ''' Text starting with "ERROR" has its remaining characters looked up in ErrorCheck, so
    ''' "ERROR1E" gives "ER|  ERROR COMANDO |  ERROR COMANDO ". The message is repeated so that
    ''' callers reading index 1 or index 2 both get it. Anything else, including an empty field,
    ''' counts as success and gives "OK||".
    ''' </summary>
    Private Function ValidarRespuestas(ByVal nname As String) As String
        If Left(nname, 5) = "ERROR" Then
            Dim Nfxnum As String = Mid(nname, 6)
            Dim Ncmd As String = ErrorCheck(Nfxnum)
            Return "ER|" & Ncmd & "|" & Ncmd
        Else
            Return "OK||"
        End If
    End Function

    ''' <summary>
    ''' Sums every byte of the array, so it must be called after ETX is placed and while the BCC
    ''' slots are still zero; zero slots add nothing. The sum is written as four uppercase hex
    ''' digits, and each digit becomes its ASCII code.
    ''' </summary>
    Private Function GettheBcc(ByVal nsum() As Byte) As Byte()
        Dim BCC As Integer = 0
        Dim i As Integer
        For i = 0 To UBound(nsum)
            BCC += nsum(i)
        Next
        Dim BCChexa As String = Hex(BCC)

        ' A sum above FFFF has five hex digits and gives a negative count. That makes StrDup
        ' throw, and the calling command's Catch returns the generic ER text.
        Dim Como_Es As Integer = (4 - Len(BCChexa))
        Dim ComoQueda As String = StrDup(Como_Es, "0") & BCChexa

        Dim NSum2(3) As Byte
        Dim nLetra As String
        Dim let2 As Decimal

        nLetra = Left(ComoQueda, 1)
        let2 = Asc(nLetra)
        NSum2(0) = Convert.ToByte(let2)

        nLetra = Mid(ComoQueda, 2, 1)
        let2 = Asc(nLetra)
        NSum2(1) = Convert.ToByte(let2)

        nLetra = Mid(ComoQueda, 3, 1)
        let2 = Asc(nLetra)
        NSum2(2) = Convert.ToByte(let2)

        nLetra = Mid(ComoQueda, 4, 1)
        let2 = Asc(nLetra)
        NSum2(3) = Convert.ToByte(let2)

        Return NSum2

    End Function

    ''' <summary>
    ''' Returns one byte per character plus one extra zero, since varcadena(Nlen) has Nlen + 1
    ''' slots. Callers take UBound as the character count and copy indices 0 to UBound - 1, so the
    ''' trailing zero is never sent. An empty string gives a one-slot array with UBound 0.
    ''' </summary>
    Private Function DevolverTextoFormateado(ByVal Ntexto As String) As Byte()
        Dim Nlen As Integer = Len(Ntexto)
        Dim varcadena(Nlen) As Byte
        Dim i As Integer
        Dim nCaracter As String

        For i = 0 To Nlen - 1
            nCaracter = Mid(Ntexto, i + 1, 1)
            ' Asc gives the code in the system's ANSI code page, and a code that does not fit a
            ' byte throws OverflowException. The callers build these arrays before their Try, so
            ' that exception reaches their own caller.
            varcadena(i) = Asc(nCaracter)
        Next

        Return varcadena
    End Function

    ''' <summary>
    ''' Codes are matched as exact text after trimming, so "1" or "1e" do not match "01" or "1E". An
    ''' empty or unlisted code returns an empty message, which leaves the ER reply with blank text.
    ''' </summary>
    Public Function ErrorCheck(ByVal nerror As String) As String
        Dim NER As String = Trim(nerror)
        Select Case NER
            Case ""
                Return ""
            Case "0"
                Return "ERRORES EN CAMPO DE DATOS "
            Case "01"
                Return " EN CAMPO 1 "
            Case "02"
                Return " EN CAMPO 2 "
            Case "03"
                Return " EN CAMPO 3 "
            Case "04"
                Return " EN CAMPO 4 "
            Case "05"
                Return " EN CAMPO 5 "
            Case "06"
                Return " EN CAMPO 6 "
            Case "07"
                Return " EN CAMPO 7 "
            Case "08"
                Return " EN CAMPO 8 "
            Case "09"
                Return " EN CAMPO 9 "
            Case "10"
                Return " EN CAMPO 10 "
            Case "11"
                Return " EN CAMPO 11 "
            Case "12"
                Return " EN CAMPO 12 "
            Case "13"
                Return " EN CAMPO 19 "
            Case "14"
                Return " ERRORES BUS L2C "
            Case "15"
                Return " LINEA L2C "
            Case "16"
                Return " BCC RAM "
            Case "17"
                Return " BCC ROM 0 "
            Case "18"
                Return " BCC ROM 4 "
            Case "1E"
                Return "  ERROR COMANDO "
            Case "1F"
                Return " 1F ERROR AL VERIFICAR COMANDO "
            Case "21"
                Return "COMANDO NO VALIDO PARA ESTADO FISCAL "
            Case "3D"
                Return " EN CANTIDAD ITEM "
            Case "5F"
                Return "EN TRAMA DE DATOS (BCC)"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Returns the text between the first STX and the next ETX, without either byte or anything
    ''' after the ETX. It returns "ER" when the port is closed and "TO" on a TimeoutException; other
    ''' exceptions go to the caller.
    ''' </summary>
    Public Function RecibirComando() As String
        Try

            If Not PuertoFiscalPrinter.IsOpen() Then
                Return "ER"
            End If

            PuertoFiscalPrinter.ReadTimeout = 3000
            Dim nres As String = ""
            Dim vuelta As Integer = 0
            Dim procesobien As Boolean = False
            Dim recibi As Boolean = False
            Dim buffer1 As String = ""
            Do
                Thread.Sleep(60)
                nres = PuertoFiscalPrinter.ReadExisting
                ' The STX and ETX positions are taken before the new data is appended, so a frame
                ' is only noticed on the pass after it arrives, one extra 60 ms sleep. At most 60
                ' passes of 60 ms are made, about 3.6 seconds plus read time.
                Dim poststx As Short = InStr(buffer1, Chr(2))
                Dim postetx As Short = InStr(buffer1, Chr(3))
                buffer1 = buffer1 & nres
                ' Only presence is checked, not order, so an ETX that arrives before the STX also
                ' ends the loop.
                If poststx > 0 And postetx > 0 Then
                    recibi = True
                End If
                vuelta += 1
            Loop While (Not recibi) And vuelta <> 60
            Try
                ' With no frame, the buffer is doubled around an STX so that Aresul(1) exists. An
                ' empty buffer then returns "", and "abc" becomes "abc" + STX + "abc" and returns
                ' "abc". This path never yields "TO".
                If Not recibi Then buffer1 = buffer1 & Chr(2) & buffer1
                Dim Aresul() As String = Split(buffer1, Chr(2))
                ' Aresul(1) runs from the first STX to the next STX or the end, and Lineas(0) cuts
                ' it at the first ETX.
                Dim Lineas() As String = Split(Aresul(1), Chr(3))
                Return Lineas(0)
            Catch ex As Exception
                Return "ER"
            End Try

        Catch tex As TimeoutException
            Return "TO"
        End Try

    End Function

    ''' <summary>
    ''' Sends command 88 with the date and the time as two text fields, byte by byte as given, with
    ''' no format check here.
    ''' </summary>
    Private Function CambioFechaHora(ByVal FechaX As String, ByVal HoraX As String) As String
        Dim FechaXArr() As Byte = DevolverTextoFormateado(FechaX)
        Dim HoraXArr() As Byte = DevolverTextoFormateado(HoraX)

        Try
            Dim nCommand As String = Convert.ToDecimal(88)
            Dim ni As Integer = UBound(FechaXArr)
            Dim nj As Integer = UBound(HoraXArr)

            ' Ten framing bytes (STX, SEC, command, two SEP, ETX and four BCC) plus the two text
            ' lengths fill every slot. For example, "251223" and "1430" give 20 slots, with ETX at
            ' index 15 and BCC at 16 to 19, so the full Length is written.
            Dim bufferX(9 + ni + nj) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = SEP

            Dim nPos As Integer = 4
            Dim i As Integer
            For i = 0 To ni - 1
                bufferX(nPos) = FechaXArr(i)
                nPos = nPos + 1
            Next
            bufferX(nPos) = SEP
            nPos = nPos + 1
            For i = 0 To nj - 1
                bufferX(nPos) = HoraXArr(i)
                nPos = nPos + 1
            Next
            bufferX(nPos) = ETX

            Nsum = GettheBcc(bufferX)
            nPos = nPos + 1
            bufferX(nPos) = Nsum(0)
            nPos = nPos + 1
            bufferX(nPos) = Nsum(1)
            nPos = nPos + 1
            bufferX(nPos) = Nsum(2)
            nPos = nPos + 1
            bufferX(nPos) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length)
            Dim nres As String = RecibirComando()

            ' Appending one Chr(28) means a reply with exactly three fields yields an empty
            ' ArrRes(3), which ValidarRespuestas treats as success. Replies with four or more
            ' fields still have their own field 3 checked.
            Dim ArrRes() As String = Split(nres & Chr(28), Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Ares(1) & "|" & Ares(2)
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Command 72 has no data field. All eight slots are filled, so the full Length is written, the
    ''' same count the nine-slot commands send with Length - 1.
    ''' </summary>
    Private Function AbrirDNFl() As String
        Try
            Dim nCommand As String = Convert.ToDecimal(72)

            Dim bufferX(7) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = ETX


            Nsum = GettheBcc(bufferX)
            bufferX(4) = Nsum(0)
            bufferX(5) = Nsum(1)
            bufferX(6) = Nsum(2)
            bufferX(7) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length)
            Dim nres As String = RecibirComando()
            ' Uses the same Chr(28) padding as CambioFechaHora, so a three-field reply counts as
            ' success.
            Dim ArrRes() As String = Split(nres & Chr(28), Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Ares(1) & "|" & Ares(2)
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Sends command 73 with the text as one field. No length limit is applied here, unlike the
    ''' 64-character cut in PNP_LineaEXFiscal.
    ''' </summary>
    Private Function TextoDNFl(ByVal Ntexto As String) As String
        Dim TextoArr() As Byte = DevolverTextoFormateado(Ntexto)
        Try
            Dim nCommand As String = Convert.ToDecimal(73)

            Dim nj As Integer = UBound(TextoArr)
            ' Nine framing bytes plus the text length, all filled. For example, "HOLA" gives 13
            ' slots, with ETX at index 8 and BCC at 9 to 12. Empty text still sends STX, SEC,
            ' command, SEP, ETX and the BCC.
            Dim bufferX(7 + nj + 1) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = SEP

            Dim nPos As Integer = 4
            Dim i As Integer
            For i = 0 To nj - 1
                bufferX(nPos) = TextoArr(i)
                nPos = nPos + 1
            Next
            bufferX(nPos) = ETX
            nPos = nPos + 1

            Nsum = GettheBcc(bufferX)
            bufferX(nPos) = Nsum(0)
            nPos = nPos + 1
            bufferX(nPos) = Nsum(1)
            nPos = nPos + 1
            bufferX(nPos) = Nsum(2)
            nPos = nPos + 1
            bufferX(nPos) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length)

            Dim nres As String = RecibirComando()
            Dim ArrRes() As String = Split(nres & Chr(28), Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Ares(1) & "|" & Ares(2)

            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Command 74 with one data byte, 78, and ten filled slots written in full. PNPStatusError
    ''' calls this for status "02". The reply is not padded with Chr(28), so it needs four fields.
    ''' </summary>
    Private Function CerrarDNFl() As String
        Try
            Dim nCommand As String = Convert.ToDecimal(74)

            Dim bufferX(9) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = SEP
            bufferX(4) = "078"
            bufferX(5) = ETX


            Nsum = GettheBcc(bufferX)
            bufferX(6) = Nsum(0)
            bufferX(7) = Nsum(1)
            bufferX(8) = Nsum(2)
            bufferX(9) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length)

            Dim nres As String = RecibirComando()
            Dim ArrRes() As String = Split(nres, Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Return "OK||"
            Else
                Return "ER|" & Ares(1) & "|" & Ares(2)
            End If
        Catch ex As Exception

            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Builds command 64 from Nnombre, Nrif and fixed fields, and returns True or False rather than
    ''' the "OK|" text the other commands return. Both text arrays are built before the Try, so a
    ''' conversion error there reaches the caller.
    ''' </summary>
    Private Function AbrirFactura(ByVal Nnombre As String, ByVal Nrif As String) As Boolean
        Dim nombre() As Byte = DevolverTextoFormateado(Nnombre)
        Dim rif() As Byte = DevolverTextoFormateado(Nrif)
        Try
            Dim nCommand As String = Convert.ToDecimal(64)
            Dim ni As Integer = UBound(nombre)
            Dim ir As Integer = UBound(rif)
            ' An empty text is sent as the single byte 127, hence Math.Max(..., 1). The fixed part
            ' is 21 bytes, so "ANA" and "V123" give 28 slots, with ETX at index 23 and BCC at 24
            ' to 27, and every slot is filled.
            Dim bufferX(20 + Math.Max(ni, 1) + Math.Max(ir, 1)) As Byte
            Dim Nsum() As Byte

            bufferX(0) = STX
            bufferX(1) = SEC
            bufferX(2) = nCommand
            bufferX(3) = SEP

            Dim nj As Integer = 4
            Dim i As Integer

            If ni = 0 Then
                bufferX(nj) = 127
                nj += 1
            Else
                For i = 0 To ni - 1
                    bufferX(nj) = nombre(i)
                    nj += 1
                Next
            End If
            bufferX(nj) = SEP
            nj += 1

            If ir = 0 Then
                bufferX(nj) = 127
                nj += 1
            Else
                For i = 0 To ir - 1
                    bufferX(nj) = rif(i)
                    nj += 1
                Next
            End If
            bufferX(nj) = SEP
            nj += 1

            ' Eleven fixed bytes follow in this order: SEC, four SEP, 78, SEP, 127, SEP, SEC and
            ' ETX.
            bufferX(nj) = SEC
            nj += 1

            bufferX(nj) = SEP
            nj += 1

            bufferX(nj) = SEP
            nj += 1

            bufferX(nj) = SEP
            nj += 1

            bufferX(nj) = SEP
            nj += 1

            bufferX(nj) = "078"
            nj += 1


            bufferX(nj) = SEP
            nj += 1
            bufferX(nj) = "127"
            nj += 1
            bufferX(nj) = SEP
            nj += 1
            bufferX(nj) = SEC
            nj += 1
            bufferX(nj) = ETX

            Nsum = GettheBcc(bufferX)
            nj += 1
            bufferX(nj) = Nsum(0)
            nj += 1
            bufferX(nj) = Nsum(1)
            nj += 1
            bufferX(nj) = Nsum(2)
            nj += 1
            bufferX(nj) = Nsum(3)

            PuertoFiscalPrinter.Write(bufferX, 0, bufferX.Length)

            Dim nres As String = RecibirComando()
            ' Appending "" adds nothing, so a reply with fewer than four fields throws at
            ' ArrRes(3) and the Catch returns False.
            Dim ArrRes() As String = Split(nres & "", Chr(28))
            Dim Ares() As String = Split(ValidarRespuestas(ArrRes(3)), "|")
            If Ares(0) = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
