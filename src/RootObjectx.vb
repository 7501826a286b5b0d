''' <summary>
''' Reply of the digital-invoice providers to a document sent or voided (CG, Serdimpre,
''' Unidigital). result is read as text; the create reply is expected to carry a string there.
''' </summary>
Public Class RootObjectx
    Property hasErrors As Boolean
    Property result As String
    Property information As List(Of String)
    Property success As List(Of Object)
End Class
