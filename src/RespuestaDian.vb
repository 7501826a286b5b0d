''' <summary>
''' Reply of the Colombian digital-invoice service (E-mision) to a document sent: status is
''' "success" when the DIAN accepted it, and document carries its number, uuid and state.
''' </summary>
Public Class RespuestaDian
    Public Property status As String
    Public Property message As String
    Public Property document As DocumentoDian

    ''' <summary>
    ''' The document as the DIAN answered it; errors lists the rejection reasons.
    ''' </summary>
    Public Class DocumentoDian
        Public Property number As String
        Public Property uuid As String
        Public Property statusCode As String
        Public Property statusDescription As String
        Public Property errors As List(Of String)
    End Class
End Class
