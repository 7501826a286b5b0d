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
    End Class
End Namespace
