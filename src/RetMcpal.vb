''' <summary>
''' Municipal withholdings made by customers on the company's sales (retmcpal, tipo 1).
''' </summary>
Public Class RetMcpal
    Public Sub New()
        InitializeComponent()
        Configura("retmcpal", "pe", 1)
    End Sub
End Class
