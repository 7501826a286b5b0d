''' <summary>
''' The simultaneous actions of Accmore over the services (table servicios).
''' </summary>
Public Class accservi
    Public Sub New()
        InitializeComponent()
        EsServicios = True
    End Sub
End Class
