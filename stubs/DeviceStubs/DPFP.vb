' Stand-in for the fingerprint reader SDK (DPFP), which no registry serves. It is a device: no
' reader is attached here, so a capture starts and no finger ever arrives. A template is the
' bytes of the features it was built from, and a verification matches equal bytes.
Namespace DPFP

    Public Class Sample
        Public Data As Byte() = New Byte() {}
    End Class

    Public Class FeatureSet
        Public Data As Byte() = New Byte() {}
    End Class

    Public Class Template
        Private mBytes As Byte() = New Byte() {}

        Public ReadOnly Property Bytes As Byte()
            Get
                Return mBytes
            End Get
        End Property

        Public Sub DeSerialize(ByVal data As Byte())
            mBytes = CType(data.Clone(), Byte())
        End Sub

        Friend Sub SetBytes(ByVal data As Byte())
            mBytes = data
        End Sub
    End Class

    Namespace Capture

        Public Enum CaptureFeedback
            None
            Good
        End Enum

        Public Interface EventHandler
            Sub OnComplete(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal Sample As DPFP.Sample)
            Sub OnFingerGone(ByVal Capture As Object, ByVal ReaderSerialNumber As String)
            Sub OnFingerTouch(ByVal Capture As Object, ByVal ReaderSerialNumber As String)
            Sub OnReaderConnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String)
            Sub OnReaderDisconnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String)
            Sub OnSampleQuality(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal CaptureFeedback As CaptureFeedback)
        End Interface

        ''' <summary>No reader is attached: capturing waits for a finger that never comes.</summary>
        Public Class Capture
            Implements IDisposable
            Public Property EventHandler As EventHandler

            ''' <summary>
            ''' StartCapture has an empty body here, so no EventHandler callback such as OnComplete
            ''' is ever raised, while the SDK's Capture starts reading from an attached reader and
            ''' reports each event through those callbacks.
            ''' </summary>
            Public Sub StartCapture()
            End Sub

            Public Sub StopCapture()
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                EventHandler = Nothing
            End Sub
        End Class

        Public Class SampleConversion
            Public Sub ConvertToPicture(ByVal Sample As DPFP.Sample, ByRef Picture As System.Drawing.Bitmap)
                ' Any sample gives the same blank 64 by 64 bitmap here, whereas the SDK draws the
                ' fingerprint image held in the sample.
                Picture = New System.Drawing.Bitmap(64, 64)
            End Sub
        End Class
    End Namespace

    Namespace Processing

        Public Enum DataPurpose
            Enrollment
            Verification
        End Enum

        Public Class FeatureExtraction
            Public Sub CreateFeatureSet(ByVal Sample As DPFP.Sample, ByVal Purpose As DataPurpose, ByRef Feedback As DPFP.Capture.CaptureFeedback, ByVal Features As DPFP.FeatureSet)
                ' Features are the sample's raw bytes, shared and not copied, and feedback is Good
                ' for any non-empty sample, whereas the SDK extracts features from the image and
                ' rates its quality.
                Features.Data = Sample.Data
                Feedback = If(Sample.Data.Length > 0, DPFP.Capture.CaptureFeedback.Good, DPFP.Capture.CaptureFeedback.None)
            End Sub
        End Class

        ''' <summary>Four good samples make a template; samples that differ from the first fail it.</summary>
        Public Class Enrollment
            Public Enum Status
                Unknown
                Insufficient
                Failed
                Ready
            End Enum

            Private mFirst As Byte()
            Private mCount As Integer
            Private mStatus As Status = Status.Unknown
            Private mTemplate As DPFP.Template

            Public ReadOnly Property FeaturesNeeded As Integer
                Get
                    Return 4 - mCount
                End Get
            End Property

            Public ReadOnly Property TemplateStatus As Status
                Get
                    Return mStatus
                End Get
            End Property

            Public ReadOnly Property Template As DPFP.Template
                Get
                    Return mTemplate
                End Get
            End Property

            Public Sub AddFeatures(ByVal Features As DPFP.FeatureSet)
                If mCount = 0 Then mFirst = Features.Data
                If Not CType(mFirst, System.Collections.IStructuralEquatable).Equals(Features.Data, System.Collections.StructuralComparisons.StructuralEqualityComparer) Then
                    mStatus = Status.Failed
                    Return
                End If
                mCount += 1
                mStatus = Status.Insufficient
                If mCount = 4 Then
                    mTemplate = New DPFP.Template
                    mTemplate.SetBytes(mFirst)
                    mStatus = Status.Ready
                End If
            End Sub

            Public Sub Clear()
                mFirst = Nothing
                mCount = 0
                mStatus = Status.Unknown
                mTemplate = Nothing
            End Sub
        End Class
    End Namespace

    Namespace Verification

        Public Class Verification
            Public Class Result
                Public Verified As Boolean
            End Class

            Public Sub Verify(ByVal Features As DPFP.FeatureSet, ByVal Template As DPFP.Template, ByVal Result As Result)
                Result.Verified = Template.Bytes.Length > 0 AndAlso
                    CType(Template.Bytes, System.Collections.IStructuralEquatable).Equals(Features.Data, System.Collections.StructuralComparisons.StructuralEqualityComparer)
            End Sub
        End Class
    End Namespace
End Namespace
