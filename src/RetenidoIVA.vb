''' <summary>
''' IVA withheld by customers on the company's sales (pivva, tipo 1).
''' </summary>
Public Class RetenidoIVA
    Public Sub New()
        InitializeComponent()
        Configura("pivva", "pi", 1)
    End Sub
End Class
