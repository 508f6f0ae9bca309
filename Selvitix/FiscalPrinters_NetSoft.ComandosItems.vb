' Builds command frames for the fiscal printer on PuertoFiscalPrinter, sends them, and turns each
' reply into a pipe-delimited status string. Every method follows the same path: it converts its
' text arguments into byte fields with DevolverTextoFormateado, lays out STX, SEC or a fixed byte,
' the command code and SEP-separated fields, and closes with ETX. It then appends the four bytes
' that GettheBcc returns, writes the frame, and reads the reply at once with RecibirComando. The
' reply is split on byte 0x1C, and field 3 is passed to ValidarRespuestas, whose "|" pieces decide
' between "OK||" and "ER|code|text". The methods share the port and the framing members, and each
' one expects the next reply read to be the reply to its own frame.
Partial Public Class FiscalPrinters_NetSoft


    ''' <summary>
    ''' Sends command 0x42 with three variable fields (name, quantity, price), a one-byte tax field
    ''' and a fixed 'M' field. It returns "OK||", or "ER|" followed by the two error pieces from
    ''' ValidarRespuestas.
    ''' </summary>
    Private Function ItemFiscaL(ByVal NnombreItem As String, ByVal Ncantidad As String, ByVal Nprecio As String, ByVal Ntax As String) As String

        ' These conversions run before the Try, so an exception thrown here reaches the caller
        ' instead of becoming the "ER" string.
        Dim Campo2nombreItem As Byte() = DevolverTextoFormateado(NnombreItem)
        Dim Campo4Cantidad As Byte() = DevolverTextoFormateado(Ncantidad)
        Dim Campo5Precio As Byte() = DevolverTextoFormateado(Nprecio)

        Try
            ' Convert.ToDecimal(&H42) gives 66, and the String variable holds "66"; assigning it
            ' to a Byte element below converts it back to byte 66 (0x42).
            Dim NombreCmd As String = Convert.ToDecimal(&H42)
            Dim TamañoCampo2Nombre As Integer = UBound(Campo2nombreItem)
            Dim TamañoCampo4Cantidad As Integer = UBound(Campo4Cantidad)
            Dim TamañoCampo5Precio As Integer = UBound(Campo5Precio)
            ' The size is computed from UBound, which is the length minus one, and each copy loop
            ' below writes exactly UBound bytes. Example: fields of 5, 3 and 4 bytes give UBounds
            ' 4, 2 and 3, so the array is 15 + 9 = 24 bytes long. That is 4 header bytes, 9 field
            ' bytes, 4 separators, the tax byte, 'M', ETX and 4 BCC bytes, ending at index 23.
            Dim ArrayMandar1Bytes As Byte() = New Byte(14 + TamañoCampo2Nombre + TamañoCampo4Cantidad + TamañoCampo5Precio) {}
            ArrayMandar1Bytes(0) = STX
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd
            ArrayMandar1Bytes(3) = SEP
            Dim indice = 4
            ' Copies indices 0 to UBound-1, which is every element of the converted field except
            ' the last one.
            For i = 0 To TamañoCampo2Nombre - 1
                ArrayMandar1Bytes(indice) = Campo2nombreItem(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            For i = 0 To TamañoCampo4Cantidad - 1
                ArrayMandar1Bytes(indice) = Campo4Cantidad(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            For i = 0 To TamañoCampo5Precio - 1
                ArrayMandar1Bytes(indice) = Campo5Precio(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ' Asc takes the code of the first character of Ntax only. An empty string or a code
            ' above 255 throws, and the Catch turns that into the generic "ER" result.
            ArrayMandar1Bytes(indice) = Asc(Ntax)
            indice += 1

            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ArrayMandar1Bytes(indice) = &H4D 'M
            indice += 1

            ArrayMandar1Bytes(indice) = ETX
            ' GettheBcc sees the whole array at this point, so its last four slots are still zero;
            ' they are filled from its result just below.
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(0)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(1)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(2)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(3)

            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            ' No trailing 0x1C is appended here, unlike the other methods, so the split array has
            ' one element fewer. A reply with fewer than four fields makes index 3 throw, and that
            ' ends in the Catch result.
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes, Chr(&H1C))
            ' ValidarRespuestas is expected to return at least "OK" or three "|" pieces; the Else
            ' branch reads pieces 1 and 2.
            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar

        Catch ex As Exception
            ' Any exception in the Try, whether from building the frame, the port, or parsing the
            ' reply, collapses into this single fixed message with an empty third piece.
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try

    End Function
    ''' <summary>
    ''' Sends command 0x41 with a single text field and nothing after it except ETX and the BCC.
    ''' </summary>
    Private Function ItemExtra(ByVal NnombreItem As String) As String


        Dim Campo2nombreItem As Byte() = DevolverTextoFormateado(NnombreItem)


        Try
            Dim NombreCmd As String = Convert.ToDecimal(&H41)
            Dim TamañoCampo2Nombre As Integer = UBound(Campo2nombreItem)
            ' Length is 9 + UBound: 4 header bytes, UBound copied bytes, ETX and 4 BCC bytes. A
            ' 10-byte text (UBound 9) gives an 18-byte frame.
            Dim ArrayMandar1Bytes As Byte() = New Byte(8 + TamañoCampo2Nombre) {}
            ArrayMandar1Bytes(0) = STX
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd
            ArrayMandar1Bytes(3) = SEP
            Dim indice = 4
            For i = 0 To TamañoCampo2Nombre - 1
                ArrayMandar1Bytes(indice) = Campo2nombreItem(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(0)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(1)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(2)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(3)
            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            ' Appending 0x1C before splitting adds an empty trailing element, so the last real
            ' reply field is followed by an empty entry.
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar

        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try


    End Function

    ''' <summary>
    ''' Sends command 0x43 with a fixed 10-byte frame. On success it also returns reply fields 3, 4,
    ''' 5, 8, 11 and 14 after "OK", so a reply with fewer than 15 fields goes to the Catch.
    ''' </summary>
    Private Function SubTotal() As String

        Try
            Dim NombreCmd = Convert.ToDecimal(&H43)
            Dim ArrayMandar1Bytes As Byte() = New Byte(9) {}
            ArrayMandar1Bytes(0) = STX '0X02 Start of Text
            ' The string "055" is converted implicitly to byte 55 here, where the other commands
            ' put SEC.
            ArrayMandar1Bytes(1) = "055" 'Cantidad de bytes a partir de este Byte
            ' The Decimal 67 becomes the string "67", which is stored as byte 67 (0x43).
            ArrayMandar1Bytes(2) = NombreCmd.ToString()
            ArrayMandar1Bytes(3) = SEP
            ArrayMandar1Bytes(4) = SEC
            ArrayMandar1Bytes(3) = SEP
            ArrayMandar1Bytes(4) = SEC
            ArrayMandar1Bytes(5) = ETX
            ' The checksum covers indices 0–5 plus the four zero slots that follow, and those
            ' slots are overwritten next.
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            ArrayMandar1Bytes(6) = bcc(0)
            ArrayMandar1Bytes(7) = bcc(1)
            ArrayMandar1Bytes(8) = bcc(2)
            ArrayMandar1Bytes(9) = bcc(3)
            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                ' Success format: "OK|" followed by six raw reply fields joined with "|". Callers
                ' parse seven pieces instead of the three that the other methods return.
                Retornar = "OK" & "|" & Mandar1BytesArray(3) & "|" & Mandar1BytesArray(4) & "|" & Mandar1BytesArray(5) & "|" & Mandar1BytesArray(8) & "|" & Mandar1BytesArray(11) & "|" & Mandar1BytesArray(14)
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar
        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try

    End Function
    ''' <summary>
    ''' Sends command 0x45 with a fixed 10-byte frame whose single field is byte 69.
    ''' </summary>
    Private Function CerrarDocFiscal() As String

        Try
            Dim NombreCmd = Convert.ToDecimal(&H45)
            Dim ArrayMandar1Bytes As Byte() = New Byte(9) {}
            ArrayMandar1Bytes(0) = STX '0X02 Start of Text
            ArrayMandar1Bytes(1) = "055" 'Cantidad de bytes a partir de este Byte
            ArrayMandar1Bytes(2) = NombreCmd.ToString()
            ArrayMandar1Bytes(3) = SEP
            ' The string "069" becomes byte 69. This value is all that separates this frame from
            ' CerrarDocFiscalParcialmente, which sends 65.
            ArrayMandar1Bytes(4) = "069"
            ArrayMandar1Bytes(5) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            ArrayMandar1Bytes(6) = bcc(0)
            ArrayMandar1Bytes(7) = bcc(1)
            ArrayMandar1Bytes(8) = bcc(2)
            ArrayMandar1Bytes(9) = bcc(3)
            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar
        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try
    End Function
    ''' <summary>
    ''' Same frame as CerrarDocFiscal, command 0x45, except that the field byte at index 4 is 65.
    ''' </summary>
    Private Function CerrarDocFiscalParcialmente() As String

        Try
            Dim NombreCmd = Convert.ToDecimal(&H45)
            Dim ArrayMandar1Bytes As Byte() = New Byte(9) {}
            ArrayMandar1Bytes(0) = STX '0X02 Start of Text
            ArrayMandar1Bytes(1) = "055" 'Cantidad de bytes a partir de este Byte
            ArrayMandar1Bytes(2) = NombreCmd.ToString()
            ArrayMandar1Bytes(3) = SEP
            ArrayMandar1Bytes(4) = "065"
            ArrayMandar1Bytes(5) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            ArrayMandar1Bytes(6) = bcc(0)
            ArrayMandar1Bytes(7) = bcc(1)
            ArrayMandar1Bytes(8) = bcc(2)
            ArrayMandar1Bytes(9) = bcc(3)
            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar
        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try
    End Function
    ''' <summary>
    ''' Sends command 0x44 with two empty fields followed by a 'C' field. DescuentoX and
    ''' ImpuestoIGTF send the same command code and differ only in the fields.
    ''' </summary>
    Private Function CancelarDoc() As String

        Try
            Dim NombreCmd = Convert.ToDecimal(&H44)
            ' 12 bytes: STX, SEC, command, three SEPs, 'C', ETX and 4 BCC bytes, so indices 0–7
            ' are fixed and 8–11 hold the checksum.
            Dim ArrayMandar1Bytes As Byte() = New Byte(11) {}
            ArrayMandar1Bytes(0) = STX '0X02 Start of Text
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd.ToString()
            ArrayMandar1Bytes(3) = SEP
            ArrayMandar1Bytes(4) = SEP
            ArrayMandar1Bytes(5) = SEP
            ArrayMandar1Bytes(6) = &H43 'C
            ArrayMandar1Bytes(7) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            ArrayMandar1Bytes(8) = bcc(0)
            ArrayMandar1Bytes(9) = bcc(1)
            ArrayMandar1Bytes(10) = bcc(2)
            ArrayMandar1Bytes(11) = bcc(3)
            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar
        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try
    End Function


    ''' <summary>
    ''' Sends command 0x44 with an empty first field, the percentage digits, a 'P' field and the
    ''' description text.
    ''' </summary>
    Private Function DescuentoX(ByVal Describelt As String, ByVal Nporcentaje As Double) As String
        Dim Cadenappp As String
        ' The decimal separator, comma or dot, is removed before the percentage becomes a field.
        Cadenappp = Replace(Replace(My_Formati(Nporcentaje, 2, 0), ",", ""), ".", "")
        ' Both fields are converted outside the Try, so exceptions from My_Formati or
        ' DevolverTextoFormateado reach the caller.
        Dim Campo4porcentaje As Byte() = DevolverTextoFormateado(Cadenappp)
        Dim Campo2 As Byte() = DevolverTextoFormateado(Describelt)
        Try
            Dim NombreCmd As String = Convert.ToDecimal(&H44)
            Dim TamañoCampo4Porcentaje As Integer = UBound(Campo4porcentaje)
            Dim tamaño2Campo2 As Integer = UBound(Campo2)

            ' Length is 13 + p + d, where p and d are the UBounds: 5 header bytes, p digits, SEP,
            ' 'P', SEP, d text bytes, ETX and 4 BCC bytes. If the formatted percentage is "12,50",
            ' it becomes "1250" after the Replace calls.
            Dim ArrayMandar1Bytes As Byte() = New Byte(11 + TamañoCampo4Porcentaje + tamaño2Campo2 + 1) {}
            ArrayMandar1Bytes(0) = STX '0X02 Start of Text
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd
            ArrayMandar1Bytes(3) = SEP
            ArrayMandar1Bytes(4) = SEP
            Dim indice As Integer = 5
            ' Writing starts at index 5 because index 4 already holds the second SEP, which leaves
            ' the field before the percentage empty.
            For i = 0 To TamañoCampo4Porcentaje - 1
                ArrayMandar1Bytes(indice) = Campo4porcentaje(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ArrayMandar1Bytes(indice) = &H50 'P
            indice += 1
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            For i = 0 To tamaño2Campo2 - 1
                ArrayMandar1Bytes(indice) = Campo2(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(0)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(1)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(2)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(3)

            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar

        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try
    End Function
    ''' <summary>
    ''' Sends command 0x44 laid out like DescuentoX, but with no description: the percentage digits
    ''' are followed by two fields, each holding 'I'.
    ''' </summary>
    Private Function ImpuestoIGTF(ByVal Nporcentaje As Double) As String
        Dim Cadenappp As String
        Cadenappp = Replace(Replace(My_Formati(Nporcentaje, 2, 0), ",", ""), ".", "")
        Dim Campo4porcentaje As Byte() = DevolverTextoFormateado(Cadenappp)
        Try
            Dim NombreCmd As String = Convert.ToDecimal(&H44)
            Dim TamañoCampo4Porcentaje As Integer = UBound(Campo4porcentaje)

            ' Length is 14 + p: 5 header bytes, p digits, SEP, 'I', SEP, 'I', ETX and 4 BCC bytes.
            ' A 4-byte percentage field (UBound 3) gives 17 bytes.
            Dim ArrayMandar1Bytes As Byte() = New Byte(13 + TamañoCampo4Porcentaje) {}
            ArrayMandar1Bytes(0) = STX '0X02 Start of Text
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd
            ArrayMandar1Bytes(3) = SEP
            ArrayMandar1Bytes(4) = SEP
            Dim indice As Integer = 5
            For i = 0 To TamañoCampo4Porcentaje - 1
                ArrayMandar1Bytes(indice) = Campo4porcentaje(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ArrayMandar1Bytes(indice) = &H49   'I
            indice += 1
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ArrayMandar1Bytes(indice) = &H49   'I
            indice += 1
            ArrayMandar1Bytes(indice) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(0)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(1)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(2)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(3)

            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar

        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try
    End Function
    ''' <summary>
    ''' Sends command 0x46 with a text field followed by two one-character fields taken from
    ''' NombreTipo and UBIcacionEtiqeta.
    ''' </summary>
    Private Function BarraCodePrint(ByVal NnombreItem As String, ByVal NombreTipo As String, ByVal UBIcacionEtiqeta As String) As String
        Dim Campo2nombreItem As Byte() = DevolverTextoFormateado(NnombreItem)
        Try
            Dim NombreCmd As String = Convert.ToDecimal(&H46)
            Dim TamañoCampo2Nombre As Integer = UBound(Campo2nombreItem)
            ' Length is 13 + UBound: 4 header bytes, the copied text, SEP, type byte, SEP,
            ' location byte, ETX and 4 BCC bytes.
            Dim ArrayMandar1Bytes As Byte() = New Byte(12 + TamañoCampo2Nombre) {}
            ArrayMandar1Bytes(0) = STX
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd
            ArrayMandar1Bytes(3) = SEP
            Dim indice = 4
            For i = 0 To TamañoCampo2Nombre - 1
                ArrayMandar1Bytes(indice) = Campo2nombreItem(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ' Only the first character of NombreTipo is sent, and the same applies to
            ' UBIcacionEtiqeta below. An empty string makes Asc throw, which ends in the Catch
            ' result.
            ArrayMandar1Bytes(indice) = Asc(NombreTipo)
            indice += 1
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ArrayMandar1Bytes(indice) = Asc(UBIcacionEtiqeta)
            indice += 1
            ArrayMandar1Bytes(indice) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(0)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(1)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(2)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(3)

            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar

        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try
    End Function
    ''' <summary>
    ''' Sends command 0x3B with two range values and a one-character field. RepMemoriaFiscalxFecha
    ''' uses the identical layout with command 0x3A.
    ''' </summary>
    Private Function RepMemoriaFiscalxNumero(ByVal Nnum1 As String, ByVal Nnum2 As String, ByVal Ncle As String) As String
        Dim Num1 = DevolverTextoFormateado(Nnum1)
        Dim Num2 = DevolverTextoFormateado(Nnum2)

        Try
            Dim NombreCmd As String = Convert.ToDecimal(&H3B)
            Dim tamaño1 = UBound(Num1)
            Dim tamaño2 = UBound(Num2)
            ' Length is 12 + a + b: 4 header bytes, both copied fields, three separators, the Ncle
            ' byte, ETX and 4 BCC bytes. Values of 4 bytes each (UBound 3) give an 18-byte frame.
            Dim ArrayMandar1Bytes As Byte() = New Byte(11 + tamaño1 + tamaño2) {}
            ArrayMandar1Bytes(0) = STX
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd
            ArrayMandar1Bytes(3) = SEP
            Dim indice As Integer = 4
            For i = 0 To tamaño1 - 1
                ArrayMandar1Bytes(indice) = Num1(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            For i = 0 To tamaño2 - 1
                ArrayMandar1Bytes(indice) = Num2(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ' Asc reads only the first character of Ncle.
            ArrayMandar1Bytes(indice) = Asc(Ncle)
            indice += 1
            ArrayMandar1Bytes(indice) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)

            indice += 1
            ArrayMandar1Bytes(indice) = bcc(0)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(1)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(2)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(3)

            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar

        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try

    End Function
    ''' <summary>
    ''' Same frame layout as RepMemoriaFiscalxNumero, carrying the two date strings as the range and
    ''' Ncle as the last field, under command 0x3A.
    ''' </summary>
    Private Function RepMemoriaFiscalxFecha(ByVal Nfecha1 As String, ByVal Nfecha2 As String, ByVal Ncle As String) As String

        Dim Num1 = DevolverTextoFormateado(Nfecha1)
        Dim Num2 = DevolverTextoFormateado(Nfecha2)

        Try
            ' 0x3A is one below the 0x3B used by RepMemoriaFiscalxNumero. The command code is all
            ' that separates the two frames when the fields are equal.
            Dim NombreCmd As String = Convert.ToDecimal(&H3A)
            Dim tamaño1 = UBound(Num1)
            Dim tamaño2 = UBound(Num2)
            Dim ArrayMandar1Bytes As Byte() = New Byte(11 + tamaño1 + tamaño2) {}
            ArrayMandar1Bytes(0) = STX
            ArrayMandar1Bytes(1) = SEC
            ArrayMandar1Bytes(2) = NombreCmd
            ArrayMandar1Bytes(3) = SEP
            Dim indice As Integer = 4

            For i = 0 To tamaño1 - 1
                ArrayMandar1Bytes(indice) = Num1(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            For i = 0 To tamaño2 - 1
                ArrayMandar1Bytes(indice) = Num2(i)
                indice += 1
            Next
            ArrayMandar1Bytes(indice) = SEP
            indice += 1
            ArrayMandar1Bytes(indice) = Asc(Ncle)
            indice += 1
            ArrayMandar1Bytes(indice) = ETX
            Dim bcc As Byte() = GettheBcc(ArrayMandar1Bytes)

            indice += 1
            ArrayMandar1Bytes(indice) = bcc(0)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(1)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(2)
            indice += 1
            ArrayMandar1Bytes(indice) = bcc(3)
            PuertoFiscalPrinter.Write(ArrayMandar1Bytes, 0, ArrayMandar1Bytes.Length)
            Dim Mandar1Bytes As String = RecibirComando()
            Dim Mandar1BytesArray As String() = Split(Mandar1Bytes & Chr(&H1C), Chr(&H1C))

            Dim msgerror As String() = Split(ValidarRespuestas(Mandar1BytesArray(3)), "|")

            Dim Retornar As String
            If msgerror(0) = "OK" Then
                Retornar = "OK" & "||"
            Else
                Retornar = "ER" & "|" & msgerror(1) & "|" & msgerror(2)
            End If
            Return Retornar

        Catch ex As Exception
            Return "ER" & "|" & "Error del lado de desarrollo" & "|"
        End Try
    End Function

End Class
