''' <summary>
''' Subsidiary companies (table filiales) whose data the program can consult.
''' Listed and edited through TablaMaestra.
''' </summary>
Public Class EmpresasFilialesMain
    Inherits TablaMaestra

    Public Sub New()
        InitializeComponent()
        Tabla = "filiales"
    End Sub

    Protected Overrides Function Guardar() As Boolean
        Dim hecho As Boolean = MyBase.Guardar()
        If hecho Then lblcambioprocess.Text = "Cambios guardados " & Format(Now, "HH:mm")
        Return hecho
    End Function
End Class
