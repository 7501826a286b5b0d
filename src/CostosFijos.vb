''' <summary>
''' Fixed costs of the company (table costosfijos): description, amount, currency, period and
''' start date.
''' </summary>
Public Class CostosFijos
    Public Sub New()
        InitializeComponent()
        Tabla = "costosfijos"
        Consulta = "select * from costosfijos order by cdescribe"
    End Sub
End Class
