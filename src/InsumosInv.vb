''' <summary>
''' Supplies and internal articles (table insumos): code, description, unit, stock, minimum,
''' cost, location and remarks.
''' </summary>
Public Class InsumosInv
    Public Sub New()
        InitializeComponent()
        Tabla = "insumos"
        Consulta = "select * from insumos order by idescribe"
    End Sub
End Class
