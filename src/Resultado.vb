''' <summary>
''' Carries four text values: control number, assigned range, assignment date, document number.
''' </summary>
Public Class Resultado
    Public Property numeroControl As String
    Public Property rangoAsignado As String
    Public Property fechaAsignacionNumeroControl As String
    Public Property numeroDocumento As String
End Class
