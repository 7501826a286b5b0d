''' <summary>
''' Income-tax (ISLR) withholdings the company issues to its suppliers (peislr, tipo 0).
''' </summary>
Public Class RetencionesISLR
    Public Sub New()
        InitializeComponent()
        Configura("peislr", "pe", 0)
    End Sub
End Class
