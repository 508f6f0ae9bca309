' Enrolls a fingerprint through the DPFP capture and processing libraries and saves the finished
' template for a user. When the form is shown, Init creates the capture object and registers the
' form as its event handler, then IniciarCaptura starts the reader. Each completed sample arrives
' in OnComplete on the reader's thread. It is drawn in the picture box, reduced to enrollment
' features and added to Enroller, and the label and save button are updated through Invoke. A
' Ready status keeps the template in UTemplate and enables saving, while a Failed status clears
' the enrollment and restarts capture. Saving hands the template bytes and the user ID label to
' EditHuellaUsuario, then closes the form.
Imports System.Text
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing

Public Class HuellaEnroll

    Implements DPFP.Capture.EventHandler

    Private Delegate Sub _DelegadoMuestra(ByVal Text As String) 'Delegado que va a permitir escribir sobfre el formulario
    Private Delegate Sub _DelegadoControles() 'Delegado que va a controlar los boons del formularos

    ''' <summary>
    ''' Created in Init and set to Nothing when the form closes, so later calls to IniciarCaptura or
    ''' DetenerCaptura do nothing.
    ''' </summary>
    Private Captura As DPFP.Capture.Capture
    Private Enroller As DPFP.Processing.Enrollment
    ''' <summary>
    ''' Stays Nothing until the enrollment reports Ready, which is also when the save button is
    ''' enabled.
    ''' </summary>
    Private UTemplate As DPFP.Template
    ''' <summary>
    ''' Set True once a template is ready, so that the Shown handler does not reinitialize and
    ''' restart capture.
    ''' </summary>
    Dim Sisa As Boolean = False

    ''' <summary>
    ''' Procesar calls this from the reader's callback thread, so the text change is marshalled to
    ''' the form's thread with a synchronous Invoke.
    ''' </summary>
    Private Sub MostrarVeces(ByVal Texto As String)
        'Verificar si se está en el mismo hilo
        If (Label1.InvokeRequired) Then
            'Si es diferente hilo, se debe invocar al mismo
            Dim d As New _DelegadoMuestra(AddressOf MostrarVeces)
            Me.Invoke(d, New Object() {Texto})
        Else
            Label1.Text = Texto
        End If
    End Sub
    Private Sub ModificarLosControles()
        'Verificar si se está en el mismo hilo
        If (tlSalvar.InvokeRequired) Then
            'Si es diferente hilo, se debe invocar al mismo
            Dim Delegado As New _DelegadoControles(AddressOf ModificarLosControles)
            Me.Invoke(Delegado)
        Else
            tlSalvar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Must run before IniciarCaptura, because it creates Captura and the Enrollment that Procesar
    ''' feeds. If it fails, the form is closed and disposed before the message appears.
    ''' </summary>
    Protected Overridable Sub Init()
        Try
            Captura = New DPFP.Capture.Capture
            If (Not Captura Is Nothing) Then
                Captura.EventHandler = Me
                Enroller = New DPFP.Processing.Enrollment
                Dim sb As New StringBuilder
                ' FeaturesNeeded on a fresh Enrollment is the number of good samples still
                ' required. For example, 4 shows "Coloque el dedo en el lector 4 vez mas."
                sb.AppendFormat("Coloque el dedo en el lector {0} vez mas.", Enroller.FeaturesNeeded)
                Label1.Text = sb.ToString
            Else
                MessageBox.Show("No se pudo instancear la captura")
            End If
        Catch ex As Exception
            Me.Close()
            Me.Dispose()
            MessageBox.Show("No se pudo incializar la captura, no se ha detectado el dispositivo", "Error al inicializar lector de huellas")
        End Try
    End Sub
    Protected Sub IniciarCaptura()
        If Not Captura Is Nothing Then
            Try
                Label1.Text = "Iniciando Captura"
                Captura.StartCapture()
            Catch ex As Exception
                Me.Close()
                Me.Dispose()
                MessageBox.Show("No se pudo incializar la captura y sus dependencias, no se ha detectado el dispositivo", "Error al inicializar lector de huellas")
            End Try
        End If
    End Sub
    Protected Sub DetenerCaptura()
        If Not Captura Is Nothing Then
            Try
                Captura.StopCapture()
            Catch ex As Exception
                MessageBox.Show("No se pudo detener la captura")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the reader's thread, which is why display goes through the Invoke helpers. The image
    ''' is shown even when the sample is later rejected.
    ''' </summary>
    Public Sub OnComplete(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal Sample As DPFP.Sample) Implements DPFP.Capture.EventHandler.OnComplete
        MostrarImagen(ConvertirMuestraaImagen(Sample))
        Procesar(Sample)
    End Sub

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

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the reader so it no longer sends samples to a closing form, then releases it.
        DetenerCaptura()
        If Not Captura Is Nothing Then
            Captura.Dispose()
            Captura = Nothing
        End If
        Me.Dispose()
    End Sub
    Protected Function ConvertirMuestraaImagen(ByVal Sample As DPFP.Sample) As Bitmap
        Dim Convertidor As New DPFP.Capture.SampleConversion
        Dim ImagenBMP As Bitmap = Nothing
        ' ConvertToPicture fills ImagenBMP through its ByRef argument.
        Convertidor.ConvertToPicture(Sample, ImagenBMP)
        Return ImagenBMP
    End Function
    ''' <summary>
    ''' Returns Nothing unless the extractor reports Good feedback, so poor samples are dropped
    ''' without counting toward enrollment.
    ''' </summary>
    Protected Function ExtraerCaracteristicas(ByVal Sample As DPFP.Sample, ByVal Purpose As DPFP.Processing.DataPurpose) As DPFP.FeatureSet
        Dim extractor As New DPFP.Processing.FeatureExtraction
        Dim feedback As DPFP.Capture.CaptureFeedback = DPFP.Capture.CaptureFeedback.None
        Dim Caracteristicas As New DPFP.FeatureSet
        extractor.CreateFeatureSet(Sample, Purpose, feedback, Caracteristicas)
        If (feedback = DPFP.Capture.CaptureFeedback.Good) Then
            Return Caracteristicas
        Else
            Return Nothing
        End If
    End Function

    Protected Sub Procesar(ByVal Sample As DPFP.Sample)
        Dim Caracteristicas As DPFP.FeatureSet = ExtraerCaracteristicas(Sample, DPFP.Processing.DataPurpose.Enrollment)
        If Not Caracteristicas Is Nothing Then
            ' Each accepted feature set lowers FeaturesNeeded. For example, starting from 4, two
            ' good samples make the label read 2.
            Enroller.AddFeatures(Caracteristicas)
            Try
            Finally
                ' After every accepted sample, the remaining count is refreshed and TemplateStatus
                ' decides whether enrollment is finished, failed or still collecting.
                Dim sb As New StringBuilder
                sb.AppendFormat("Necesitas colocar el dedo {0} veces", Enroller.FeaturesNeeded)
                MostrarVeces(sb.ToString)
                Select Case Enroller.TemplateStatus
                    Case Processing.Enrollment.Status.Ready
                        Try
                            ' Capture is stopped before the button is enabled, so no further
                            ' samples reach Enroller once the template is taken.
                            UTemplate = Enroller.Template
                            Sisa = True
                            DetenerCaptura()
                            ModificarLosControles()
                        Catch Ex As Exception
                            DetenerCaptura()
                            Me.Close()
                            Me.Dispose()
                            MessageBox.Show("¡Error al almacenar el perfil de huella!", "Surgieron errores con el dispositivo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        Exit Select
                    ' Clear resets Enroller so the sample count starts over, and capture is
                    ' restarted for a new attempt.
                    Case Processing.Enrollment.Status.Failed
                        DetenerCaptura()
                        Enroller.Clear()
                        IniciarCaptura()
                        Exit Select
                End Select
            End Try
        End If
    End Sub

    Private Sub MostrarImagen(Bmp As Object)
        If (PicHuella.InvokeRequired) Then
            Me.Invoke(New Action(Of Object)(AddressOf MostrarImagen), Bmp)
            Return
        End If
        PicHuella.Image = Bmp
    End Sub

    ''' <summary>
    ''' Stops the reader when the form loses focus. The capture object itself is kept.
    ''' </summary>
    Private Sub Form1_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        DetenerCaptura()
    End Sub

    Public Function ProcederSalvar() As Boolean
        ' Val reads the leading number of the label text, and text with no number gives 0. Only
        ' action 0 saves; any other value returns False without storing anything.
        Dim Accion As Double = Val(LblAccion.Text)
        Dim Respuesta As Boolean = False
        Dim IDUsuario As String = LblID.Text

        If Accion = 0 Then
            'Es nuevo Registro
            If IDUsuario = "" Then
                MessageBox.Show("No hay un nombre de usuario válido para almacenar", "Error al almacenar perfil de huella", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            'Almacenar en la base de datos
            Using Ms As New IO.MemoryStream(UTemplate.Bytes)
                ' The stored value is the serialized template bytes, and the method returns
                ' whatever EditHuellaUsuario reports.
                Respuesta = EditHuellaUsuario(LblID.Text, Ms.ToArray)
            End Using
        End If
        Return Respuesta
    End Function

    ''' <summary>
    ''' Capture is stopped first. The form is closed and disposed whether or not saving succeeds,
    ''' and only the message differs.
    ''' </summary>
    Private Sub TlSalvar_Click(sender As Object, e As EventArgs) Handles tlSalvar.Click
        DetenerCaptura()
        If ProcederSalvar() Then
            Me.Close()
            Me.Dispose()
            MessageBox.Show("¡Registro de huella almacenado satisfactoriamente!", "Proceso completado", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.Close()
            Me.Dispose()
            MessageBox.Show("¡No es posible almacenar el perfil de huella!", "Surgieronn algunos errores", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub HuellaEnroll_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' After a completed enrollment, showing the form again must not recreate Captura or reset
        ' Enroller.
        If Sisa Then
            Return
        End If
        Init()
        IniciarCaptura()
    End Sub

    Private Sub HuellaEnroll_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
