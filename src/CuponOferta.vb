''' <summary>
''' Discount coupons and offers (table cupones): code, description, percentage, validity and
''' whether it is active.
''' </summary>
Public Class CuponOferta
    Public Sub New()
        InitializeComponent()
        Tabla = "cupones"
    End Sub
End Class
