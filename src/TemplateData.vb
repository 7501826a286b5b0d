''' <summary>
''' One template of the "templates" list that the Serdimpre and Unidigital providers return with a
''' login, filled key by key from the reply.
''' </summary>
Public Class TemplateData
    Public Property Name As String
    Public Property Description As String
    Public Property IsThird As Boolean
    Public Property Created As String
End Class
