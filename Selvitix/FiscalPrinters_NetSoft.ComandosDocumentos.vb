' Builds command frames for a fiscal printer, writes them to the serial port PuertoFiscalPrinter
' and turns the printer's reply into a status. Each command method fills a byte array with STX,
' SEC, a command byte and any fields separated by SEP, then ETX, then four ASCII hex digits from
' GettheBcc. It writes the array and waits in RecibirComando for the text between the reply's
' ChrW(2) and ChrW(3). That text is split on ChrW(28), and its fourth field goes through
' ValidarRespuestas and ErrorCheck to become "OK||" or "ER|message|message". The string commands
' return that result, and the invoice and credit-note openers reduce it to True or False. A reply
' is not matched to its request, so each command takes whatever the port delivers next.
Partial Public Class FiscalPrinters_NetSoft

    ''' <summary>
    ''' Sends command 77 in a ten-byte frame: STX, SEC, 77, SEP, the character code of the first
    ''' character of nNcarac, ETX and four checksum digits. On success it returns "OK|" followed by
    ''' reply fields from the fourth up to the next-to-last, each ending in "|".
    ''' </summary>
    Private Function ConsultarConfiguraciones(ByVal nNcarac As String) As String
        Try
            Dim Nsecuencia As String
            Nsecuencia = System.Convert.ToDecimal(77)
            Dim nsum(9) As Byte
            nsum(0) = STX
            nsum(1) = SEC
            nsum(2) = Nsecuencia
            nsum(3) = SEP
            nsum(4) = Asc(nNcarac) 'Asignando el Campo Nombre
            nsum(5) = ETX
            ' The checksum is taken while positions 6 to 9 are still zero, so it covers exactly
            ' STX through ETX.
            Dim nBCC As Byte() = GettheBcc(nsum)
            nsum(6) = nBCC(0)
            nsum(7) = nBCC(1)
            nsum(8) = nBCC(2)
            nsum(9) = nBCC(3)
            PuertoFiscalPrinter.Write(nsum, 0, nsum.Length)
            Dim ncomand As String = RecibirComando()
            ' As in CerrarDNFl, the reply is split without an appended ChrW(28), so a reply with
            ' fewer than four fields makes ndata(3) throw and ends in the generic error string
            ' from the Catch.
            Dim ndata() As String = Split(ncomand, ChrW(28))
            Dim Nstatus() As String = Split(ValidarRespuestas(ndata(3)), "|")
            ' The ChrW pairs spell "OK" and "ER", the first part of ValidarRespuestas's result.
            If Nstatus(0) = ChrW(&H4F) & ChrW(&H4B) Then
                Dim nm As Integer
                Dim nsend As String = ""
                ' The last field is left out: for fields a, b, c, d, e, f the loop runs over d and
                ' e, and the method returns "OK|d|e|".
                For nm = 3 To UBound(ndata) - 1
                    nsend = nsend & ndata(nm) & "|"
                Next
                Return ChrW(&H4F) + ChrW(&H4B) & "|" & nsend
            Else
                Return ChrW(&H45) & ChrW(&H52) & "|" & Nstatus(1) & "|" & Nstatus(2)
            End If
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Renders a byte array as three-digit decimal values, each followed by a space; {2, 77, 28}
    ''' gives "002 077 028 ". Nothing is written to the port.
    ''' </summary>
    Private Function Mostrarqueenvio(ByVal nsum() As Byte) As String
        Dim i As Integer
        Dim ss As String
        ss = ""
        For i = 0 To UBound(nsum)
            ss = ss & Format(nsum(i), "000") & " "
        Next
        Return ss
    End Function

    ''' <summary>
    ''' Text starting with "ERROR" yields "ER|msg|msg" with the ErrorCheck message repeated;
    ''' anything else, including an empty field, yields "OK||". Both forms split on "|" into three
    ''' parts, which the callers read as Nstatus(0) to Nstatus(2).
    ''' </summary>
    Private Function ValidarRespuestas(ByVal nname As String) As String
        If Left(nname, 5) = "ERROR" Then
            ' Mid from position 6 keeps everything after "ERROR", including a leading space that
            ' ErrorCheck trims: "ERROR 3D" passes " 3D".
            Dim Ndata As String = Mid(nname, 6)
            Dim Nerror As String = ErrorCheck(Ndata)
            Return "ER" & "|" & Nerror & "|" & Nerror
        Else
            Return "OK||"
        End If
    End Function

    ''' <summary>
    ''' Sums every byte, writes the total as uppercase hexadecimal left-padded with zeros to four
    ''' digits, and returns the ASCII codes of those digits. A total of 419 is 1A3, padded to 01A3
    ''' and returned as 48, 49, 65, 51. Callers pass the whole frame with the checksum slots still
    ''' zero, so those slots add nothing. The padding assumes a total of at most 65535.
    ''' </summary>
    Private Function GettheBcc(ByVal nsum() As Byte) As Byte()
        Dim i As Integer
        Dim Ntot As Integer = 0
        For i = 0 To UBound(nsum)
            Ntot = Ntot + nsum(i)
        Next
        Dim Nstring As String = Hex(Ntot)
        Dim Nlong As Integer = 4 - Len(Nstring)
        Dim NstringAj As String = StrDup(Nlong, "0") & Nstring
        Dim NBCC(3) As Byte
        Dim NLetra As String = Left(NstringAj, 1)
        Dim Caracter As Decimal = Asc(NLetra)
        NBCC(0) = Caracter
        NLetra = Mid(NstringAj, 2, 1)
        Caracter = Asc(NLetra)
        NBCC(1) = Caracter
        NLetra = Mid(NstringAj, 3, 1)
        Caracter = Asc(NLetra)
        NBCC(2) = Caracter
        NLetra = Mid(NstringAj, 4, 1)
        Caracter = Asc(NLetra)
        NBCC(3) = Caracter
        Return NBCC
    End Function
    ''' <summary>
    ''' The array is declared with upper bound Len(Ntexto), so it holds one extra zero byte and its
    ''' UBound equals the text length. "AB" gives {65, 66, 0} with UBound 2, and an empty string
    ''' gives {0} with UBound 0. Callers use UBound as the field length and copy indexes 0 to UBound
    ''' - 1, so the zero byte is never sent.
    ''' </summary>
    Private Function DevolverTextoFormateado(ByVal Ntexto As String) As Byte()
        Dim NLitem As Integer = Len(Ntexto)
        Dim i As Integer
        Dim NBUFFERitem(NLitem) As Byte
        Dim NLetra As String
        For i = 0 To NLitem - 1
            NLetra = Mid(Ntexto, i + 1, 1)
            NBUFFERitem(i) = Asc(NLetra)
        Next
        Return NBUFFERitem
    End Function

    ''' <summary>
    ''' Codes are compared as exact strings after trimming, so "0" and "00" differ and "1" matches
    ''' nothing. Empty or unlisted codes give an empty message, which leaves "ER||" as the caller's
    ''' result.
    ''' </summary>
    Public Function ErrorCheck(ByVal nerror As String) As String
        Select Case Trim(nerror)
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
            Case "A"
                Return " EN CAMPO 10"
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
    ''' Returns the text between the first ChrW(2) and the next ChrW(3). It returns "ER" when the
    ''' port is closed or no ChrW(2) arrived, and "TO" on a TimeoutException.
    ''' </summary>
    Public Function RecibirComando() As String
        Try
            If Not PuertoFiscalPrinter.IsOpen Then
                Return "ER"
            End If
            ' ReadExisting returns at once with whatever is buffered, so the loop below does the
            ' waiting: at most 30 passes of 60 ms, about 1.8 seconds plus read time.
            PuertoFiscalPrinter.ReadTimeout = 1000
            Dim mText As String = ""
            Dim nConta As Integer = 0
            Dim nrc As Boolean = False
            Dim natiende As Boolean = False
            Dim nrcTOTAL As String = ""
            Do
                Threading.Thread.Sleep(60)
                mText = PuertoFiscalPrinter.ReadExisting()
                ' Both markers are searched in the text gathered before this pass's data is
                ' appended, so a reply that arrives whole in one read ends the loop on the
                ' following pass. The test needs only both characters present, in any order.
                Dim Npos As Short = InStr(nrcTOTAL, ChrW(2))
                Dim Npos2 As Short = InStr(nrcTOTAL, ChrW(3))
                nrcTOTAL = nrcTOTAL & mText
                If Npos > 0 And Npos2 > 0 Then
                    natiende = True
                End If
                nConta = nConta + 1
            Loop Until natiende = True Or nConta = 30
            Dim Ndatatot() As String
            Try
                Ndatatot = Split(nrcTOTAL, ChrW(2))
                ' Ndatatot(1) is the text after the first ChrW(2). Without a ChrW(2) this element
                ' does not exist and the Catch returns "ER". Without a ChrW(3) the whole remainder
                ' is returned.
                Dim NdataTOtal2() As String = Split(Ndatatot(1), ChrW(3))
                Return NdataTOtal2(0)
            Catch ex As Exception
                Return "ER"
            End Try

        Catch ex2 As TimeoutException
            Return "TO"
        End Try
    End Function
    ''' <summary>
    ''' Command 88 with the fields FechaX and HoraX separated by SEP. The frame is 10 bytes plus
    ''' both text lengths: a 6-character date and a 4-character time give 20 bytes, with ETX at
    ''' index 15 and the checksum at 16 to 19.
    ''' </summary>
    Private Function CambioFechaHora(ByVal FechaX As String, ByVal HoraX As String) As String
        ' The conversions run before the Try, so an exception here reaches the caller instead of
        ' becoming the generic error string.
        Dim NFecha() As Byte = DevolverTextoFormateado(FechaX)
        Dim NHora() As Byte = DevolverTextoFormateado(HoraX)
        Try
            Dim Nsecuencia As String
            Nsecuencia = System.Convert.ToDecimal(88)
            Dim NitemF As Integer = UBound(NFecha)
            Dim NitemH As Integer = UBound(NHora)
            Dim nsum(9 + NitemF + NitemH) As Byte
            nsum(0) = STX
            nsum(1) = SEC
            nsum(2) = Nsecuencia
            nsum(3) = SEP
            Dim TOTAL As Integer = 4
            Dim i As Integer
            'Transfiriendo Fecha
            For i = 0 To NitemF - 1
                nsum(TOTAL) = NFecha(i)
                TOTAL = TOTAL + 1
            Next
            'Ingresando Separador de Ubicacion
            nsum(TOTAL) = SEP
            TOTAL = TOTAL + 1
            'Transfiriendo Hora
            For i = 0 To NitemH - 1
                nsum(TOTAL) = NHora(i)
                TOTAL = TOTAL + 1
            Next
            ' ETX is written without advancing TOTAL; the increment before each checksum byte
            ' places the checksum right after it.
            nsum(TOTAL) = ETX
            'Incluyendo Bcc
            Dim nBCC As Byte() = GettheBcc(nsum)
            TOTAL = TOTAL + 1
            nsum(TOTAL) = nBCC(0)
            TOTAL = TOTAL + 1
            nsum(TOTAL) = nBCC(1)
            TOTAL = TOTAL + 1
            nsum(TOTAL) = nBCC(2)
            TOTAL = TOTAL + 1
            nsum(TOTAL) = nBCC(3)
            PuertoFiscalPrinter.Write(nsum, 0, nsum.Length)
            Dim ncomand As String = RecibirComando()
            ' Appending ChrW(28) adds an empty trailing field, so a reply with exactly three
            ' fields reads ndata(3) as empty and counts as OK. Shorter replies, "ER" and "TO"
            ' included, throw here and return the generic error.
            Dim ndata() As String = Split(ncomand & ChrW(28), ChrW(28))
            Dim Nstatus() As String = Split(ValidarRespuestas(ndata(3)), "|")
            Dim Nreturn As String
            If Nstatus(0) = ChrW(&H4F) & ChrW(&H4B) Then
                Nreturn = ChrW(&H4F) + ChrW(&H4B) & "||"
            Else
                Nreturn = ChrW(&H45) & ChrW(&H52) & "|" & Nstatus(1) & "|" & Nstatus(2)
            End If

            Return Nreturn
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Command 72 with no fields: an eight-byte frame of STX, SEC, 72, ETX and the checksum.
    ''' </summary>
    Private Function AbrirDNFl() As String
        Try
            Dim Nsecuencia As String
            Nsecuencia = System.Convert.ToDecimal(72)
            Dim nsum(7) As Byte
            nsum(0) = STX
            nsum(1) = SEC
            nsum(2) = Nsecuencia
            nsum(3) = ETX
            Dim nBCC As Byte() = GettheBcc(nsum)
            nsum(4) = nBCC(0)
            nsum(5) = nBCC(1)
            nsum(6) = nBCC(2)
            nsum(7) = nBCC(3)
            PuertoFiscalPrinter.Write(nsum, 0, nsum.Length)
            Dim ncomand As String = RecibirComando()
            Dim ndata() As String = Split(ncomand & ChrW(28), ChrW(28))
            Dim Nstatus() As String = Split(ValidarRespuestas(ndata(3)), "|")
            Dim Nreturn As String
            If Nstatus(0) = ChrW(&H4F) & ChrW(&H4B) Then
                Nreturn = ChrW(&H4F) + ChrW(&H4B) & "||"
            Else
                Nreturn = ChrW(&H45) & ChrW(&H52) & "|" & Nstatus(1) & "|" & Nstatus(2)
            End If

            Return Nreturn
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Command 73 carrying Ntexto as its only field, in a frame of 9 bytes plus the text length.
    ''' Five characters give 14 bytes with ETX at index 9. Empty text still sends STX, SEC, 73, SEP,
    ''' ETX and the checksum.
    ''' </summary>
    Private Function TextoDNFl(ByVal Ntexto As String) As String
        Dim NTEXTO_NF() As Byte = DevolverTextoFormateado(Ntexto)
        Try
            Dim Nsecuencia As String
            Nsecuencia = System.Convert.ToDecimal(73)
            Dim LNTEXTO As Integer = UBound(NTEXTO_NF)
            Dim nsum(8 + LNTEXTO) As Byte
            nsum(0) = STX
            nsum(1) = SEC
            nsum(2) = Nsecuencia
            nsum(3) = SEP
            Dim TOTAL As Integer = 4
            Dim i As Integer

            'Transfiriendo el texto
            For i = 0 To LNTEXTO - 1
                nsum(TOTAL) = NTEXTO_NF(i)
                TOTAL = TOTAL + 1
            Next
            'Finalizando la trama del Sellado
            nsum(TOTAL) = ETX
            TOTAL = TOTAL + 1
            'Incluyendo Bcc
            Dim nBCC As Byte() = GettheBcc(nsum)
            nsum(TOTAL) = nBCC(0)
            TOTAL = TOTAL + 1
            nsum(TOTAL) = nBCC(1)
            TOTAL = TOTAL + 1
            nsum(TOTAL) = nBCC(2)
            TOTAL = TOTAL + 1
            nsum(TOTAL) = nBCC(3)
            PuertoFiscalPrinter.Write(nsum, 0, nsum.Length)
            Dim ncomand As String = RecibirComando()
            Dim ndata() As String = Split(ncomand & ChrW(28), ChrW(28))
            Dim Nstatus() As String = Split(ValidarRespuestas(ndata(3)), "|")
            Dim Nreturn As String
            If Nstatus(0) = ChrW(&H4F) & ChrW(&H4B) Then
                Nreturn = ChrW(&H4F) + ChrW(&H4B) & "||"
            Else
                Nreturn = ChrW(&H45) & ChrW(&H52) & "|" & Nstatus(1) & "|" & Nstatus(2)
            End If

            Return Nreturn
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Command 74 with one fixed field byte, in the same ten-byte layout as
    ''' ConsultarConfiguraciones.
    ''' </summary>
    Private Function CerrarDNFl() As String
        Try
            Dim Nsecuencia As String
            Nsecuencia = System.Convert.ToDecimal(74)
            Dim nsum(9) As Byte
            nsum(0) = STX
            nsum(1) = SEC
            nsum(2) = Nsecuencia
            nsum(3) = SEP
            'Agregando parte adicional
            nsum(4) = "078"
            'Aqui puede ir un BCC personalizado
            'Nota: de lo contrario va el ETX
            nsum(5) = ETX
            Dim nBCC As Byte() = GettheBcc(nsum)
            nsum(6) = nBCC(0)
            nsum(7) = nBCC(1)
            nsum(8) = nBCC(2)
            nsum(9) = nBCC(3)
            PuertoFiscalPrinter.Write(nsum, 0, nsum.Length)
            Dim ncomand As String = RecibirComando()
            Dim ndata() As String = Split(ncomand, ChrW(28))
            Dim Nstatus() As String = Split(ValidarRespuestas(ndata(3)), "|")
            Dim Nreturn As String
            If Nstatus(0) = ChrW(&H4F) & ChrW(&H4B) Then
                Nreturn = ChrW(&H4F) + ChrW(&H4B) & "||"
            Else
                Nreturn = ChrW(&H45) & ChrW(&H52) & "|" & Nstatus(1) & "|" & Nstatus(2)
            End If

            Return Nreturn
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function

    ''' <summary>
    ''' Command 64 with name and RIF fields followed by fixed bytes. It returns True only when the
    ''' status field is OK, and the error message is discarded. The frame is 22 bytes plus each text
    ''' length, with an empty field counted as 1: a 3-character name and a 5-character RIF give 30
    ''' bytes, with ETX at 25 and the checksum at 26 to 29.
    ''' </summary>
    Private Function AbrirFactura(ByVal Nnombre As String, ByVal Nrif As String) As Boolean
        Dim NNombreF() As Byte = DevolverTextoFormateado(Nnombre)
        Dim NRifF() As Byte = DevolverTextoFormateado(Nrif)
        Try
            Dim Nsecuencia As String
            Nsecuencia = System.Convert.ToDecimal(64)
            ' UBound gives the text lengths, and the Math.Max(…, 1) terms reserve one byte for a
            ' field that is empty.
            Dim LargodatosN As Integer = UBound(NNombreF)
            Dim LargodatosR As Integer = UBound(NRifF)
            'STX.SEC.NS.SEP.NOMBRE.SEP.RIF.SEP.SEC.SEP.SEP.SEP.SEP.NROCAJA.SEP.IDENCAJERO.SEP.SEC.SEP.BCC.ETX
            Dim nsum(21 + Math.Max(LargodatosN, 1) + Math.Max(LargodatosR, 1)) As Byte
            nsum(0) = STX
            nsum(1) = SEC
            nsum(2) = Nsecuencia
            nsum(3) = SEP
            'Transfiriendo el nombre
            Dim Total As Integer = 4
            ' An empty field is filled with 0x7F so that the byte reserved for it is used and the
            ' later offsets stay correct.
            If LargodatosN = 0 Then
                nsum(Total) = &H7F 'Campo no Requerido
                Total += 1
            Else
                Dim i As Integer
                For i = 0 To LargodatosN - 1
                    nsum(Total) = NNombreF(i)
                    Total = Total + 1
                Next
            End If
            'Separador entre Nombre y Rif
            nsum(Total) = SEP
            Total += 1
            'Transfiriendo El rif'
            If LargodatosR = 0 Then
                nsum(Total) = &H7F 'Campo no Requerido
                Total += 1
            Else
                Dim j As Integer
                For j = 0 To LargodatosR - 1
                    nsum(Total) = NRifF(j)
                    Total = Total + 1
                Next
            End If
            'Terminando el Campo
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEC NS
            nsum(Total) = SEC
            Total += 1
            'AGREGANDO EL CAMPO SEP
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEP IGN
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEP
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEP DIR
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEP TEL
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEP NROCAJA
            nsum(Total) = "078"
            Total += 1
            'AGREGANDO EL CAMPO SEP
            nsum(Total) = SEP
            Total += 1
            'Agregando el CAMPO SEP IDENTIACION CAJERO
            nsum(Total) = "127"
            Total += 1
            'Agregando el SEP
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEC PARAS
            nsum(Total) = SEC
            Total += 1
            ' The checksum is computed while the four trailing slots are still zero; Total then
            ' advances from ETX to fill them.
            nsum(Total) = ETX
            Dim nBCC As Byte() = GettheBcc(nsum)
            Total += 1
            nsum(Total) = nBCC(0)
            Total += 1
            nsum(Total) = nBCC(1)
            Total += 1
            nsum(Total) = nBCC(2)
            Total += 1
            nsum(Total) = nBCC(3)
            PuertoFiscalPrinter.Write(nsum, 0, nsum.Length)
            Dim ncomand As String = RecibirComando()
            Dim ndata() As String = Split(ncomand & ChrW(28), ChrW(28))
            Dim Nstatus() As String = Split(ValidarRespuestas(ndata(3)), "|")
            Dim Nreturn As Boolean
            If Nstatus(0) = ChrW(&H4F) & ChrW(&H4B) Then
                Nreturn = True
            Else
                Nreturn = False
            End If
            Return Nreturn
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''*************************************Nota de Crédito ****************************************************
    Private Function AbrirNotadeCredito(ByVal Nnombre As String, ByVal Nrif As String, ByVal Ndocfactura As String, ByVal nserialprinter As String, ByVal nfechadoc As String, ByVal nhoradoc As String) As Boolean
        ' Also command 64: the invoice-opening fields plus the referenced invoice number, the
        ' printer serial and the document's date and time, all converted outside the Try. The
        ' frame is 20 bytes plus the field lengths, with name, RIF and invoice number counted as
        ' at least 1. A 3-character name, 5-character RIF, empty invoice number, 10-character
        ' serial, 6-character date and 4-character time give 49 bytes.
        Dim NNombreF() As Byte = DevolverTextoFormateado(Nnombre)
        Dim NRifF() As Byte = DevolverTextoFormateado(Nrif)
        Dim NdocFF() As Byte = DevolverTextoFormateado(Ndocfactura)
        Dim Nser() As Byte = DevolverTextoFormateado(nserialprinter)
        Dim Nfech() As Byte = DevolverTextoFormateado(nfechadoc)
        Dim Nhour() As Byte = DevolverTextoFormateado(nhoradoc)
        Try
            Dim Nsecuencia As String
            Nsecuencia = System.Convert.ToDecimal(64)
            Dim LargodatosN As Integer = UBound(NNombreF)
            Dim LargodatosR As Integer = UBound(NRifF)
            Dim LFAC As Integer = UBound(NdocFF)
            Dim LNS As Integer = UBound(Nser)
            Dim LFF As Integer = UBound(Nfech)
            Dim LargoHora As Integer = UBound(Nhour)
            'STX.SEC.NS.SEP.NOMBRE.SEP.RIF.SEP.SEC.SEP.SEP.SEP.SEP.NROCAJA.SEP.IDENCAJERO.SEP.SEC.SEP.BCC.ETX
            Dim nsum(19 + Math.Max(LargodatosN, 1) + Math.Max(LargodatosR, 1) + Math.Max(LFAC, 1) + LNS + LFF + LargoHora) As Byte
            nsum(0) = STX
            nsum(1) = SEC
            nsum(2) = Nsecuencia
            nsum(3) = SEP
            'Transfiriendo el nombre
            Dim Total As Integer = 4
            If LargodatosN = 0 Then
                nsum(Total) = &H7F 'Campo no Requerido
                Total += 1
            Else
                Dim i As Integer
                For i = 0 To LargodatosN - 1
                    nsum(Total) = NNombreF(i)
                    Total = Total + 1
                Next
            End If
            'Separador entre Nombre y Rif
            nsum(Total) = SEP
            Total += 1
            'Transfiriendo El rif'
            If LargodatosR = 0 Then
                nsum(Total) = &H7F 'Campo no Requerido
                Total += 1
            Else
                Dim j As Integer
                For j = 0 To LargodatosR - 1
                    nsum(Total) = NRifF(j)
                    Total = Total + 1
                Next
            End If
            'Terminando el Campo
            nsum(Total) = SEP
            Total += 1
            'Transfiriendo El Nro de Factura'
            If LFAC = 0 Then
                ' An empty invoice number is filled with the SEC byte rather than 0x7F, using the
                ' one byte that Math.Max(LFAC, 1) reserved.
                nsum(Total) = SEC 'Campo no Requerido
                Total += 1
            Else
                Dim Nf As Integer
                For Nf = 0 To LFAC - 1
                    nsum(Total) = NdocFF(Nf)
                    Total = Total + 1
                Next
            End If
            'Terminando el Campo
            nsum(Total) = SEP
            Total += 1
            'Transfiriendo el Serial de la maquina'
            If LNS > 0 Then
                ' Serial, date and time reserve no space when empty, so each of those fields then
                ' goes out as a lone SEP.
                Dim ns As Integer
                For ns = 0 To LNS - 1
                    nsum(Total) = Nser(ns)
                    Total = Total + 1
                Next
            End If

            'Terminando el Campo
            nsum(Total) = SEP
            Total += 1
            'Transfiriendo la Fecha de la factura'
            If LFF > 0 Then
                Dim ff As Integer
                For ff = 0 To LFF - 1
                    nsum(Total) = Nfech(ff)
                    Total = Total + 1
                Next
            End If
            'Terminando el Campo
            nsum(Total) = SEP
            Total += 1
            'Transfiriendo la hora de la factura
            If LargoHora > 0 Then
                Dim ihf As Integer
                For ihf = 0 To LargoHora - 1
                    nsum(Total) = Nhour(ihf)
                    Total = Total + 1
                Next
            End If
            'Terminando el Campo
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL NRO DE LA CAJA
            nsum(Total) = "068"
            Total += 1
            'AAGREGANDO EL SEP'
            nsum(Total) = SEP
            Total += 1
            'Agregando el CAMPO SEP IDENTIFICACION CAJERO
            nsum(Total) = "127"
            Total += 1
            'Agregando el SEP
            nsum(Total) = SEP
            Total += 1
            'AGREGANDO EL CAMPO SEC PARAS
            nsum(Total) = SEC
            Total += 1
            nsum(Total) = ETX
            Dim nBCC As Byte() = GettheBcc(nsum)
            Total += 1
            nsum(Total) = nBCC(0)
            Total += 1
            nsum(Total) = nBCC(1)
            Total += 1
            nsum(Total) = nBCC(2)
            Total += 1
            nsum(Total) = nBCC(3)
            PuertoFiscalPrinter.Write(nsum, 0, nsum.Length)

            Dim ncomand As String = RecibirComando()
            Dim ndata() As String = Split(ncomand & ChrW(28), ChrW(28))
            Dim Nstatus() As String = Split(ValidarRespuestas(ndata(3)), "|")
            Dim Nreturn As Boolean
            If Nstatus(0) = ChrW(&H4F) & ChrW(&H4B) Then
                Nreturn = True
            Else
                Nreturn = False
            End If
            Return Nreturn
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
