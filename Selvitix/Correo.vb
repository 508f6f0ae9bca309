Imports System.IO
Imports System.Net.Mail

''' <summary>
''' Groups SMTP sending, its one-line settings file, HTML body templates, a position-shifting
''' character cipher, hex hash helpers, AES file encryption and string cleanup. The settings and
''' template members all open VB file number 1, so they must run one after another.
''' </summary>
Public Class Correo
    'codigo base
    Dim patron_busqueda As String = "ABCDEFGHIJKLMNÑOPQRSTVWXYZabcdefghijklmnñopqrstvwxyz1234567890! Ü\#"
    Dim Patron_encripta As String = "S4BjDkfEMF6GWOH7RIJKCALNÑ2PQTV1XYZia8bc0deg9hlmn3ñop5qrstvwzxy£Éçãø"
    '---------

    Public Function Enviar_correo(ByVal para As String, ByVal asunto As String, ByVal ccuerpo As String, ByVal adjunto As String, Optional ByVal msgoculto As String = "") As Boolean
        Dim smailfrom As String ' EMAIL ADDRESS OF WHO IS SENDING THE EMAIL 
        Dim ssmtpserver As String ' SMTP SERVER 
        Dim ismtpserverport As Integer ' SMTP SERVER PORT 
        Dim susername As String ' USERNAME 
        Dim spassword As String ' PASSWORD 
        Dim bsslenable As Boolean = True
        Dim cadena_configuracion As String = ""
        ' 
        ' 1) CONFIGURE YOUR DATA 
        ' 
        '----------------------------------------------------------------
        cadena_configuracion = Open_Correo()
        ' VB string comparison treats Nothing and "" as equal. So a missing or unreadable settings
        ' file (Nothing) and an empty one ("") both fall back to these defaults, which have SSL
        ' off and blank credentials.
        If cadena_configuracion = Nothing Then
            smailfrom = "miprograma@correo.example" ' EMAIL ADDRESS OF WHO IS SENDING THE EMAIL 
            ssmtpserver = "smpt.gmail.com" ' SMTP SERVER 
            ismtpserverport = 587 ' SMTP SERVER PORT 
            susername = "" ' USERNAME 
            spassword = "" ' PASSWORD 
            bsslenable = False
        Else
            Dim sporciones() As String
            ' Appending "|1" gives a default SSL flag. For "from¦host¦587¦user¦pass¦dest", index 6
            ' becomes "1" and CBool("1") is True. If a seventh field is stored, it sits at index 6
            ' and the "1" is ignored. Fewer than six stored fields makes the indexing below throw,
            ' and that happens outside the Try.
            cadena_configuracion = Replace(cadena_configuracion, "¦", "|") & "|" & 1
            sporciones = Split(cadena_configuracion, "|")
            smailfrom = sporciones(0) ' EMAIL ADDRESS OF WHO IS SENDING
            ssmtpserver = sporciones(1) ' SMTP SERVER 
            ismtpserverport = CInt(sporciones(2)) ' SMTP SERVER PORT 
            susername = sporciones(3) ' USERNAME 
            spassword = sporciones(4) ' PASSWORD 
            ' The stored default recipient is used only when the caller passes an empty address.
            If Para = "" Then para = sporciones(5)
            bsslenable = CBool(sporciones(6))
        End If
        Para = Replace(Para, " ", "")
        Para = Replace(Para, ";", ",")
        msgoculto = Replace(msgoculto, " ", "")
        msgoculto = Replace(msgoculto, ";", ",")
        ' This appends the contents of "1.php" from the company's Servicios folder as a footer. It
        ' must run after Open_Correo has closed file number 1, because LoadMail reopens that same
        ' number.
        Dim texto_soporte As String = LoadMail(RutaMain.ToString & EmpFolder & "Servicios\", 1)
        If texto_soporte <> "" Then
            ccuerpo += texto_soporte
        End If
        '----------------------------------------------------------------

        'return si el usuario no ha ingresado un correo
        If para = "" Then
            Return False
        End If

        Try
            Using correo As New MailMessage
            correo.From = New Net.Mail.MailAddress(smailfrom)
            correo.To.Add(para)
            correo.Subject = asunto
            correo.Body = ccuerpo
            correo.IsBodyHtml = True
            ' Asks the server for delivery status notices on both success and failure.
            correo.DeliveryNotificationOptions = Net.Mail.DeliveryNotificationOptions.OnFailure Or Net.Mail.DeliveryNotificationOptions.OnSuccess
            correo.Bcc.Clear()
            If msgoculto <> "" Then correo.Bcc.Add(msgoculto)
            ' An empty path compares equal to Nothing, so "" adds no attachment.
            If adjunto <> Nothing Then
                ' Añadimos un adjunto mas 
                Dim datta As New Net.Mail.Attachment(adjunto)
                correo.Attachments.Add(datta)
            End If
            Using cliente As New SmtpClient(ssmtpserver, ismtpserverport)
            ' 
            ' NETWORK CREDENTIAL IS SO THAT YOUR MAILSERVER DOES NOT MARK YOUR'RE COMING MAIL AS SPAM 
            ' 
            cliente.Credentials = New Net.NetworkCredential(susername, spassword)
            cliente.EnableSsl = bsslenable
            cliente.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
            cliente.Send(correo) ' SEND THE MAIL 
            ' Returning inside both Using blocks still disposes the client and the message, which
            ' also releases the attachment file.
            Return True
            End Using
            End Using
        Catch ex As Exception
            ' Both the message box and the call below get the Err.Number of the caught exception
            ' plus its message.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Nro. " & Err.Number)
            Errores_locales(Err.Number, ex.Message, "Al enviar correo electronico")
            Return False
        End Try
    End Function

    Friend Function Save_Correo(ByVal what_save As String) As Boolean

        Try
            ' Output mode replaces the whole file. The leading "Ü" is the marker that Open_Correo
            ' strips with Mid(…, 2). A value containing line breaks reads back as only its last
            ' line.
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\smail1.dbf", OpenMode.Output)
            PrintLine(1, "Ü" & what_save)
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de mail")
            FileClose(1)
            Return False
        End Try
    End Function

    Friend Function Open_Correo() As String
        Dim ErrorRe As String = ""

        Dim lectura As String

        Try
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\smail1.dbf", OpenMode.Input)
            ' Every line is read but only the last one is kept, without its first character.
            Do While Not EOF(1)
                lectura = LineInput(1)
                ErrorRe = Mid(lectura, 2)
            Loop
            FileClose(1)
            Return ErrorRe
        Catch ex As Exception
            FileClose(1)

            ' Any failure, such as a missing file, yields Nothing, which the caller treats as "use
            ' defaults".
            Return Nothing
        End Try

    End Function

    Friend Function LoadMail(ByVal eruta As String, ByVal state As Integer) As String
        ' The path is built as folder plus number, e.g. eruta & 1 & ".php" gives "...\1.php". A
        ' missing file returns "" without opening anything.
        Dim nmFile As String = eruta & state & ".php"
        If My.Computer.FileSystem.FileExists(nmFile) = False Then
            Return ""
        End If
        Dim Resulta As New System.Text.StringBuilder
        Dim lectura As String

        Resulta.Length = 0

        Try
            FileOpen(1, nmFile, OpenMode.Input)
            Do While Not EOF(1)
                lectura = LineInput(1)
                ' Lines are joined without line breaks, which suits an HTML body.
                Resulta.Append(lectura)
            Loop
            FileClose(1)
            Return Resulta.ToString
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try

    End Function

    Friend Function Made_php_Conf(ByVal eruta As String, ByVal state As Integer, ByVal efdata As String) As Boolean
        Try
            ' This is the write counterpart of LoadMail for the same folder-plus-number file name.
            ' The Finally block closes number 1 again even after the success or failure path has
            ' closed it.
            FileOpen(1, eruta & state & ".php", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(1, efdata)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Every character is shifted by the string's length plus its own position. So the same letter
    ''' encodes differently at different positions and in strings of different lengths.
    ''' </summary>
    Friend Function EncriptarCadena(cadena As String) As String
        Dim i As Integer, resultado As String = ""
        For i = 0 To cadena.Length - 1
            resultado += EncriptarCaracter(cadena.Substring(i, 1), cadena.Length, i)
        Next
        Return resultado
    End Function

    Private Function EncriptarCaracter(caracter As String, variable As Integer, a_indice As Integer) As String
        Dim result As Integer, resultado As String = ""
        If patron_busqueda.IndexOf(caracter) <> -1 Then
            ' Example for "AB": "A" has index 0, plus length 2, plus position 0, gives 2. "B" has
            ' index 1 + 2 + 1, giving 4. The output takes the characters at 2 and 4 of the second
            ' alphabet.
            result = ((patron_busqueda.IndexOf(caracter) + variable) + a_indice) Mod patron_busqueda.Length
            Return Patron_encripta.Substring(result, 1)
        Else
            Return caracter
        End If
    End Function

    Friend Function DesEncriptarCadena(cadena As String) As String
        ' An empty string returns at once. The loop would produce "" anyway.
        If cadena = "" Then Return ""
        Dim i As Integer, resultado As String = ""
        For i = 0 To cadena.Length - 1
            resultado += DesEncriptarCaracter(cadena.Substring(i, 1), cadena.Length, i)
        Next
        Return resultado
    End Function

    Private Function DesEncriptarCaracter(caracter As String, variable As Integer, a_indice As Integer) As String
        Dim result As Integer
        If Patron_encripta.IndexOf(caracter) <> -1 Then
            ' VB Mod keeps the sign of the dividend, so a zero or negative difference needs the
            ' alphabet length added to wrap it into range.
            If ((Patron_encripta.IndexOf(caracter) - variable) - a_indice) > 0 Then
                result = ((Patron_encripta.IndexOf(caracter) - variable) - a_indice) Mod Patron_encripta.Length
            Else
                ' Tracing "AB" encrypted above: index 2 − 2 − 0 = 0, so result is length + 0. The
                ' Mod below folds that to 0, giving "A". The second character, 4 − 2 − 1 = 1,
                ' takes the other branch and gives "B".
                result = patron_busqueda.Length + (((Patron_encripta.IndexOf(caracter) - variable) - a_indice) Mod Patron_encripta.Length)
            End If
            result = result Mod Patron_encripta.Length
            Return patron_busqueda.Substring(result, 1)
        Else
            Return caracter
        End If
    End Function

    Friend Function GenerarMD5(ByVal sCadena As String) As String
        'Calculamos el Hash MD5 de la cadena de entrada y obtemos un array de bytes
        Dim sClave As String = ""
        Dim hasher As Security.Cryptography.MD5CryptoServiceProvider = New _
            Security.Cryptography.MD5CryptoServiceProvider
        Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim bytes As Byte() = encoding.GetBytes(sCadena)
        Dim hash As Byte() = hasher.ComputeHash(bytes)
        hasher.Clear()
        'Transformamos el array de bytes en una cadena hexadecimal
        For i As Integer = 0 To hash.Length - 1
            ' PadLeft keeps each byte two hex digits, e.g. 10 gives "a" and then "0a". The result
            ' is always 32 lowercase characters.
            sClave += hash(i).ToString("x").PadLeft(2, "0")
        Next i
        Return sClave
    End Function
    'Funcion para traducir una cadena a SHA512
    Friend Function CodificarSHA512(ByVal input As String) As String
        Using sha512Hash As Security.Cryptography.SHA512 = Security.Cryptography.SHA512.Create()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Dim bytes As Byte() = encoding.GetBytes(input)
            Dim hash As Byte() = sha512Hash.ComputeHash(bytes)
            Dim builder As New System.Text.StringBuilder()
            For Each b As Byte In hash
                ' "x2" gives two lowercase hex digits per byte, so the result is 128 characters.
                ' Input is hashed as UTF-8 bytes.
                builder.Append(b.ToString("x2"))
            Next
            Return builder.ToString()
        End Using
    End Function
    Public Function ObtenerHashSHA256(ByVal textoPlano As String) As String
        Using sha256 = Security.Cryptography.SHA256.Create()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Dim bytes As Byte() = encoding.GetBytes(textoPlano)
            Dim hash As Byte() = sha256.ComputeHash(bytes)
            Dim builder As New System.Text.StringBuilder()
            For Each b As Byte In hash
                ' Same hex form as the SHA-512 helper, giving 64 characters.
                builder.Append(b.ToString("x2"))
            Next
            Return builder.ToString()
        End Using
    End Function
    Friend Shared Function SoftKeepFileMade(rutaArchivoOriginal As String, rutaArchivoCifrado As String, clave As Byte(), iv As Byte()) As Boolean
        Try
            ' Aes.Create defaults to CBC with PKCS7 padding. The key must be 16, 24 or 32 bytes
            ' and the IV 16 bytes, or setting them throws and the function returns False.
            Using aes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
                aes.Key = clave
                aes.IV = iv

                Dim encriptador As Security.Cryptography.ICryptoTransform = aes.CreateEncryptor(aes.Key, aes.IV)

                Using archivoOriginal As New FileStream(rutaArchivoOriginal, FileMode.Open, FileAccess.Read)
                    Using archivoCifrado As New FileStream(rutaArchivoCifrado, FileMode.Create, FileAccess.Write)
                        ' The CryptoStream is disposed before the output FileStream. Disposing it
                        ' writes the final padded block while the file is still open. Reversing
                        ' that order would truncate the output.
                        Using csEncriptar As New Security.Cryptography.CryptoStream(archivoCifrado, encriptador, Security.Cryptography.CryptoStreamMode.Write)
                            archivoOriginal.CopyTo(csEncriptar)
                        End Using
                    End Using
                End Using
            End Using
            Return True
        Catch ex As Exception
            ' Any failure gives False. The output file may already have been created or partly
            ' written.
            Return False
        End Try
    End Function
    Friend Shared Function SoftKeepFileDes(rutaArchivoCifrado As String, rutaArchivoDescifrado As String, clave As Byte(), iv As Byte()) As Boolean
        Try
            Using aes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
                aes.Key = clave
                aes.IV = iv

                ' Decryption needs exactly the key and IV used by SoftKeepFileMade. A mismatch
                ' usually fails on the padding check when the stream is closed, giving False.
                Dim desencriptador As Security.Cryptography.ICryptoTransform = aes.CreateDecryptor(aes.Key, aes.IV)

                Using archivoCifrado As New FileStream(rutaArchivoCifrado, FileMode.Open, FileAccess.Read)
                    Using archivoDescifrado As New FileStream(rutaArchivoDescifrado, FileMode.Create, FileAccess.Write)
                        Using csDesencriptar As New Security.Cryptography.CryptoStream(archivoDescifrado, desencriptador, Security.Cryptography.CryptoStreamMode.Write)
                            archivoCifrado.CopyTo(csDesencriptar)
                        End Using
                    End Using
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ' Funcion para limpiar una cadena de HTML
    Friend Function CleanStringHtml(inputString As String) As String
        If inputString = "" Then Return ""
        Try
            ' Utilizamos System.Web.HttpUtility para codificar HTML
            Return System.Web.HttpUtility.HtmlEncode(inputString)
        Catch ex As Exception
            Return inputString
        End Try
    End Function
    Friend Function CleanStringForUTF8(inputString As String) As String
        If inputString = "" Then Return ""
        Try
            ' The second argument makes invalid input, such as an unpaired surrogate, throw
            ' instead of being replaced. Such strings come back unchanged from the Catch. Valid
            ' strings round-trip as they are.
            Dim utf8Encoding As New System.Text.UTF8Encoding(False, True)
            Dim utf8Bytes As Byte() = utf8Encoding.GetBytes(inputString)
            Return utf8Encoding.GetString(utf8Bytes)
        Catch ex As Exception
            Console.WriteLine("Error al limpiar la cadena: " & ex.Message)
            Return inputString
        End Try
    End Function
End Class
