''' <summary>
''' Reply of The Factory HKA digital-invoice service to a document sent, voided, mailed or
''' numbered, read with JavaScriptSerializer. codigo is "200" on success.
''' </summary>
Public Class ResponseDataTfHka
    Public Property codigo As String
    Public Property mensaje As String
    Public Property resultado As ResultadoTfHka
    Public Property validaciones As List(Of String)

    ''' <summary>
    ''' Numbers the service gave the document.
    ''' </summary>
    Public Class ResultadoTfHka
        Public Property numeroControl As String
        Public Property rangoAsignado As String
        Public Property fechaAsignacionNumeroControl As String
        Public Property numeroDocumento As String
    End Class
End Class
