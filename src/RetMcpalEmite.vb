''' <summary>
''' Municipal withholdings the company issues to its suppliers (retmcpal, tipo 0).
''' </summary>
Public Class RetMcpalEmite
    Public Sub New()
        InitializeComponent()
        Configura("retmcpal", "pe", 0)
    End Sub
End Class
