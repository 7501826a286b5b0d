''' <summary>
''' Reply of the digital-invoice providers' series list (CG, Serdimpre, Unidigital), read with
''' JavaScriptSerializer. Property names follow the keys of the series list reply.
''' </summary>
Public Class RootObject
    Public Property hasErrors As Boolean
    Public Property result As List(Of RecResultx)
    Public Property information As Object
    Public Property success As Object
End Class
