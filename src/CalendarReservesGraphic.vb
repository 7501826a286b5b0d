''' <summary>
''' The graphic scheme of the reservations: the room schedule (PlaningHab) as a window of the
''' main screen, showing every room from the working date as it opens.
''' </summary>
Public Class CalendarReservesGraphic
End Class
