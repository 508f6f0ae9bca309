' Runs a fingerprint check in a form: on load it opens the reader, and each finished sample
' reaches OnComplete through the capture event handler. OnComplete turns the sample into
' verification features and compares them with the template stored in each `usuarios` row that has
' one, stopping at the first match. The fields Nombre1, ProcesadoOk and ContadordeFallas carry the
' result from OnComplete to the button handler. Reader callbacks update the screen only through
' helpers that re-invoke themselves on the UI thread. Capture stops after a match or after the
' third failed match, and the enabled button then either grants access or writes a log line.
Imports DPFP.Capture
Imports DPFP.Verification
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class HuellaReader
    Implements DPFP.Capture.EventHandler
    ''' <summary>
    ''' Counts only samples that gave features but matched no user; nothing shown resets it, so
    ''' attempts add up for the life of the form.
    ''' </summary>
    Private ContadordeFallas As Integer = 0
    Private ProcesadoOk As Boolean = False
    Private Captura As DPFP.Capture.Capture
    ''' <summary>
    ''' One template object is reused, and each stored row's bytes are deserialized into it in turn.
    ''' </summary>
    Private UTemplate As DPFP.Template
    Private Verificador As DPFP.Verification.Verification
    ''' <summary>
    ''' An empty Nombre1 means no match; OnComplete tests for that.
    ''' </summary>
    Dim Nombre1 As String = ""
    ''' <summary>
    ''' Registers this form as the capture event handler, so reader events arrive in OnComplete and
    ''' the other handlers below. It must run before IniciarCaptura, which does nothing while
    ''' Captura is Nothing.
    ''' </summary>
    Protected Overridable Sub Init()
        Try
            Captura = New DPFP.Capture.Capture()
            If Not Captura Is Nothing Then
                Captura.EventHandler = Me
                Verificador = New DPFP.Verification.Verification()
                UTemplate = New DPFP.Template()

            Else
                MessageBox.Show("¡No se pudo incializar la captura!", "Fallo al inicializar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch op As Exception
            Me.Close() : Me.Dispose()
            MessageBox.Show("No se pudo incializar la captura, no se ha detectado el dispositivo", "Error al inicializar lector de huellas")
        End Try
    End Sub
    Protected Sub IniciarCaptura()
        If Not Captura Is Nothing Then
            Try
                Label1.Text = "Iniciando Captura"
                Captura.StartCapture()

            Catch oError As Exception
                Me.Close() : Me.Dispose()
                MessageBox.Show("No se pudo incializar la captura y sus dependencias, no se ha detectado el dispositivo", "Error al inicializar lector de huellas")
            End Try
        End If
    End Sub

    Protected Sub DetenerCaptura()
        If Not Captura Is Nothing Then
            Try
                Captura.StopCapture()

            Catch oError As Exception
                MessageBox.Show("¡No se pudo Detener la captura!", "Fallo al detener", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Order matters: Init creates the capture objects that IniciarCaptura then starts.
    ''' </summary>
    Private Sub HuellaReader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Iniciando lectura de huella"
        pict1.Image = Nothing
        Init() : IniciarCaptura()
    End Sub
    Private Sub HuellaReader_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stopping capture here prevents further reader callbacks into a closing form, and the
        ' reader is then released.
        DetenerCaptura()
        If Not Captura Is Nothing Then
            Captura.Dispose()
            Captura = Nothing
        End If
        Me.Dispose()
    End Sub

    Protected Function ConvertirMuestraaImagen(ByVal Sample As DPFP.Sample) As Bitmap
        Dim Convertidor As DPFP.Capture.SampleConversion
        Convertidor = New DPFP.Capture.SampleConversion()
        Dim Bmp As Bitmap = Nothing
        Convertidor.ConvertToPicture(Sample, Bmp)

        Return Bmp
    End Function
    ''' <summary>
    ''' Returns Nothing unless the extractor reports Good feedback. OnComplete then skips the sample
    ''' entirely, so a poor-quality touch does not count as a failed attempt.
    ''' </summary>
    Protected Overloads Function ExtraerCaracteristicas(ByVal Sample As DPFP.Sample, ByVal Purpose As DPFP.Processing.DataPurpose) As DPFP.FeatureSet
        Dim Extractor As DPFP.Processing.FeatureExtraction
        Extractor = New DPFP.Processing.FeatureExtraction()
        Dim Feedback As DPFP.Capture.CaptureFeedback = DPFP.Capture.CaptureFeedback.None
        Dim Caracteristicas As DPFP.FeatureSet = New DPFP.FeatureSet()
        Extractor.CreateFeatureSet(Sample, Purpose, Feedback, Caracteristicas)
        If Feedback = DPFP.Capture.CaptureFeedback.Good Then
            Return Caracteristicas
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Capture events may arrive off the UI thread, so this calls itself again through the
    ''' control's Invoke with the same arguments.
    ''' </summary>
    Private Sub MostrarImagen(ByVal Caja As PictureBox, ByVal Bmp As Object)
        If Caja.InvokeRequired Then
            Caja.Invoke(New Action(Of PictureBox, Object)(AddressOf MostrarImagen), New Object() {Caja, Bmp})
        Else
            Caja.Image = Bmp
        End If
    End Sub

    ''' <summary>
    ''' Shows the sample image, extracts features, then scans the stored templates and updates the
    ''' labels, icon and button from the outcome.
    ''' </summary>
    Public Sub OnComplete(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal Sample As DPFP.Sample) Implements DPFP.Capture.EventHandler.OnComplete
        MostrarImagen(PictureBox1, ConvertirMuestraaImagen(Sample))
        Dim features As DPFP.FeatureSet = ExtraerCaracteristicas(Sample, DPFP.Processing.DataPurpose.Verification)
        If Not features Is Nothing Then
            Dim result As DPFP.Verification.Verification.Result = New DPFP.Verification.Verification.Result()
            ' A failed connection returns before any matching, so it neither counts a failure nor
            ' stops capture.
            If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
                MessageBox.Show("¡Imposible conectarse con la Base de Datos!", "Fallo al inicializar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim Comando4 As New MySqlCommand()
            Comando4 = CoN.CreateCommand()
            Comando4.CommandText = "select * from usuarios where lhuella is not null"
            Try
                Using reader4 As MySqlDataReader = Comando4.ExecuteReader
                    Do While reader4.Read
                        ' A row whose `lhuella` holds 500 bytes gives a 500-byte stream, and
                        ' ToArray hands those bytes to DeSerialize.
                        Dim MS As New MemoryStream(CType(reader4("lhuella"), Byte()))
                        UTemplate.DeSerialize(MS.ToArray)
                        Verificador.Verify(features, UTemplate, result)
                        ' The first verified row wins, and Exit Do skips the remaining rows.
                        If result.Verified Then
                            Nombre1 = reader4("user")
                            Quien_es = reader4("logsg") & reader4("permisos")
                            Exit Do
                        End If
                    Loop
                End Using
            Catch mENOR As MySqlException
                ' A database error leaves without counting an attempt; the Finally block still
                ' passes the connection to CN_Close.
                Exit Sub
            Finally
                CN_Close(CoN)
            End Try
            Dim sb As New Text.StringBuilder
            If Not Nombre1 = "" Then
                ProcesadoOk = True
                DetenerCaptura()
                ' Left caps the greeting at 40 characters before "..." is added. "Hola: " takes 6
                ' of them, so a name of up to 34 characters shows in full.
                sb.AppendFormat(Microsoft.VisualBasic.Left("Hola: " & Nombre1, 40) & "...")
                MostrarVeces(sb.ToString)
                MostrarImagen(pict1, My.Resources.Resources.accept)
                ModificarLosControles()
            Else
                ProcesadoOk = False
                MostrarImagen(pict1, My.Resources.Resources.cross)
                ContadordeFallas += 1
                ' Failures show "Llevas 1 Intento fallido", then "Llevas 2 Intento fallido". The
                ' third stops capture and switches the button to its exit role.
                If ContadordeFallas = 3 Then
                    DetenerCaptura()
                    sb.AppendFormat("Intentos agotados, pulsa Salir")
                    MostrarVeces(sb.ToString)
                    ModificarLosControles()
                Else
                    sb.AppendFormat("Llevas {0} Intento fallido", ContadordeFallas)
                    MostrarVeces(sb.ToString)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The remaining handlers are empty but required by DPFP.Capture.EventHandler.
    ''' </summary>
    Public Sub OnFingerGone(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerGone
    End Sub

    Public Sub OnFingerTouch(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerTouch
    End Sub

    Public Sub OnReaderConnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderConnect
    End Sub

    Public Sub OnReaderDisconnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderDisconnect
    End Sub

    Public Sub OnSampleQuality(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal CaptureFeedback As DPFP.Capture.CaptureFeedback) Implements DPFP.Capture.EventHandler.OnSampleQuality
    End Sub
    Private Delegate Sub _DelegadoMuestra(ByVal Text As String)
    Private Delegate Sub _DelegadoControles()
    ''' <summary>
    ''' Marshals the label update to the UI thread when called from a reader callback.
    ''' </summary>
    Private Sub MostrarVeces(ByVal Texto As String)
        If Label1.InvokeRequired Then
            Dim d As New _DelegadoMuestra(AddressOf MostrarVeces)
            Invoke(d, New Object() {Texto})


        Else
            Me.Label1.Text = Texto
        End If
    End Sub
    ''' <summary>
    ''' Enables the button and hides the control box, so the form can only be left through BtnYes.
    ''' The label starts with the success text, and the ProcesadoOk check replaces it along with the
    ''' button caption.
    ''' </summary>
    Private Sub ModificarLosControles()
        If (Me.InvokeRequired) Then
            Dim d As _DelegadoControles = New _DelegadoControles(AddressOf ModificarLosControles)
            Me.Invoke(d)
        Else
            BtnYes.Enabled = True
            Me.ControlBox = False
            Label2.Text = "Pulse Ingresar para acceso"
            If ProcesadoOk = False Then
                BtnYes.Text = "Salir" : Label2.Text = "Pulse Salir para cerrar"
            End If
            BtnYes.Focus()
        End If
    End Sub

    ''' <summary>
    ''' LblAccion.Tag and the form's Tag are read into locals before the form is closed and
    ''' disposed. The ProcesadoOk branch then works only with those locals and shared values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        Dim Fun As String = LblAccion.Tag
        Dim Tagi As Integer = Val(Tag)
        Me.Close() : Me.Dispose()
        If ProcesadoOk = True Then
            ' The matched name goes into UsuarioEnMemoriaTemporal before Seguridad is called with
            ' the numeric Tag and the action tag.
            UsuarioEnMemoriaTemporal = Nombre1
            Seguridad(Tagi, Fun)
        Else
            ' The log file name comes from Main.LblFecaja.Text: Mid from the fourth character
            ' drops the first three characters, and the slashes are removed. Text such as
            ' "ab/cd/efgh" gives "cdefgh", so the file is named "Logcdefgh.log". Tab-separated
            ' fields are appended to it.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "** ¡Intento fallido de ingreso por huella ! **" & vbTab & UsuarioWin & vbTab)
        End If
    End Sub

End Class
