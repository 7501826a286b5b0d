''' <summary>
''' Client groups (table grupos); a customer's group is clientes.cigrupo.
''' Listed and edited through TablaMaestra.
''' </summary>
Public Class grupos
    Inherits TablaMaestra

    Public Sub New()
        InitializeComponent()
        Tabla = "grupos"
    End Sub
End Class
