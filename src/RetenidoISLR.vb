''' <summary>
''' Income-tax (ISLR) withheld by customers on the company's sales (peislr, tipo 1).
''' </summary>
Public Class RetenidoISLR
    Public Sub New()
        InitializeComponent()
        Configura("peislr", "pe", 1)
    End Sub
End Class
