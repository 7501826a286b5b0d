''' <summary>
''' Payment methods (table fmediospagos) that the payment screens offer.
''' Listed and edited through TablaMaestra.
''' </summary>
Public Class ConfMediosPagos
    Inherits TablaMaestra

    Public Sub New()
        InitializeComponent()
        Tabla = "fmediospagos"
    End Sub
End Class
