' Reads a fingerprint through the DPFP capture library and compares it with every stored template
' in one of two database tables; the number in LblAccion chooses the table. On load, Init creates
' the capture object with this form as its event handler, plus the verifier and a reusable
' template. IniciarCaptura then starts the reader. Each finished sample reaches OnComplete, which
' shows the image, extracts features and scans rows until one matches. A match, or a third failed
' sample, stops capture and leaves BtnYes to either continue the login or log the failed attempt.
Imports DPFP.Capture
Imports System.IO
Imports MySql.Data.MySqlClient
Imports DPFP.Verification

Public Class HuellaReader
    Inherits System.Windows.Forms.Form
    Implements DPFP.Capture.EventHandler

    ''' <summary>
    ''' Counts only samples that yielded usable features but matched no row; when it reaches 3,
    ''' capture stops.
    ''' </summary>
    Dim ContadordeFallas As Integer = 0
    ''' <summary>
    ''' Set to True only after a match; ModificarLosControles and the BtnYes click both read it to
    ''' choose the success or failure path.
    ''' </summary>
    Dim ProcesadoOk As Boolean = False

    Private Captura As DPFP.Capture.Capture
    ''' <summary>
    ''' One template object is reused for every row: DeSerialize overwrites it before each Verify
    ''' call.
    ''' </summary>
    Private UTemplate As DPFP.Template
    Private Verificador As DPFP.Verification.Verification
    Dim Nombre1 As String = ""
    ''' <summary>
    ''' Filled from the vid column only in the LblAccion = 1 path and later passed to
    ''' FinalIngresarPlace.
    ''' </summary>
    Dim NIDMesoneros As Integer = 0
    Private Delegate Sub _DelegadoControles()
    Public Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Must run before IniciarCaptura, which does nothing while Captura is Nothing; if construction
    ''' throws, the form is closed instead.
    ''' </summary>
    Protected Overridable Sub Init()
        Try
            Captura = New DPFP.Capture.Capture()
            If (Not Captura Is Nothing) Then
                ' Assigning the handler routes the reader's sample events into OnComplete and the
                ' empty handlers below.
                Captura.EventHandler = Me
                Verificador = New DPFP.Verification.Verification()
                UTemplate = New DPFP.Template
            Else
                MessageBox.Show("¡No se pudo incializar la captura!", "Fallo al inicializar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As System.Exception
            Close()
            Dispose()
            MessageBox.Show("No se pudo incializar la captura, no se ha detectado el dispositivo", "Error al inicializar lector de huellas")
        End Try
    End Sub
    Protected Sub IniciarCaptura()
        If (Not Captura Is Nothing) Then
            Try
                Me.Label1.Text = "Iniciando Captura"
                Captura.StartCapture()
            Catch ex As System.Exception
                Close()
                Dispose()
                MessageBox.Show("No se pudo incializar la captura y sus dependencias, no se ha detectado el dispositivo", "Error al inicializar lector de huellas")
            End Try
        End If
    End Sub
    Protected Sub DetenerCaptura()
        If (Not Captura Is Nothing) Then
            Try
                Captura.StopCapture()
            Catch ex As System.Exception
                MessageBox.Show("¡No se pudo Detener la captura!", "Fallo al detener", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    Private Sub HuellaReader_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Label1.Text = "Iniciando lectura de huella"
        pict1.Image = Nothing
        Init()
        IniciarCaptura()
    End Sub
    Private Sub HuellaReader_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the reader before disposal so samples stop arriving at this form.
        DetenerCaptura()
        Me.Dispose()
    End Sub
    Protected Function ConvertirMuestraaImagen(Sample As DPFP.Sample) As Bitmap
        Dim Convertidor As New DPFP.Capture.SampleConversion()
        Dim imagen As Bitmap = Nothing
        ' ConvertToPicture fills imagen through its ByRef argument; imagen starts as Nothing.
        Convertidor.ConvertToPicture(Sample, imagen)
        Return imagen
    End Function
    Protected Function ExtraerCaracteristicas(Sample As DPFP.Sample, Purpose As DPFP.Processing.DataPurpose) As DPFP.FeatureSet
        Dim Extractor As New DPFP.Processing.FeatureExtraction()
        Dim Feedback As DPFP.Capture.CaptureFeedback = DPFP.Capture.CaptureFeedback.None
        Dim Caracteristicas As New DPFP.FeatureSet()
        Extractor.CreateFeatureSet(Sample, Purpose, Feedback, Caracteristicas)
        ' Any feedback other than Good returns Nothing, so OnComplete ignores that sample without
        ' counting it as a failure.
        If Feedback = DPFP.Capture.CaptureFeedback.Good Then
            Return Caracteristicas
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Takes Object to fit Action(Of Object); when called off the UI thread it re-invokes itself
    ''' there.
    ''' </summary>
    Private Sub MostrarImagen(Bmp As Object)
        If Me.PictureBox1.InvokeRequired Then
            Me.Invoke(New Action(Of Object)(AddressOf MostrarImagen), Bmp)
        Else
            Me.PictureBox1.Image = Bmp
        End If
    End Sub
    Sub OnComplete(Capture As Object, ReaderSerialNumber As String, Sample As DPFP.Sample) Implements DPFP.Capture.EventHandler.OnComplete
        MostrarImagen(ConvertirMuestraaImagen(Sample))
        Dim Caracteristicas = ExtraerCaracteristicas(Sample, DPFP.Processing.DataPurpose.Verification)
        If Not Caracteristicas Is Nothing Then
            Dim result As DPFP.Verification.Verification.Result = New DPFP.Verification.Verification.Result()
            ' A connection is opened for every sample that yields features; failing here exits
            ' without touching the failure count.
            If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
                MessageBox.Show("¡Imposible conectarse con la Base de Datos!", "Fallo al inicializar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim mysqlT As New MySqlCommand
            mysqlT = CoN.CreateCommand()
            ' In VB, Ocampo(3) holds four slots; slot 3 is used only by the usuarios branch. Slot
            ' 0 is the template column and slot 1 the name column.
            Dim Ocampo(3) As String
            ' Val gives 0 for empty or non-numeric text, so anything other than 1 selects the
            ' usuarios table.
            If Val(LblAccion.Text) = 1 Then
                mysqlT.CommandText = "select vhuella,vid,vnombre from mesoneros where vhuella is not null"
                Ocampo(0) = "vhuella"
                Ocampo(1) = "vnombre"
                Ocampo(2) = "vid"
            Else
                mysqlT.CommandText = "select * from usuarios where lhuella is not null"
                Ocampo(0) = "lhuella"
                Ocampo(1) = "user"
                Ocampo(2) = "logsg"
                Ocampo(3) = "permisos"
            End If
            Try
                Using datareader As MySqlDataReader = mysqlT.ExecuteReader
                While datareader.Read
                    Dim stream As New MemoryStream(CType(datareader(Ocampo(0)), Byte()))
                    UTemplate.DeSerialize(stream.ToArray())
                    ' The same result object is reused, so Verified reflects only the latest
                    ' comparison.
                    Verificador.Verify(Caracteristicas, UTemplate, result)
                    If result.Verified Then
                        If Val(LblAccion.Text) = 1 Then
                            Nombre1 = datareader(Ocampo(1))
                            NIDMesoneros = Val(datareader(Ocampo(2)))
                        Else
                            Nombre1 = datareader(Ocampo(1))
                            ' Quien_es becomes the logsg value followed directly by the permisos
                            ' value.
                            Quien_es = datareader(Ocampo(2)) & datareader(Ocampo(3))

                        End If

                        ' Leaves at the first matching row, so when several rows match, the one
                        ' the query returns first wins.
                        Exit While
                    End If
                End While
                End Using
                ' The connection is opened for each sample and closed after the read, also when
                ' the read throws.
                CN_Close(CoN)
            Catch ex As System.Exception
                CN_Close(CoN)
                MessageBox.Show("¡No se pudo consultar las huellas!", "Error de lectura", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try

            Dim str As New System.Text.StringBuilder
            ' Success is judged by a non-empty Nombre1, not by result.Verified.
            If Nombre1 <> "" Then
                ProcesadoOk = True
                DetenerCaptura()
                ' "Hola: " is 6 characters, so at most 34 characters of the name survive before
                ' "..." is appended.
                str.AppendFormat(Strings.Left("Hola: " & Nombre1, 40) & "...")
                MostrarVeces(str.ToString)

                ' Invoke marshals the image change to the UI thread, because OnComplete runs from
                ' the capture callback.
                Me.Invoke(New MethodInvoker(Sub() Me.pict1.Image = My.Resources.accept))
                ModificarLosControles()
            Else
                ProcesadoOk = False
                Me.Invoke(New MethodInvoker(Sub() Me.pict1.Image = My.Resources.cross))
                ContadordeFallas += 1
                ' The third failed sample stops capture and unlocks BtnYes as the exit.
                If ContadordeFallas = 3 Then
                    DetenerCaptura()
                    str.AppendFormat("Intentos agotados, pulsa Salir")
                    MostrarVeces(str.ToString)
                    ModificarLosControles()
                Else
                    ' After the second failed sample, for example, this reads "Llevas 2 Intento
                    ' fallido".
                    str.AppendFormat("Llevas {0} Intento fallido", ContadordeFallas)
                    MostrarVeces(str.ToString)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' These handlers are required by DPFP.Capture.EventHandler and do nothing here.
    ''' </summary>
    Sub OnFingerGone(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerGone

    End Sub

    Sub OnFingerTouch(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerTouch

    End Sub

    Sub OnReaderConnect(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderConnect

    End Sub

    Sub OnReaderDisconnect(Capture As Object, ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderDisconnect

    End Sub
    Sub OnSampleQuality(Capture As Object, ReaderSerialNumber As String, CaptureFeedback As DPFP.Capture.CaptureFeedback) Implements DPFP.Capture.EventHandler.OnSampleQuality
    End Sub
    Private Delegate Sub _DelegadoMuestra(Text As String)
    ''' <summary>
    ''' Uses the same marshalling pattern as MostrarImagen, through a typed delegate.
    ''' </summary>
    Private Sub MostrarVeces(Texto As String)

        If Me.Label1.InvokeRequired Then
            Dim d As New _DelegadoMuestra(AddressOf MostrarVeces)
            Me.Invoke(d, New Object() {Texto})
        Else
            Me.Label1.Text = Texto
        End If
    End Sub
    ''' <summary>
    ''' Runs after a match or after three failures. With the ControlBox hidden, BtnYes is the way
    ''' out; it keeps its own caption on success and becomes "Salir" on failure.
    ''' </summary>
    Private Sub ModificarLosControles()
        If Me.InvokeRequired Then
            Dim d As New _DelegadoControles(AddressOf ModificarLosControles)
            Me.Invoke(d)
        Else
            Me.BtnYes.Enabled = True
            Me.ControlBox = False
            Me.Label2.Text = "Pulse Ingresar para acceso"
            If ProcesadoOk = False Then
                Me.BtnYes.Text = "Salir"
                Me.Label2.Text = "Pulse Salir para cerrar"
            End If
            Me.BtnYes.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnYes.Click
        ' Both tags are read before Close and Dispose, and their values are used afterwards.
        Dim tipouse As String = LblAccion.Tag
        Dim NDTurno As Integer = Val(Me.Tag)
        Me.Close()
        Me.Dispose()
        If ProcesadoOk Then
            If Val(LblAccion.Text) = 1 Then
                ' The mesoneros path hands the matched vid to FinalIngresarPlace.
                Restaurantset.FinalIngresarPlace(NIDMesoneros, 1)
            Else
                ' The matched name is stored in the shared user variable before Seguridad runs.
                UsuarioEnMemoriaTemporal = Nombre1
                Seguridad(NDTurno, tipouse)
            End If
        Else
            ' The file name is "Log" plus lblfecaja from its 4th character with slashes removed;
            ' text shaped dd/MM/yyyy gives "MMyyyy", so there is one file per month. Each appended
            ' line holds tab-separated date, time, user, operator, YoSoy, message, UsuarioWin and
            ' an empty last field.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Mid(Main.lblfecaja.Text, 4), "/", "") & ".log", Main.lblfecaja.Text & Chr(9) & TimeOfDay & Chr(9) & UsuarioEnMemoriaTemporal & Chr(9) & OperadorDiariodeTurno & Chr(9) & YoSoy & Chr(9) & "** ¡Intento fallido de ingreso por huella ! **" & Chr(9) & UsuarioWin & Chr(9) & vbNullString)
        End If
    End Sub
End Class
