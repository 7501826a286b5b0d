''' <summary>
''' Employees of the company (table empleados).
''' Listed and edited through TablaMaestra.
''' </summary>
Public Class Empleados
    Inherits TablaMaestra

    Public Sub New()
        InitializeComponent()
        Tabla = "empleados"
    End Sub
End Class
