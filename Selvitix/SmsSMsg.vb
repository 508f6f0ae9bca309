' Sends an SMS through an HTTP provider and keeps two per-service text files, one for
' configuration and one for the send history. EnviarSMSDone builds a form-encoded parameter string
' only when the service name matches entry 1 of esther.DevSMSProvidersSTR. It hands that string to
' PostComProcesar, and AdmnistraResultado then judges the response body. Both file pairs sit in
' one folder built from RutaMain and EmpFolder, and each open and save method derives the same
' file name from the service name, so a save followed by an open reaches the same file.
Imports System.Data
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading.Thread
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Selvitix.Prod_listados
Imports ZXing ''''Add Reference ZXing.net
Public Class SmsSMsg
    Dim esther As New Prod_listados
    Dim ns As New Correo
    ''' <summary>
    ''' Returns False with no network call when the service name is not the provider at index 1;
    ''' otherwise it returns whatever PostComProcesar reports.
    ''' </summary>
    Friend Function EnviarSMSDone(ByVal ElMensajeToSend As String, ByVal NpServiceName As String, ByVal NuserSms As String, ByVal UrlLinkSms As String, ByVal NpassSms As String, ByVal PhoneNumber As String) As Boolean
        Dim Ulrlsync = ""
        Dim paramSTR As String = ""
        Dim result As Boolean = False
        If NpServiceName = esther.DevSMSProvidersSTR(1) Then
            ElMensajeToSend = ReemP(ElMensajeToSend) 'Funcion que quita caracteres especiales
            Dim ParamsLink As New Text.StringBuilder
            ParamsLink.Clear()
            ' Commas and semicolons are stripped from the phone number, and commas and line breaks
            ' from the text, before encoding, so "Hola, mundo" plus a line break plus "X" becomes
            ' "Hola mundo X" before ns.CleanStringHtml; user and password go through
            ' Uri.EscapeDataString.
            ParamsLink.Append("phonenumber=" & Uri.EscapeDataString(PhoneNumber.Replace(",", "").Replace(";", "")) & "&Text=" & ns.CleanStringHtml(ElMensajeToSend.Replace(",", "").Replace(vbCrLf, " ")) & "&user=" & Uri.EscapeDataString(NuserSms) & "&password=" & Uri.EscapeDataString(NpassSms))
            ' The trailing question mark lets PostComProcesar append the parameters as a query
            ' string.
            Ulrlsync = UrlLinkSms & "?"
            result = PostComProcesar(Ulrlsync, ParamsLink.ToString)
        End If
        Return result
    End Function
    Public Function OpenConfDatos(ByVal NpServiceName As String) As String
        Dim NpFilepostion = RutaMain.ToString & EmpFolder & "Servicios\nskmls" & NpServiceName & ".dll"

        Try
            If Not My.Computer.FileSystem.FileExists(NpFilepostion) Then
                Return "" ''no employee account datasets
            End If

            Dim morestr = ""

            ' Blank lines are dropped and the rest are joined with no separator, so a file holding
            ' "a", an empty line and "b" yields "ab".
            Using sr As New StreamReader(NpFilepostion, System.Text.Encoding.UTF8)
                Do While sr.Peek() >= 0
                    Dim strData As String = sr.ReadLine()
                    If Not String.IsNullOrWhiteSpace(strData) Then
                        morestr = morestr & strData
                    End If
                Loop
            End Using
            Return morestr

        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function Save_ConfDatos(ByVal NpServiceName As String, ByVal toprint As String) As Boolean
        Dim NpFilepostion = RutaMain.ToString & EmpFolder & "Servicios\nskmls" & NpServiceName & ".dll"
        Try
            ' Passing False overwrites the file rather than appending, so each save replaces the
            ' previous configuration.
            Using sw As New StreamWriter(NpFilepostion, False, System.Text.Encoding.UTF8)
                sw.WriteLine(toprint)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function PostComProcesar(ByVal laadressStr As String, ByVal paramSTR As String) As Boolean
        Dim nre = laadressStr
        ' The parameter string is used twice: appended to the URL as its query, and written below
        ' as the form-encoded body.
        Dim request As WebRequest = WebRequest.Create(nre & paramSTR)
        Dim postData As [String] = paramSTR
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        Dim encoding As New System.Text.UTF8Encoding
        Dim byteData As Byte() = encoding.GetBytes(postData)
        Try
            Using post As System.IO.Stream = request.GetRequestStream()
                post.Write(byteData, 0, byteData.Length)
            End Using
            Using response As WebResponse = request.GetResponse()
                Dim evaluaresult As Boolean = False
                ' A status such as 404 or 500 makes GetResponse throw a WebException, which ends
                ' in the Catch returning False, so this test mainly separates 200 from other
                ' success codes.
                Dim statusCode As Integer = DirectCast(response, System.Net.HttpWebResponse).StatusCode
                Dim objStream As Stream = response.GetResponseStream()
                Using objReader As New StreamReader(objStream)
                    Dim sLine As String = objReader.ReadToEnd()
                    ' The body is read in full, but only a 200 status has it checked.
                    If statusCode = 200 Then
                        evaluaresult = AdmnistraResultado(sLine)
                    End If
                    Return evaluaresult
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function AdmnistraResultado(ByVal result As String) As Boolean
        Dim falldeter As Boolean = False
        ' Only the exact body "200 / 1" counts as success; "401", the same text with a leading
        ' space, or anything else leaves the result False.
        If result = "200 / 1" Then              'Envio OK toma el SMS e imprime
            falldeter = True
        ElseIf result = "401" Then          'Bad request       
            falldeter = False
        End If
        Return falldeter
    End Function
    Public Function OpenHIstoric(ByVal NpServiceName As String, ByVal objtt As Object) As Boolean
        Dim NpFilepostion = RutaMain.ToString & EmpFolder & "Servicios\nskmhis" & NpServiceName & ".dat"
        Try
            Dim result = False
            ' The object must be a DataGridView; its rows are cleared before the file check, so a
            ' missing history file still leaves the grid empty.
            Dim passtostr = CType(objtt, DataGridView)
            passtostr.Rows.Clear()
            If Not My.Computer.FileSystem.FileExists(NpFilepostion) Then
                Return False 'Ninguno historial found
            End If
            Using sr As New StreamReader(NpFilepostion, System.Text.Encoding.UTF8)
                Do While sr.Peek() >= 0
                    Dim strData As String = sr.ReadLine()
                    If Not String.IsNullOrWhiteSpace(strData) Then
                        ' Each non-blank line becomes one row whose pipe-separated pieces fill the
                        ' cells from the first column, so "a|b|c" fills three cells.
                        Dim tabs As String() = Split(strData, "|")
                        passtostr.Rows.Add(tabs)
                    End If
                Loop
            End Using
            ' Returns True only when at least one row was loaded.
            If passtostr.RowCount > 0 Then
                result = True
            End If
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function Save_Historic(ByVal NpServiceName As String, ByVal toprint As String) As Boolean
        Dim NpFilepostion = RutaMain.ToString & EmpFolder & "Servicios\nskmhis" & NpServiceName & ".dat"
        Try
            ' The history file is overwritten, not appended, so the caller must pass the whole
            ' history to keep earlier entries.
            Using sw As New StreamWriter(NpFilepostion, False, System.Text.Encoding.UTF8)
                sw.WriteLine(toprint)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
