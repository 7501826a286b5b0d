Namespace My
    ''' <summary>
    ''' Starts the program in splash; splash shows Main and Main closes splash, so the program
    ''' keeps running until the last open form closes.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            Me.ShutdownStyle = ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Hotel.splash
        End Sub

        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            FechasDeDosDigitos()
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        ''' <summary>
        ''' The program writes and reads its dates as dd/MM/yyyy, as Windows writes them for its
        ''' Spanish cultures; Mono's es-VE writes d/M/yyyy, so that short date pattern becomes
        ''' dd/MM/yyyy before the first window opens.
        ''' </summary>
        Friend Shared Sub FechasDeDosDigitos()
            Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            If cultura.DateTimeFormat.ShortDatePattern <> "d/M/yyyy" Then Exit Sub
            cultura = CType(cultura.Clone(), Globalization.CultureInfo)
            cultura.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Threading.Thread.CurrentThread.CurrentCulture = cultura
            Globalization.CultureInfo.DefaultThreadCurrentCulture = cultura
        End Sub
    End Class
End Namespace
