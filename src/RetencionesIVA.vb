''' <summary>
''' IVA withholdings the company issues to its suppliers (pivva, tipo 0).
''' </summary>
Public Class RetencionesIVA
    Public Sub New()
        InitializeComponent()
        Configura("pivva", "pi", 0)
    End Sub
End Class
