''' <summary>
''' Equipment and furniture of the company (table muebles): code, description, location,
''' quantity, cost, purchase date, state, serial and remarks. Changes ask permission 89, deleting
''' 90.
''' </summary>
Public Class muebles
    Public Sub New()
        InitializeComponent()
        Tabla = "muebles"
        Consulta = "select * from muebles order by mdescribe"
    End Sub

    Protected Overrides Function Guardar() As Boolean
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos IsNot Nothing AndAlso datos.GetChanges(DataRowState.Deleted) IsNot Nothing Then
            Seguro(90, "Eliminar datos de Equipo de Mobiliario")
        Else
            Seguro(89, "Modificar datos de Equipo de Mobiliario")
        End If
        If HRespA = False Then Return False
        Return MyBase.Guardar()
    End Function
End Class
