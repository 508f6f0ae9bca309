Imports System.Text
Imports System.Net
Imports System.IO

Public Class DordabexNprotolsNet

    Friend Const Ierrorfile = "\elDatosg01133r.txt"
    Friend Const Iestoasstr = "\isetempg01133r.tmp"
    ''' <summary>
    ''' Substitution alphabet used with mPatronB: both hold the same 36 characters, and Locar maps a
    ''' character at index p here to index p of mPatronB, so 'a' (index 0) becomes '9'. DesLocar
    ''' does the reverse lookup.
    ''' </summary>
    Private Const mPatronA = "abcdefghijklmnopqrstuvwxyz1234567890"
    Private Const mPatronB = "9sacd2348bgefhin567ojklrmqz1upyvwx0t"
    ''' <summary>
    ''' Backup-server flag read by Cakusw: 0 sends to the main server, 1 sends the next call to the
    ''' backup server and resets to 0.
    ''' </summary>
    Private PruebaTime As Integer
    ''' <summary>
    ''' Request payload built by MyiON_ztf and sent by UFelicitar; empty means the local profile
    ''' check failed and nothing is sent.
    ''' </summary>
    Private lineatago As StringBuilder

    'helper new
    Sub New()
        lineatago = New StringBuilder
    End Sub


    'leer archivo val
    Public Sub MyiON_ztf()

        Dim SysOkon() As String
        Dim Cadena As StringBuilder
        Dim VlocinfNK As New InternosInst.VlocinfNK

        Cadena = New StringBuilder

        ' Reads the local license profile; the checks below decide whether it is a usable record.
        Cadena.Append(VlocinfNK.Read_ProfileInst(RifEmpresa.ToString, ModMain.MyCodeCountry, "0", Val("1"), Val("1")))

        Dim vacio, vacio2 As Short
        ' StrComp returns -1, 0 or 1, so vacio is 0 only when characters 3 to 12 equal the marker.
        ' Character 12 lies inside that range, so vacio2 is 0 whenever vacio is.
        vacio = StrComp(Mid(Cadena.ToString, 3, 10), "actyesoky1")
        vacio2 = StrComp(Mid(Cadena.ToString, 12, 1), 1)

        'miro si contiene el archivo?
        If StrComp(vacio, 0) = 0 And StrComp(vacio2, 0) = 0 Then

            ' The record must split into at least seven '|' fields. Indexes 5 and 6 are read
            ' without a guard, so a shorter record raises IndexOutOfRangeException to the caller.
            SysOkon = Split(Cadena.ToString, "|", , CompareMethod.Binary)
            ' Creo las variables de datos e instancia
            Dim mRifFiscalMFac As New StringBuilder
            Dim TextTelMFac As New StringBuilder
            Dim mSerialMFac As New StringBuilder

            mRifFiscalMFac.Length = 0
            mRifFiscalMFac.Append(SysOkon(6))

            TextTelMFac.Length = 0
            TextTelMFac.Append(SysOkon(5))

            mSerialMFac.Length = 0
            mSerialMFac.Append(ModMain.RifEmpresa.ToString)

            Dim iptosend As String

            ' GetIpLocal returns "" on failure or when no address qualifies; the placeholder keeps
            ' that payload slot non-empty.
            iptosend = GetIpLocal()

            If iptosend = "" Then
                iptosend = "Desconocido"
            End If

            lineatago.Length = 0
            ' Layout: "00" (Right of a two-char literal), "200", then '~~'-separated fields.
            ' Spaces are removed only from the first three values; field 5 is also lower-cased.
            ' Name, address and phone are appended as they are, and runs of '~~~~~~' leave empty
            ' slots between fields.
            lineatago.Append(Right("00", 2) & "200" & Replace(TextTelMFac.ToString.ToLower, " ", "") & "~~" & Replace(mRifFiscalMFac.ToString, " ", "") & "~~" & Replace(mSerialMFac.ToString, " ", "") & "~~" & NombreEmpresa.ToString & "~~~~~~" & DirEmpresa.ToString & "~~" & TelEmpresa.ToString & "~~~~~~" & MyCodeCountry & "~~" & iptosend & "~~~~0~~~~1.1.29 - 13MY24~~")

        Else
            'el archivo no se pudo abrir o esta danyado o fue manipulado externamente
            lineatago.Length = 0
        End If

    End Sub

    ''' <summary>
    ''' Order matters: MyiON_ztf must fill lineatago before UFelicitar sends it. The result is
    ''' whatever ItsInterpretationAction decides for the server reply.
    ''' </summary>
    Friend Function YesIniciariDatos() As Boolean
        Dim envia As Boolean = False
        MyiON_ztf()
        envia = UFelicitar()

        Return envia

    End Function

    Public Function UFelicitar() As Boolean
        ' A payload shorter than two characters, as left by a failed profile check, returns False
        ' without any network call.
        If Len(lineatago.ToString) < 2 Then
            Return False
        End If

        Dim whoU As String = "wcktb8731a"
        Dim contento As String
        Dim ityup As String

        ' The fixed prefix is prepended before encoding, so it travels inside the encoded request.
        contento = whoU & lineatago.ToString
        ityup = Cakusw(contento)
        Return ItsInterpretationAction(ityup)
    End Function

    Public Function SpeackWho(ByVal param As String, ByVal ifirst As String) As String

        Try

            Dim imenu As String = ifirst
            Dim omenu As String

            omenu = "?whit=" & param

            Dim p As System.Net.WebRequest

            Dim r As System.Net.WebResponse
            Dim s As System.IO.Stream
            Dim x As System.IO.StreamReader

            ' Sends a GET to the base URL with the encoded data appended as the 'whit' query
            ' value; the value is concatenated as given.
            p = System.Net.WebRequest.Create(imenu & omenu)
            r = p.GetResponse()
            s = r.GetResponseStream()
            x = New System.IO.StreamReader(s)

            ' Split with no delimiter splits on spaces, so only the first space-separated token of
            ' the body is returned.
            Dim y() As String = Split(x.ReadToEnd)

            Return y(0)

        Catch ex As Exception
            ' On any exception a fixed encoded string is returned in place of a reply, so Cakusw
            ' decodes it exactly like a server response.
            Return "U0VpNmY2aUM3aTRoOGQ3YUNvNjhkaXpoQEZvNmpkNmQ="
        End Try

    End Function



    ''' <summary>
    ''' Removes characters used as separators or markup elsewhere ('*', '|', '!', '¡', '&lt;',
    ''' '&gt;', tab, CR+LF pairs) and turns the apostrophe into an acute accent. Example:
    ''' "a|b&lt;c&gt;" becomes "abc". A lone CR or LF is left in place.
    ''' </summary>
    Public Function AutoReplace(ByVal valore As String) As String

        valore = Replace(valore, "*", "")
        valore = Replace(valore, "|", "")
        valore = Replace(valore, "'", "´")
        valore = Replace(valore, "!", "")
        valore = Replace(valore, "¡", "")
        valore = Replace(valore, "<", "")
        valore = Replace(valore, ">", "")
        valore = Replace(valore, Chr(9), "")
        valore = Replace(valore, Chr(13) + Chr(10), "")

        Return valore

    End Function


    ' de ida envia una cadena con datos para el servidor
    ' y devuelve una cadena con datos del sevidor

    Friend Function Cakusw(ByVal param As String) As String

        Dim mainserver As String = "https://licencias.example/consola/"
        Dim replserver As String = "http://respaldo.example:8080/consola/"
        Dim myuse As String

        ' The main server is the default; the backup is used only for the single call after a
        ' flagged connection failure.
        myuse = mainserver

        If PruebaTime = 1 Then
            myuse = replserver
            PruebaTime = 0
        End If

        Dim imenel As String = "CLAVE_ENVIO_AQUI"
        Dim ymenme As String = "CLAVE_RESPUESTA_AQUI"

        Dim whatmi As String

        ' Pipeline: sanitize with AutoReplace, encode with the send key, send over HTTP, then
        ' decode the reply with the reply key.
        whatmi = SpeackWho(Profesar(AutoReplace(param), imenel), myuse)

        Dim response As String
        response = ""
        response = LoProfesado(whatmi, ymenme)

        ' Sets the flag only when it is 0. Because the backup call has already reset it, repeated
        ' connection failures alternate between the main and backup servers.
        If StrComp(response, "ErrConectionFree") = 0 And PruebaTime = 0 Then
            PruebaTime = 1
        End If

        Return response

    End Function

    'Definiciones propias de la clase
    Public Function Profesar(ByVal dato As String, ByVal ykey As String) As String
        Try
            Dim i As Integer
            Dim b() As Byte
            Dim res As String = ""
            ' The key is prepended, and the loop starts at index 1, so the key's first character
            ' is not emitted as data. Example, key "ab" and dato "c": dato becomes "abc". At i=1,
            ' 'b' maps to 's' and key 'a' to '9'; at i=2, 'c' maps to 'a' and key 'b' to 's'.
            ' Before Base64 the result is "s9as".
            dato = ykey & dato
            Dim j As Integer = 0
            Dim k As Integer = ykey.Length


            ' Each data character is followed by one key character, cycling through the key with
            ' j. With an empty key, Substring throws and the catch returns "".
            For i = 1 To dato.Length - 1
                If j >= ykey.Length Then j = 0
                Dim cal As String = ykey.Substring(j, 1)
                res += Locar(dato.Substring(i, 1), k, i) + Locar(cal, j, i)
                j += 1
            Next

            ' Encodes as ASCII, so characters outside ASCII become '?'. The result is then
            ' Base64-encoded twice over.
            b = System.Text.ASCIIEncoding.ASCII.GetBytes(res)
            res = System.Convert.ToBase64String(b)
            b = System.Text.ASCIIEncoding.ASCII.GetBytes(res)
            res = System.Convert.ToBase64String(b)
            Return res


        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' The maxi and voy arguments are not used. Characters not in mPatronA (upper case,
    ''' punctuation) pass through unchanged.
    ''' </summary>
    Private Function Locar(ByVal caracter As String, ByVal maxi As Integer, ByVal voy As Integer) As String

        Dim res As String = caracter
        Dim p As Integer = mPatronA.IndexOf(caracter)
        If p >= 0 Then
            res = mPatronB.Substring(p, 1)
        End If
        Return res

    End Function

    Public Function LoProfesado(ByVal dato As String, ByVal ykey As String) As String
        Try
            Dim i As Integer
            ' Only one Base64 layer is removed, unlike the two that Profesar adds. Invalid Base64
            ' throws, and the catch returns "".
            Dim b() As Byte = System.Convert.FromBase64String(dato)
            Dim res As String = New String(System.Text.ASCIIEncoding.ASCII.GetChars(b))
            Dim r As String = ""
            Dim j As Integer = 0
            Dim k As Integer = ykey.Length
            Dim ce As Integer = 0

            ' Starting at index 1 and toggling ce keeps only the characters at positions 1, 3, 5,
            ' and so on. Example: "xAyBz" yields "AB", since upper-case letters are not remapped.
            ' The key contributes only its length, which DesLocar ignores.
            For i = 1 To res.Length - 1
                Dim cal As String = DesLocar(res.Substring(i, 1), k, i)
                If ce = 0 Then
                    r += cal
                    ce = 1
                Else
                    ce = 0
                End If

            Next

            Return r
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Inverse of Locar: looks the character up in mPatronB and returns the mPatronA character at
    ''' that index. Characters not in mPatronB pass through unchanged.
    ''' </summary>
    Private Function DesLocar(ByVal caracter As String, ByVal maxi As Integer, ByVal voy As Integer) As String
        Dim res As String = caracter
        Dim p As Integer = mPatronB.IndexOf(caracter)
        If p >= 0 Then
            res = mPatronA.Substring(p, 1)
        End If
        Return res

    End Function

    ''' <summary>
    ''' Maps a decoded reply code to side effects and a continue flag. Connection, data and coding
    ''' errors return True, so a server problem does not stop the program. Lock-type codes stop the
    ''' program through Detener and persist their state with SiHolA.
    ''' </summary>
    Friend Function ItsInterpretationAction(ByVal RealAnswer As String) As Boolean

        If StrComp(RealAnswer, "ErrConectionFree") = 0 Then
            ' Error de Conexión, no establecido con el servidor
            soport1 = True

            Return True

        ElseIf StrComp(RealAnswer, "ErrorDataval") = 0 Then
            'Error de Datos al establecer protocolos en el servidor
            soport1 = True

            Return True

        ElseIf StrComp(RealAnswer, "ErrorCodifinf") = 0 Then
            ' Error de Codificación de Datos
            soport1 = True
            Return True

        ElseIf StrComp(RealAnswer, "NoExitstItLicval") = 0 Then
            'No existen los datos del licenciamiento especificado
            MsgBox("¡Licenciamiento en uso no está Registrado Legalmente!, Comuniquese con su distribuidor de Software", vbCritical + vbQuestion + vbSystemModal, "Posible Fraude en Licencia")
            ' The dialog is shown modally after the message box, so execution waits here until it
            ' closes.
            Validar.Text = "Detectado fraude en Activación de Producto!"
            Validar.ShowDialog()
            Ltrue = False
            Main.mnuactivarSofware.Text = "Activar Programa"
            Detener(False)
            ' Writes the state file that Si_Iniciar_Rev123 reads on a later run.
            SiHolA("NOEXISTE") '****implemento el archivo de soporte *****

            ' Licenciamiento inválido
            soport1 = False

            Return False

        ElseIf StrComp(RealAnswer, "LicItsLockedBy") = 0 Then
            ' Licencia Bloqueada
            MsgBox("¡Licencia Bloqueada, Contacte a su proveedor de Sistema!", vbCritical + vbQuestion + vbSystemModal, "Licencia Bloqueada")
            Detener(False)
            SiHolA("BLOQUE")

            soport1 = False
            Return False

        ElseIf StrComp(RealAnswer, "ActQuantEmpty") = 0 Then
            'No tiene activaciones disponibles
            soport1 = True

            Return True

        ElseIf StrComp(RealAnswer, "IdItsInvalidDat") = 0 Then
            'Los datos del Licencia son invalidos o Incorrectos
            MsgBox("¡Los datos de su Licencia son Invalidos o Incorrectos!, Comuniquese con su distribuidor", vbCritical + vbQuestion + vbSystemModal, "Datos incorrectos")
            soport1 = False

            Return False

        ElseIf StrComp(RealAnswer, "PleaseKillActLog") = 0 Then
            'Licencia en conflicto
            Ltrue = False
            Main.mnuactivarSofware.Text = "Activar Programa"

            Dim VlocinfNK As New InternosInst.VlocinfNK
            ' Only Ltrue and the menu text are reset here, plus this profile call; unlike the
            ' other lock branches, neither Detener nor SiHolA is called.
            VlocinfNK.Kim_ProfileAfter("0", Val("1"), Val("1"))

            soport1 = False
            Return False

        ElseIf StrComp(RealAnswer, "LockDisabledLic1") = 0 Then
            'Licencia deshabilitada
            MsgBox("¡Licencia Deshabilitada, Contacte a su proveedor de Sistema!", vbCritical + vbQuestion + vbSystemModal, "Licencia Deshabilitada")
            Detener(False)
            SiHolA("DESHABIT")

            soport1 = False

            Return False

        ElseIf StrComp(RealAnswer, "DifClassProdInv3") = 0 Then
            'Tipo de licenciamiento es incorrecta, no coincide con el registrado
            MsgBox("¡Existe un problema con el tipo de Licenciamiento, Licenciamiento Inválido!", vbCritical + vbQuestion + vbSystemModal, "Licenciamiento Inválido")
            ' Licenciamiento inválido
            Detener(False)

            soport1 = False

            Return False

        ElseIf StrComp(RealAnswer, "YouMustUpdVers11") = 0 Then
            'Debe actualizar el programa a la ultima versión disponible
            MsgBox("¡Le Recomendamos actualizar el programa a la ultima Versión!", vbExclamation, "Nueva actualización del Programa")
            ' license needs to be updated
            soport1 = True

            Return True

        ElseIf StrComp(RealAnswer, "I67itsOkcontactivactin") = 0 Then
            'En preparación de Activación
            ' Preparing data
            soport1 = True

            Return True

        ElseIf StrComp(RealAnswer, "NotIsValuable") = 0 Then
            'Imposible validar datos de licenciamiento
            MsgBox("¡No es posible validar la Información!", vbExclamation, "Imposible ejecutar acción")
            ' time is out license was not approved
            soport1 = True

            ' Returns False but leaves soport1 True, unlike the lock branches.
            Return False

        ElseIf StrComp(RealAnswer, "itsOkValidateReady") = 0 Then
            'Activado Satisfactoriamente
            soport1 = True

            Return True

        ElseIf StrComp(RealAnswer, "NotIsPossActivateAg") = 0 Then
            'Imposible validar datos de licenciamiento
            MsgBox("¡No es posible Activar el producto!", vbExclamation, "Imposible Activar")
            ' time is out license was not approved
            soport1 = True

            Return False


        ElseIf StrComp(RealAnswer, "ITsperfectValidate01") = 0 Then
            ' validación  
            soport1 = True
            ' Only this reply sets Ltrue to True and calls Sayjello.
            Ltrue = True

            Sayjello()

            Return True

        Else
            ' Any unrecognized reply, including "" from a failed decode, leaves soport1 True but
            ' returns False.
            soport1 = True

            Return False
        End If

    End Function

    ''' <summary>
    ''' Text counterpart of ItsInterpretationAction for the same codes, with no side effects.
    ''' NotIsValuable and NotIsPossActivateAg share one message, and unknown codes give "Error
    ''' desconocido".
    ''' </summary>
    Friend Function ItsInterpretationInfo(ByVal RealAnswer As String) As String
        If StrComp(RealAnswer, "ErrConectionFree") = 0 Then
            Return "Error de Conexión, no establecido con el servidor"

        ElseIf StrComp(RealAnswer, "ErrorDataval") = 0 Then
            Return "Error de Datos al establecer protocolos en el servidor"

        ElseIf StrComp(RealAnswer, "ErrorCodifinf") = 0 Then
            Return "Error de Codificación de Datos"

        ElseIf StrComp(RealAnswer, "NoExitstItLicval") = 0 Then
            Return "No existen los datos del licenciamiento especificado"

        ElseIf StrComp(RealAnswer, "LicItsLockedBy") = 0 Then
            Return "Licencia Bloqueada"

        ElseIf StrComp(RealAnswer, "ActQuantEmpty") = 0 Then
            Return "No tiene activaciones disponibles"

        ElseIf StrComp(RealAnswer, "IdItsInvalidDat") = 0 Then
            Return "Los datos del Licencia son invalidos o Incorrectos"

        ElseIf StrComp(RealAnswer, "PleaseKillActLog") = 0 Then
            Return "Licencia en conflicto"

        ElseIf StrComp(RealAnswer, "LockDisabledLic1") = 0 Then
            Return "Licencia deshabilitada"

        ElseIf StrComp(RealAnswer, "DifClassProdInv3") = 0 Then
            Return "Tipo de licenciamiento es incorrecta, no coincide con el registrado"

        ElseIf StrComp(RealAnswer, "YouMustUpdVers11") = 0 Then
            Return "Debe actualizar el programa a la ultima versión disponible"

        ElseIf StrComp(RealAnswer, "I67itsOkcontactivactin") = 0 Then
            Return "En preparación de Activación"

        ElseIf StrComp(RealAnswer, "NotIsValuable") = 0 Then
            Return "Imposible validar datos de licenciamiento"

        ElseIf StrComp(RealAnswer, "itsOkValidateReady") = 0 Then
            Return "Activado Satisfactoriamente"

        ElseIf StrComp(RealAnswer, "NotIsPossActivateAg") = 0 Then
            Return "Imposible validar datos de licenciamiento"

        ElseIf StrComp(RealAnswer, "ITsperfectValidate01") = 0 Then
            Return "Validación Satisfactoria"

        Else
            Return "Error desconocido"

        End If

    End Function

    'crear archivo de licencia
    Private Sub SiHolA(ByVal etipe As String)

        ' Same path that Si_Iniciar_Rev123 reads.
        Dim mPathCalculated As String = RutaMain.ToString & EmpFolder & "Data\isoafS000.tmp"

        Try
            ' Closes file number 1 first so FileOpen can reuse it if it was left open. Output mode
            ' replaces any earlier record.
            FileClose(1)
            FileOpen(1, mPathCalculated, OpenMode.Output)
            Dim oKK As New Correo
            ' The record is "F" followed by an encrypted tab-separated line whose third field
            ' (index 2) is the state code read back at startup.
            PrintLine(1, "F" & oKK.EncriptarCadena("Sistemas DordaBex - Selvitix " & vbTab & Today.Date.ToString & vbTab & etipe & vbTab & "1.1.29 - 13MY24"))
            FileClose(1)

        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Returns False on every path: False with no message when the state file is absent, otherwise
    ''' False after the action for the stored state code. SiHolA in this class writes only NOEXISTE,
    ''' BLOQUE and DESHABIT.
    ''' </summary>
    Friend Function Si_Iniciar_Rev123() As Boolean

        Dim mp As String
        Dim miname As String
        Dim lineE As String
        Dim onceran() As String

        'Proceso principal
        mp = RutaMain.ToString & EmpFolder & "Data\isoafS000.tmp"

        If My.Computer.FileSystem.FileExists(mp) = False Then
            Return False
        End If

        miname = ""

        Try

            FileOpen(1, mp, OpenMode.Input)

            ' Only the last line survives the loop, with its leading "F" removed by Mid from
            ' position 2.
            While EOF(1) = False
                lineE = LineInput(1)
                miname = Mid(lineE, 2)
            End While

            FileClose(1)

            Dim kbos As New Correo
            onceran = Split(kbos.DesEncriptarCadena(miname), vbTab)

            FileClose(1)

            ' If the decrypted text has fewer than three tab-separated fields, this index throws
            ' and the catch returns False.
            If StrComp(onceran(2), "BLOQUE") = 0 Then
                'Licencia Bloqueada
                MsgBox("¡Su Licencia aparece Bloqueada, en caso de error Contacte a su proveedor de Sistema!", vbCritical + vbQuestion + vbSystemModal, "Licencia Bloqueada")

                Detener(False)

                Return False

            ElseIf StrComp(onceran(2), "DESHABIT") = 0 Then
                'Licencia deshabilitada
                MsgBox("¡Su Licencia aparece como Deshabilitada, en caso de error Contacte a su proveedor de Sistema!", vbCritical + vbQuestion + vbSystemModal, "Licencia Deshabilitada")
                Detener(False)

                Return False

            ElseIf StrComp(onceran(2), "NOEXISTE") = 0 Then
                'Licencia no está en el Sistema
                MsgBox("¡Su Licencia No Aparce Registrada como Legal!, Comuniquese con su distribuidor de este Producto", vbCritical + vbQuestion + vbSystemModal, "Posible Fraude en Licencia")
                Validar.Text = "Detectado fraude en Activación de Producto!"
                Validar.ShowDialog()
                Ltrue = False
                Main.mnuactivarSofware.Text = "Activar Programa"
                Detener(False)

                Return False

            ElseIf StrComp(onceran(2), "UPDATE1") = 0 Then
                ' Licencia desactualizada 
                MsgBox("¡Su licencia Requiere Actualización, Ingrese al portal y descargue la última versión!", vbCritical + vbQuestion + vbSystemModal, "Licencia Desactualizada")
                Detener(False)

                Return False

            ElseIf StrComp(onceran(2), "TESTOFF") = 0 Then
                ' The TESTOFF and TIMEOFF branches clear Ltrue but, unlike the others, do not call
                ' Detener.
                MsgBox("¡El periodo de Prueba ha Expirado!", vbCritical + vbQuestion + vbSystemModal, "Periodo de Prueba finalizado")
                Ltrue = False

                Return False

            ElseIf StrComp(onceran(2), "TIMEOFF") = 0 Then
                'Licencia vencida
                MsgBox("¡Su Licencia ha Vencido!", vbCritical + vbQuestion + vbSystemModal, "Licencia Vencida")
                Ltrue = False

                Return False

            Else
                MsgBox("¡Exite un problema con su Licencia, Contacte a su proveedor de Sistema!", vbCritical + vbQuestion + vbSystemModal, "Problema en Licencia")
                Detener(False)
                Return False

            End If

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    Friend Function GetIpLocal() As String
        Dim strHostName As String
        Dim strLocalIP As String

        strHostName = System.Net.Dns.GetHostName()
        strLocalIP = ""

        Try
            Dim i As Short
            ' Resolves the host entry again on each access. The loop keeps overwriting strLocalIP,
            ' so the result is the last address in the list that is not IPv6 link-local, and may
            ' be IPv4 or IPv6. An empty list returns "".
            For i = 0 To System.Net.Dns.GetHostEntry(strHostName).AddressList.Length - 1
                If Not System.Net.Dns.GetHostEntry(strHostName).AddressList(i).IsIPv6LinkLocal Then
                    strLocalIP = System.Net.Dns.GetHostEntry(strHostName).AddressList(i).ToString()
                End If
            Next

            Return strLocalIP
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Friend Function MyG30(ByVal ettxrif As String, ByVal m1serialDD As String, ByVal ttxcertificate As String, ByVal ttxcd As String) As String

        Dim miagro1, miagrum2, miagrum3, miagrum4, letra1, letra2, letra3, letra4, t7meame, t6meame, t5meame, kimijo As String
        Dim imipro(4), lakim As String
        ' Seeds Rnd from the timer, so the random parts differ between calls.
        Randomize()

        ' Takes the last five characters of the serial as a number padded to five digits. Example:
        ' "AB01234" gives 1234, which becomes "01234".
        t7meame = Format(Val(Right(m1serialDD, 5)), "00000")
        ' Removes '-' and '.', then takes characters 3 to 7. Example: "J-12345678-9" becomes
        ' "J123456789", then "23456".
        lakim = Replace(Replace(Trim(ettxrif), "-", ""), ".", "")
        lakim = Mid(lakim, 3, 5)

        If (IsNumeric(lakim)) Then
            ' Doubles the digits and keeps the first five characters. Example: "23456" gives
            ' "46912", while 99999 gives 199998, which is cut to "19999". A non-numeric slice is
            ' replaced by a random value.
            t6meame = Left(Format(Val(lakim) * 2, "00000"), 5)
        Else
            t6meame = Format(Val(100000 * Rnd()), "00000")
        End If

        t5meame = Format(Val(100000 * Rnd()), "00000")
        kimijo = Format(Val(100000 * Rnd()), "00000")

        ' letras aleatorias generar
        miagro1 = Mid(t7meame, 3, 2) * 2
        miagrum2 = Mid(t6meame, 4, 1) * 3
        miagrum3 = Right(t5meame, 2)
        miagrum4 = Left(kimijo, 3) * 2

        ' Only values 65 to 89 ('A' to 'Y') become letters; otherwise a fixed fallback character
        ' is used. Example: 46 falls outside the range, so letra1 becomes "0".
        If miagro1 > 64 And miagro1 < 90 Then
            letra1 = Chr(miagro1)
        Else
            letra1 = "0"
        End If

        If miagrum2 > 64 And miagrum2 < 90 Then
            letra2 = Chr(miagrum2)
        Else
            letra2 = "S"
        End If

        If miagrum3 > 64 And miagrum3 < 90 Then
            letra3 = Chr(miagrum3)
        Else
            letra3 = "3"
        End If

        If miagrum4 > 64 And miagrum4 < 90 Then
            letra4 = Chr(miagrum4)
        Else
            letra4 = "Z"
        End If

        Dim lnk As String = "1"
        ' Concatenates letters, hex slices and digit slices into one upper-cased code, then lets
        ' RECORGI insert characters from the certificate and cd strings.
        Return Me.RECORGI(UCase(letra1 & "1" & letra2 & letra3 & Left(Hex(kimijo), 4) & "1" & miagro1 & letra4 & Right(Hex(t5meame), 3) & miagrum2 & Left(Hex(t6meame), 2) & letra3 & Mid(Hex(t6meame), 3, 2) & Left(lakim, 2) & miagrum3 & Hex(t7meame) & letra2 & Left(CInt(kimijo) * 4, 2)), ttxcertificate, ttxcd)

    End Function

    ''' <summary>
    ''' Walks NTEXT one character at a time. After every fourth character it inserts the character
    ''' at position SIFON.Length-1 (the same one each time), dropping "0" and turning "3" into "W".
    ''' After the sixth character it inserts characters 2 to 3 of lfon with zeros removed. Example:
    ''' NTEXT "ABCDEFGH", SIFON "XY5Z" and lfon "1023" give "ABCD5EF2GH5".
    ''' </summary>
    Public Function RECORGI(NTEXT As String, SIFON As String, lfon As String) As String
        Dim particular As String = ""

        Dim h, p, vn As Integer
        vn = SIFON.Length - 1
        Dim vc1, vc2 As String

        p = 0
        vc1 = ""
        For h = 1 To NTEXT.Length
            p = p + 1
            vc2 = ""

            If p = 4 Then
                ' With SIFON of length 1 or less, vn is at most 0 and nothing is inserted at every
                ' fourth position.
                If vn > 0 Then
                    vc2 = Mid(SIFON, vn, 1)
                    If vc2 = "0" Then
                        vc2 = ""
                    End If

                    If vc2 = "3" Then
                        vc2 = "W"
                    End If
                End If

                p = 0
            End If

            If h = 6 Then
                vc1 = Replace(Mid(lfon, 2, 2), "0", "")
            End If

            particular += Mid(NTEXT, h, 1) + vc2 + vc1
            vc1 = ""
        Next

        Return particular
    End Function

    ''' <summary>
    ''' Uses the same profile check as MyiON_ztf. It returns "Nop0001|" when the check fails,
    ''' otherwise a "Yes1521|" line of selected profile fields.
    ''' </summary>
    Friend Function GetPadON() As String

        Dim SysOkon() As String
        Dim Cadena As StringBuilder
        Dim cnuvio As String
        Dim VlocinfNK As New InternosInst.VlocinfNK

        Cadena = New StringBuilder

        Cadena.Append(VlocinfNK.Read_ProfileInst(RifEmpresa.ToString, ModMain.MyCodeCountry, "0", Val("1"), Val("1")))

        Dim vacio, vacio2 As Short
        vacio = StrComp(Mid(Cadena.ToString, 3, 10), "actyesoky1")
        vacio2 = StrComp(Mid(Cadena.ToString, 12, 1), 1)
        cnuvio = "Nop0001|"


        'miro si contiene el archivo?
        If StrComp(vacio, 0) = 0 And StrComp(vacio2, 0) = 0 Then

            'La cadena debe contener los datos de la licencia
            SysOkon = Split(Cadena.ToString, "|", , CompareMethod.Binary)

            Dim EnLetrasExp As String
            Dim EnLetrasExp2 As String

            EnLetrasExp = ""
            EnLetrasExp2 = ""

            ' Field 12 equal to "Mi1" prefixes the date text with "RF ".
            If SysOkon(12) = "Mi1" Then
                EnLetrasExp2 = "RF "
            End If

            ' la Fecha valida
            EnLetrasExp = EnLetrasExp2 & Mid(SysOkon(17), 7, 2) & "/" & Mid(SysOkon(17), 5, 2) & "/" & Mid(SysOkon(17), 1, 4)

            ' Reads indexes up to 21, so the record needs at least 22 fields. A shorter record
            ' raises IndexOutOfRangeException to the caller.
            cnuvio = "Yes1521|" & EnLetrasExp & "|" & SysOkon(5) & "|" & SysOkon(1) & "|" & SysOkon(2) & "|" & SysOkon(7) & "|" & SysOkon(13) & "|" & SysOkon(14) & "|" & SysOkon(15) & "|" & SysOkon(18) & "|" & SysOkon(20) & "|" & SysOkon(21) & "|" & SysOkon(9)

        End If

        Return cnuvio

    End Function

End Class
