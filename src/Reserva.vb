''' <summary>
''' Plain data holder for pidpresereva and two dates; nothing checks that pdatefinish follows
''' pdatestart.
''' </summary>
Public Class Reserva
    Public Property pidpresereva As String
    Public Property pdatestart As Date
    Public Property pdatefinish As Date
End Class
