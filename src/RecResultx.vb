''' <summary>
''' One series of the series list reply (RootObject.result).
''' </summary>
Public Class RecResultx
    Property internalId As Integer
    Property companyRif As String
    Property name As String
    Property strongId As String
    Property serie_strongId As String
    Property value As Integer
    Property serieName As String
    Property delegatedByCivilProvider As Boolean
    Property calculatedByCompany As Boolean
    Property lastControlNumberUsed As Object
End Class
