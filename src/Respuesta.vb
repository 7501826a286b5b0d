''' <summary>
''' Reply of The Factory HKA digital-invoice service to the numbering query
''' (ConsultaNumeraciones): the number ranges assigned per series.
''' </summary>
Public Class Respuesta
    Public Property codigo As String
    Public Property mensaje As String
    Public Property numeraciones As List(Of Numeracion)

    ''' <summary>
    ''' One assigned range.
    ''' </summary>
    Public Class Numeracion
        Public Property serie As String
        Public Property tipoDocumento As String
        Public Property titulo As String
        Public Property desde As String
        Public Property hasta As String
        Public Property correlativo As String
        Public Property estado As String
    End Class
End Class
