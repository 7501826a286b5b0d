''' <summary>
''' One series of the "series" list that the Serdimpre and Unidigital providers return with a
''' login, filled key by key from the reply.
''' </summary>
Public Class SerieData
    Public Property Name As String
    Public Property TemplateId As Integer
    Public Property StrongId As String
    Public Property LastControlNumberUsed As Integer
    Public Property CalculatedByCompany As Boolean
    Public Property ControlNumberAssignmentType As Integer
End Class
