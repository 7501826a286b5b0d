''' <summary>
''' The stations (cash registers) of the program, table stations, listed and edited.
''' </summary>
Public Class CajaInfp
    Public Sub New()
        InitializeComponent()
        Tabla = "stations"
        Consulta = "select * from stations order by nequipo asc"
    End Sub
End Class
