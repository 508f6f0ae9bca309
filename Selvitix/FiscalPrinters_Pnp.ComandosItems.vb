Partial Public Class FiscalPrinters_Pnp
    ''' <summary>
    ''' Builds one framed credit-note opening command from six text fields, writes it to
    ''' PuertoFiscalPrinter and reads the reply with RecibirComando. It returns True only when
    ''' ValidarRespuestas reports "OK" for reply field 3, and False on an error reply or on any
    ''' exception. DevolverTextoFormateado turns each argument into bytes before the frame is laid
    ''' out.
    ''' </summary>
    Private Function AbrirNotadeCredito(ByVal Nnombre As String, ByVal Nrif As String, ByVal Ndocfactura As String, ByVal nserialprinter As String, ByVal nfechadoc As String, ByVal nhoradoc As String) As Boolean
        Dim txtnom() As Byte = DevolverTextoFormateado(Nnombre)
        Dim txtrif() As Byte = DevolverTextoFormateado(Nrif)
        Dim txtdocfactura() As Byte = DevolverTextoFormateado(Ndocfactura)
        Dim txtserial() As Byte = DevolverTextoFormateado(nserialprinter)
        Dim txtfecha() As Byte = DevolverTextoFormateado(nfechadoc)
        Dim txthoradoc() As Byte = DevolverTextoFormateado(nhoradoc)
        Try
            ' Convert.ToDecimal(&H40) yields 64, which is stored as the string "64". Assigning
            ' that string to a Byte later converts it back, so Comando(2) holds 64. Every method
            ' below builds its command byte the same way.
            Dim NumeroComando As String = Convert.ToDecimal(&H40)
            ' These lengths are UBound values, and each copy loop runs from 0 to UBound-1, so the
            ' last element of each formatted array is not copied into the frame.
            Dim largofactura As Integer = UBound(txtnom)
            Dim largorif As Integer = UBound(txtrif)
            Dim largodocfactura As Integer = UBound(txtdocfactura)
            Dim largonserialprinter As Integer = UBound(txtserial)
            Dim largonfechadoc As Integer = UBound(txtfecha)
            Dim largoradoc As Integer = UBound(txthoradoc)
            ' The size exactly fits what is written: 20 fixed bytes (4 header, 8 separators, 068,
            ' 127, SEC, ETX, 4 BCC) plus each field's copied length. Name, RIF and document count
            ' as at least 1 because of their placeholder. Example: UBounds 5, 4, 0, 0, 0, 0 give
            ' upper bound 19+5+4+1 = 29, which is 30 bytes, and the last BCC byte lands at index
            ' 29.
            Dim Comando(19 + Math.Max(largofactura, 1) + Math.Max(largorif, 1) + Math.Max(largodocfactura, 1) + largonserialprinter + largonfechadoc + largoradoc) As Byte

            Comando(0) = STX
            Comando(1) = SEC
            Comando(2) = NumeroComando
            Comando(3) = SEP
            ' A is the write cursor. Every field byte and separator advances it, so the order of
            ' the blocks below is the field order in the frame.
            Dim A As Integer = 4
            ' escribimos nombre
            If largofactura = 0 Then
                Comando(A) = &H7F
                A += 1
            Else
                For x As Integer = 0 To largofactura - 1
                    Comando(A) = txtnom(x)
                    A += 1
                Next
            End If
            Comando(A) = SEP
            A += 1
            ' escribimos Rif
            If largorif = 0 Then
                Comando(A) = &H7F
                A += 1
            Else
                For x As Integer = 0 To largorif - 1
                    Comando(A) = txtrif(x)
                    A += 1
                Next
            End If
            Comando(A) = SEP
            A += 1
            ' escribimos numero
            If largodocfactura = 0 Then
                Comando(A) = SEC
                A += 1
            Else
                For x As Integer = 0 To largodocfactura - 1
                    Comando(A) = txtdocfactura(x)
                    A += 1
                Next
            End If
            Comando(A) = SEP
            A += 1
            ' escribimos Serial
            If largonserialprinter > 0 Then
                For x As Integer = 0 To largonserialprinter - 1
                    Comando(A) = txtserial(x)
                    A += 1
                Next
            End If
            Comando(A) = SEP
            A += 1
            ' escribimos Fecha
            If largonfechadoc > 0 Then
                For x As Integer = 0 To largonfechadoc - 1
                    Comando(A) = txtfecha(x)
                    A += 1
                Next
            End If
            Comando(A) = SEP
            A += 1
            ' escribimos hora
            If largoradoc > 0 Then
                For x As Integer = 0 To largoradoc - 1
                    Comando(A) = txthoradoc(x)
                    A += 1
                Next
            End If
            Comando(A) = SEP
            A += 1
            ' Assigning the strings "068" and "127" to a Byte converts them to the numbers 68 and
            ' 127.
            Comando(A) = "068"
            A += 1
            Comando(A) = SEP
            A += 1
            Comando(A) = "127"
            A += 1
            Comando(A) = SEP
            A += 1
            Comando(A) = SEC
            A += 1
            Comando(A) = ETX        ' ETX
            Dim BCC() As Byte
            ' GettheBcc receives the whole array while the four trailing BCC slots are still zero.
            ' The check value therefore covers the bytes through ETX plus those zeros, and writing
            ' any BCC byte before this call would change it.
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            A += 1
            Comando(A) = BCC(0)
            A += 1
            Comando(A) = BCC(1)
            A += 1
            Comando(A) = BCC(2)
            A += 1
            Comando(A) = BCC(3)

            ' The reply read right after this write is taken as this command's answer.
            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()   ' recibimos respuestas del puerto
            ' The reply is split on byte &H1C. Appending "" adds nothing, so a reply with fewer
            ' than four fields makes RespuestaVector(3) throw, and the Catch returns False.
            Dim RespuestaVector() As String = Split(RespuestaPuerto & "", Chr(&H1C))    ' colocamos en vector para mayor acceso
            ' ValidarRespuestas returns a pipe-joined status, and only its first element is
            ' checked here.
            Dim Validacion() As String = Split(ValidarRespuestas(RespuestaVector(3)), "|") ' vector para validar errores informados por la impresora
            If Validacion(0) = "OK" Then Return True Else Return False   ' Condicional que evalua si hubo o no errores (OK|| ó ER|EtiquetadeError|DescripcionError)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends one sale item (description, quantity, price, tax) as a framed command and returns
    ''' "OK||" or "ER|tag|description" built from ValidarRespuestas. Any exception yields the fixed
    ''' "ER|Error del lado de desarrollo|" string. Unlike the credit note, empty fields get no
    ''' placeholder.
    ''' </summary>
    Private Function ItemFiscaL(ByVal NnombreItem As String, ByVal Ncantidad As String, ByVal Nprecio As String, ByVal Ntax As String) As String
        Dim txtItem() As Byte = DevolverTextoFormateado(NnombreItem)
        Dim cantidad() As Byte = DevolverTextoFormateado(Ncantidad)
        Dim NuevoPrecio() As Byte = DevolverTextoFormateado(Nprecio)
        Dim Impuesto() As Byte = DevolverTextoFormateado(Ntax)
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H42)
            Dim largonestecajero As Integer = UBound(txtItem)
            Dim largoncantidad As Integer = UBound(cantidad)
            Dim largonPrecio As Integer = UBound(NuevoPrecio)
            Dim largonImpuesto As Integer = UBound(Impuesto)
            ' Upper bound 13 plus the four lengths gives 14 fixed bytes (4 header, 4 separators,
            ' the modifier byte, ETX, 4 BCC) plus the copied field bytes. Example: UBounds 10, 2,
            ' 6 and 1 give upper bound 32, which is 33 bytes, equal to 14+19.
            Dim Comando(13 + largonestecajero + largoncantidad + largonPrecio + largonImpuesto) As Byte

            Comando(0) = STX
            Comando(1) = SEC
            Comando(2) = NumeroComando
            Comando(3) = SEP

            Dim A As Integer = 4
            For x As Integer = 0 To (largonestecajero - 1)
                Comando(A) = txtItem(x)
                A += 1
            Next
            Comando(A) = SEP
            A += 1
            For x As Integer = 0 To (largoncantidad - 1)
                Comando(A) = cantidad(x)
                A += 1
            Next
            Comando(A) = SEP
            A += 1
            For x As Integer = 0 To (largonPrecio - 1)
                Comando(A) = NuevoPrecio(x)
                A += 1
            Next
            Comando(A) = SEP
            A += 1
            For x As Integer = 0 To (largonImpuesto - 1)
                Comando(A) = Impuesto(x)
                A += 1
            Next
            Comando(A) = SEP
            A += 1
            ' The modifier byte sits in its own field after the tax field's separator, and no
            ' separator follows it before ETX.
            Comando(A) = &H4D ' "M" Modificador de precio de Item (Argumento Validador)
            A += 1
            Comando(A) = ETX ' "ETX"
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            A += 1
            Comando(A) = BCC(0)
            A += 1
            Comando(A) = BCC(1)
            A += 1
            Comando(A) = BCC(2)
            A += 1
            Comando(A) = BCC(3)

            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()   ' recibimos respuestas del puerto
            ' No extra separator is appended, so a reply shorter than four fields throws and is
            ' reported as the fixed error string.
            Dim RespuestaVector() As String = Split(RespuestaPuerto & "", Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(RespuestaVector(3)), "|")
            Dim Resultadox As String
            ' On error, Validacion(1) and Validacion(2) are the tag and description from
            ' ValidarRespuestas. If that string has fewer than three parts, this indexing throws
            ' and the Catch result is returned instead.
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Sends a description-only item line and returns the same "OK||" or "ER|..." shape as
    ''' ItemFiscaL.
    ''' </summary>
    Private Function ItemExtra(ByVal NnombreItem As String) As String
        Dim txtItem() As Byte = DevolverTextoFormateado(NnombreItem)
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H41)
            Dim largonestecajero As Integer = UBound(txtItem)
            ' Nine bytes are fixed here (4 header, ETX, 4 BCC), and no separator follows the text.
            ' A text with UBound 20 therefore gives upper bound 28, which is 29 bytes.
            Dim Comando(8 + largonestecajero) As Byte

            Comando(0) = STX
            Comando(1) = SEC
            Comando(2) = NumeroComando
            Comando(3) = SEP
            Dim A As Integer = 4
            For x As Integer = 0 To largonestecajero - 1
                Comando(A) = txtItem(x)
                A += 1
            Next
            Comando(A) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)
            A += 1
            Comando(A) = BCC(0)
            A += 1
            Comando(A) = BCC(1)
            A += 1
            Comando(A) = BCC(2)
            A += 1
            Comando(A) = BCC(3)
            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length)
            Dim RespuestaPuerto As String = RecibirComando()
            ' Appending one &H1C before splitting adds one empty element at the end, but it does
            ' not supply missing fields before index 3.
            Dim RespuestaVector() As String = Split(RespuestaPuerto & Chr(&H1C), Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(RespuestaVector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Requests a subtotal with a fixed 10-byte frame. On success it returns "OK|" followed by
    ''' reply fields 3, 4, 5, 8, 11 and 14 joined by "|".
    ''' </summary>
    Private Function SubTotal() As String
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H43)
            Dim Comando(9) As Byte
            Comando(0) = STX
            ' Here byte 1 is the number 55, converted from the string "055", where the item
            ' commands use SEC.
            Comando(1) = "055"
            Comando(2) = NumeroComando
            Comando(3) = SEP
            Comando(4) = SEC
            Comando(3) = SEP
            Comando(4) = SEC
            Comando(5) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            Comando(6) = BCC(0)
            Comando(7) = BCC(1)
            Comando(8) = BCC(2)
            Comando(9) = BCC(3)
            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()
            Dim Vector() As String = Split(RespuestaPuerto & Chr(&H1C), Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(Vector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then
                ' Vector(14) must exist, so the reply has to split into at least 15 elements once
                ' the separator is appended. A shorter reply throws here, and the Catch returns
                ' the fixed error string.
                Resultadox = "OK|" & Vector(3) & "|" & Vector(4) & "|" & Vector(5) & "|" & Vector(8) & "|" & Vector(11) & "|" & Vector(14)
            Else
                Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            End If
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Sends the close-document command with sub-code &amp;H41 as its single argument. It uses the
    ''' same 10-byte layout as CerrarDocFiscal, which differs only in that byte.
    ''' </summary>
    Private Function CerrarDocFiscalParcialmente() As String
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H45)
            Dim Comando(9) As Byte
            Comando(0) = STX
            Comando(1) = "055"
            Comando(2) = NumeroComando
            Comando(3) = SEP
            Comando(4) = &H41
            Comando(5) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            Comando(6) = BCC(0)
            Comando(7) = BCC(1)
            Comando(8) = BCC(2)
            Comando(9) = BCC(3)
            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()
            Dim Vector() As String = Split(RespuestaPuerto & Chr(&H1C), Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(Vector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Partial close that also carries an amount. Ncual is formatted by My_Formati(Ncual, 2, 0),
    ''' its commas are removed, and the resulting text becomes the second argument after the
    ''' sub-code byte &amp;H42.
    ''' </summary>
    Private Function CerrarDocFiscalParcialmenteConIGTF(ByVal Ncual As Double) As String
        Dim snumpago = Replace(My_Formati(Ncual, 2, 0), ",", "")
        Dim bsnumpago() As Byte = DevolverTextoFormateado(snumpago)
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H45)
            Dim Largonpago As Integer = UBound(bsnumpago)
            ' 11 fixed bytes (4 header, sub-code, separator, ETX, 4 BCC) plus the amount's copied
            ' length. Example: an amount with UBound 7 gives upper bound 17, which is 18 bytes,
            ' with the last BCC byte at index 17.
            Dim Comando(10 + Largonpago) As Byte
            Comando(0) = STX
            Comando(1) = SEC
            ' This frame uses SEC in byte 1, while the partial close without an amount uses 55
            ' there.
            Comando(2) = NumeroComando
            Comando(3) = SEP
            Comando(4) = &H42
            Comando(5) = SEP
            Dim A = 6
            For x As Integer = 0 To Largonpago - 1
                Comando(A) = bsnumpago(x)
                A += 1
            Next
            Comando(A) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            A += 1
            Comando(A) = BCC(0)
            A += 1
            Comando(A) = BCC(1)
            A += 1
            Comando(A) = BCC(2)
            A += 1
            Comando(A) = BCC(3)

            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()
            Dim Vector() As String = Split(RespuestaPuerto & Chr(&H1C), Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(Vector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Uses the same fixed frame as CerrarDocFiscalParcialmente, but with sub-code &amp;H45 in byte
    ''' 4.
    ''' </summary>
    Private Function CerrarDocFiscal() As String
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H45)
            Dim Comando(9) As Byte
            Comando(0) = STX
            Comando(1) = "055"
            Comando(2) = NumeroComando
            Comando(3) = SEP
            Comando(4) = &H45
            Comando(5) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            Comando(6) = BCC(0)
            Comando(7) = BCC(1)
            Comando(8) = BCC(2)
            Comando(9) = BCC(3)
            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()
            Dim Vector() As String = Split(RespuestaPuerto & Chr(&H1C), Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(Vector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Uses the same layout and amount formatting as CerrarDocFiscalParcialmenteConIGTF, with
    ''' sub-code &amp;H55 in place of &amp;H42. That byte is the only difference between the two
    ''' frames.
    ''' </summary>
    Private Function CerrarDocFiscalConIGTF(ByVal Ncual As Double) As String
        Dim snumpago = Replace(My_Formati(Ncual, 2, 0), ",", "")
        Dim bsnumpago() As Byte = DevolverTextoFormateado(snumpago)
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H45)
            Dim Largonpago As Integer = UBound(bsnumpago)
            Dim Comando(10 + Largonpago) As Byte
            Comando(0) = STX
            Comando(1) = SEC
            Comando(2) = NumeroComando
            Comando(3) = SEP
            Comando(4) = &H55
            Comando(5) = SEP
            Dim A = 6
            For x As Integer = 0 To Largonpago - 1
                Comando(A) = bsnumpago(x)
                A += 1
            Next
            Comando(A) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            A += 1
            Comando(A) = BCC(0)
            A += 1
            Comando(A) = BCC(1)
            A += 1
            Comando(A) = BCC(2)
            A += 1
            Comando(A) = BCC(3)

            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()
            Dim Vector() As String = Split(RespuestaPuerto & Chr(&H1C), Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(Vector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Sends the document-cancel command as a fixed 13-byte frame: an empty first field (two
    ''' adjacent separators), then &amp;H30, then &amp;H43.
    ''' </summary>
    Private Function CancelarDoc() As String
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H44)
            Dim Comando(12) As Byte
            Comando(0) = STX
            Comando(1) = SEC
            Comando(2) = NumeroComando
            Comando(3) = SEP
            Comando(4) = SEP
            Comando(5) = &H30
            Comando(6) = SEP
            Comando(7) = &H43 ' cancelacion derecha
            Comando(8) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            Comando(9) = BCC(0)
            Comando(10) = BCC(1)
            Comando(11) = BCC(2)
            Comando(12) = BCC(3)
            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()
            ' This method also appends nothing before splitting, so a reply shorter than four
            ' fields throws and yields the fixed error string.
            Dim Vector() As String = Split(RespuestaPuerto & "", Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(Vector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)
            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Sends a discount line. Nporcentaje is formatted by My_Formati(Nporcentaje, 2, 0) with commas
    ''' removed. The frame carries an empty first field, that amount, the byte &amp;H50 and then the
    ''' bytes of Describelt.
    ''' </summary>
    Private Function DescuentoX(ByVal Describelt As String, ByVal Nporcentaje As Double) As String
        Dim Nlelt = Replace(My_Formati(Nporcentaje, 2, 0), ",", "")
        Dim Neltos() As Byte = DevolverTextoFormateado(Nlelt)
        Dim Ndescrip() As Byte = DevolverTextoFormateado(Describelt)
        Try
            Dim NumeroComando As String = Convert.ToDecimal(&H44)
            Dim Largonlelto As Integer = UBound(Neltos)
            Dim Largondes As Integer = UBound(Ndescrip)
            ' 13 fixed bytes (4 header, 3 further separators, &H50, ETX, 4 BCC) plus both copied
            ' lengths. Example: UBounds 4 and 12 give upper bound 28, which is 29 bytes, with the
            ' last BCC byte at index 28.
            Dim Comando(12 + Largonlelto + Largondes) As Byte
            Comando(0) = STX
            Comando(1) = SEC ' " (32)
            Comando(2) = NumeroComando
            Comando(3) = SEP
            ' This second separator right after the header leaves the first argument empty, as in
            ' CancelarDoc, which uses the same command code &H44.
            Comando(4) = SEP
            ' The cursor starts at 5 because the header and the empty first field already fill
            ' indices 0 to 4.
            Dim A As Integer = 5
            For x As Integer = 0 To Largonlelto - 1
                Comando(A) = Neltos(x)
                A += 1
            Next

            Comando(A) = SEP
            A += 1
            Comando(A) = &H50
            A += 1
            Comando(A) = SEP
            A += 1
            ' The description is the last field and has no trailing separator, so ETX follows its
            ' last copied byte directly.
            For x As Integer = 0 To Largondes - 1
                Comando(A) = Ndescrip(x)
                A += 1
            Next
            Comando(A) = ETX
            Dim BCC() As Byte
            BCC = GettheBcc(Comando)  ' Funcion que calcula el BCC para validar comando hacia la impresora
            A += 1
            Comando(A) = BCC(0)
            A += 1
            Comando(A) = BCC(1)
            A += 1
            Comando(A) = BCC(2)
            A += 1
            Comando(A) = BCC(3)
            PuertoFiscalPrinter.Write(Comando, 0, Comando.Length) ' escribimos el comando por el puerto
            Dim RespuestaPuerto As String = RecibirComando()
            Dim Vector() As String = Split(RespuestaPuerto & Chr(&H1C), Chr(&H1C))
            Dim Validacion() As String = Split(ValidarRespuestas(Vector(3)), "|")
            Dim Resultadox As String
            If Validacion(0) = "OK" Then Resultadox = "OK||" Else Resultadox = "ER|" & Validacion(1) & "|" & Validacion(2)

            Return Resultadox
        Catch ex As Exception
            Return "ER|Error del lado de desarrollo|"
        End Try
    End Function


End Class
