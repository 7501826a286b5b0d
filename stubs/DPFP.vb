' Stand-in for the fingerprint reader SDK (namespaces DPFP, DPFP.Capture, DPFP.Processing,
' DPFP.Verification) that HuellaReader uses. No reader is attached to this machine: starting a
' capture reports that no reader is connected, and nothing is ever captured or verified.
Namespace DPFP
    Public Class Sample
    End Class

    Public Class FeatureSet
    End Class

    Public Class Template
        ''' <summary>
        ''' The bytes are ignored and the template stays empty, whereas the reader SDK's DeSerialize
        ''' loads the stored template from them.
        ''' </summary>
        Public Sub DeSerialize(data As Byte())
        End Sub
    End Class
End Namespace

Namespace DPFP.Capture
    Public Enum CaptureFeedback
        None
        Good
    End Enum

    Public Interface EventHandler
        Sub OnComplete(Capture As Object, ReaderSerialNumber As String, Sample As DPFP.Sample)
        Sub OnFingerGone(Capture As Object, ReaderSerialNumber As String)
        Sub OnFingerTouch(Capture As Object, ReaderSerialNumber As String)
        Sub OnReaderConnect(Capture As Object, ReaderSerialNumber As String)
        Sub OnReaderDisconnect(Capture As Object, ReaderSerialNumber As String)
        Sub OnSampleQuality(Capture As Object, ReaderSerialNumber As String, CaptureFeedback As CaptureFeedback)
    End Interface

    Public Class Capture
        Public Property EventHandler As EventHandler

        Public Sub StartCapture()
            Throw New InvalidOperationException("No fingerprint reader is connected.")
        End Sub

        Public Sub StopCapture()
        End Sub
    End Class

    Public Class SampleConversion
        ''' <summary>
        ''' Always hands back Nothing instead of a bitmap of the sample.
        ''' </summary>
        Public Sub ConvertToPicture(Sample As DPFP.Sample, ByRef Picture As System.Drawing.Bitmap)
            Picture = Nothing
        End Sub
    End Class
End Namespace

Namespace DPFP.Processing
    Public Enum DataPurpose
        Verification
        Enrollment
    End Enum

    Public Class FeatureExtraction
        Public Sub CreateFeatureSet(Sample As DPFP.Sample, Purpose As DataPurpose, ByRef Feedback As DPFP.Capture.CaptureFeedback, ByRef Features As DPFP.FeatureSet)
            Feedback = DPFP.Capture.CaptureFeedback.None
        End Sub
    End Class
End Namespace

Namespace DPFP.Verification
    Public Class Verification
        Public Class Result
            Public Verified As Boolean
        End Class

        Public Sub Verify(Features As DPFP.FeatureSet, Template As DPFP.Template, ByRef Result As Result)
            Result.Verified = False
        End Sub
    End Class
End Namespace
