''' <summary>
''' Reply of The Factory HKA digital-invoice service to a file download: archivo holds the file
''' (PDF or XML) in Base64 when codigo is 200.
''' </summary>
Public Class ResponseDataDescarga
    Public Property codigo As String
    Public Property mensaje As String
    Public Property resultado As Object
    Public Property validaciones As List(Of String)
    Public Property archivo As String
End Class
