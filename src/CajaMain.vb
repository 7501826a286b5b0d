''' <summary>
''' Cash registers, that is the workstations of table stations whose nequipo names them.
''' Listed and edited through TablaMaestra.
''' </summary>
Public Class CajaMain
    Inherits TablaMaestra

    Public Sub New()
        InitializeComponent()
        Tabla = "stations"
    End Sub

    ''' <summary>
    ''' soloConsulta True shows the registers without letting them be changed; False (the
    ''' configuration) lets them be added, edited and deleted.
    ''' </summary>
    Friend Sub PreparaCosa(ByVal soloConsulta As Boolean)
        dbtabla.ReadOnly = soloConsulta
        dbtabla.AllowUserToAddRows = Not soloConsulta
        tlguardar.Enabled = Not soloConsulta
        tleliminar.Enabled = Not soloConsulta
    End Sub
End Class
