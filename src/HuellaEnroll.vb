Imports MySql.Data.MySqlClient

''' <summary>
''' Fingerprint enrollment: reads the finger several times until the reader's SDK has a template,
''' then stores it for the person whose id is in LblID: a waiter (LblAccion 1, mesoneros.vhuella)
''' or a system user (usuarios.lhuella), the same columns HuellaReader verifies against. Label3
''' names whom the fingerprint is for.
''' </summary>
Public Class HuellaEnroll
    Inherits System.Windows.Forms.Form
    Implements DPFP.Capture.EventHandler

    ''' <summary>
    ''' Capture session for the reader. It is set to Nothing when the reader cannot start, and
    ''' FormClosing checks that before stopping it.
    ''' </summary>
    Private Captura As DPFP.Capture.Capture
    ''' <summary>
    ''' Gathers the feature sets of the good readings until its TemplateStatus reports Ready or
    ''' Failed. OnComplete and Guardar read the finished template from it.
    ''' </summary>
    Private Enrolador As DPFP.Processing.Enrollment
    ''' <summary>
    ''' Mostrar uses this delegate to carry the label text over to the form's own thread.
    ''' </summary>
    Private Delegate Sub _DelegadoTexto(Texto As String)

    Private Sub HuellaEnroll_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Registro de Huella - " & Label3.Text
        Label1.Text = "Iniciando lectura de huella"
        Try
            ' EventHandler and Enrolador are set before StartCapture, so the first sample already
            ' finds OnComplete wired and an enrollment to add to.
            Captura = New DPFP.Capture.Capture()
            Captura.EventHandler = Me
            Enrolador = New DPFP.Processing.Enrollment()
            Captura.StartCapture()
            Mostrar("Coloque el dedo en el lector (" & Enrolador.FeaturesNeeded & " lecturas)")
        Catch ex As Exception
            ' Clearing the session lets FormClosing skip StopCapture on a reader that never
            ' started.
            Captura = Nothing
            Mostrar("No se ha detectado el lector de huellas")
            MessageBox.Show("No se pudo incializar la captura, no se ha detectado el dispositivo", "Error al inicializar lector de huellas")
        End Try
    End Sub

    Private Sub HuellaEnroll_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Captura IsNot Nothing Then
            Try
                ' Any error while stopping is swallowed, so the window still closes.
                Captura.StopCapture()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub HuellaEnroll_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Mostrar(Texto As String)
        ' Invokes itself on the UI thread when called from a capture callback.
        If Label1.InvokeRequired Then
            ' Invoke waits until the label has been updated on the form's thread, then the
            ' callback goes on.
            Me.Invoke(New _DelegadoTexto(AddressOf Mostrar), New Object() {Texto})
        Else
            Label1.Text = Texto
        End If
    End Sub

    Sub OnComplete(Capture As Object, ReaderSerialNumber As String, Sample As DPFP.Sample) Implements DPFP.Capture.EventHandler.OnComplete
        ' Runs once for each finished sample. Each good reading moves the enrollment one step
        ' closer to a template.
        Dim Extractor As New DPFP.Processing.FeatureExtraction()
        Dim Feedback As DPFP.Capture.CaptureFeedback = DPFP.Capture.CaptureFeedback.None
        Dim Caracteristicas As New DPFP.FeatureSet()
        Extractor.CreateFeatureSet(Sample, DPFP.Processing.DataPurpose.Enrollment, Feedback, Caracteristicas)
        ' A sample whose feedback is not Good is never added, so the count of readings still
        ' needed stays the same.
        If Feedback <> DPFP.Capture.CaptureFeedback.Good Then
            Mostrar("Lectura no válida, coloque el dedo de nuevo")
            Exit Sub
        End If
        Enrolador.AddFeatures(Caracteristicas)
        Select Case Enrolador.TemplateStatus
            Case DPFP.Processing.Enrollment.Status.Ready
                ' Capture stops before the save, so no further sample can reach the enrollment
                ' while the template is written. It is not started again after a failed save.
                Captura.StopCapture()
                If Guardar(Enrolador.Template) Then
                    Mostrar("¡Huella registrada Satisfactoriamente!")
                Else
                    Mostrar("¡No se pudo guardar la huella!")
                End If
            Case DPFP.Processing.Enrollment.Status.Failed
                ' Clear drops every reading gathered so far. The capture keeps running, so the
                ' next readings start a new enrollment.
                Enrolador.Clear()
                Mostrar("Registro fallido, comience de nuevo")
            Case Else
                Mostrar("Faltan " & Enrolador.FeaturesNeeded & " lecturas")
        End Select
    End Sub

    ''' <summary>
    ''' Writes the template to the person's row. Returns False when the database refuses it.
    ''' </summary>
    Private Function Guardar(ByVal plantilla As DPFP.Template) As Boolean
        Dim datos As New IO.MemoryStream
        ' The template is serialized into memory. ToArray later hands the whole buffer to the byte
        ' parameter.
        plantilla.Serialize(datos)
        ' LblAccion 1 writes the waiter's row; any other value, including text that Val reads as
        ' 0, writes the user's row.
        Dim sql As String = If(Val(LblAccion.Text) = 1, "update mesoneros set vhuella=@h where vid=@id", "update usuarios set lhuella=@h where lid=@id")
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
                Using cmd As New MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@h", datos.ToArray())
                    cmd.Parameters.AddWithValue("@id", Val(LblID.Text))
                    ' True only when at least one row took the template. An id with no row gives
                    ' False.
                    Return cmd.ExecuteNonQuery() > 0
                End Using
            End Using
        Catch ex As Exception
            ' Connection and SQL errors both come back as False, with no message of their own.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The interface needs these handlers; only a disconnect is shown to the user.
    ''' </summary>
    Sub OnFingerGone(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerGone
    End Sub

    Sub OnFingerTouch(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerTouch
    End Sub

    Sub OnReaderConnect(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderConnect
    End Sub

    Sub OnReaderDisconnect(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderDisconnect
        Mostrar("Lector desconectado")
    End Sub

    Sub OnSampleQuality(Capture As Object, ReaderSerialNumber As String, CaptureFeedback As DPFP.Capture.CaptureFeedback) Implements DPFP.Capture.EventHandler.OnSampleQuality
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
