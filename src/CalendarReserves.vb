''' <summary>
''' The room schedule (PlaningHab) as the hotel process opens it: limited to a room type ("Todas"
''' for every type) and, when given, to one room, from a date.
''' </summary>
Public Class CalendarReserves
    ''' <summary>
    ''' Fills the schedule for the type ntipo ("Todas" or a type's name), the room nhabita (all
    ''' when empty) from nfecha (the working date when empty). False when no room has a stay then.
    ''' </summary>
    Friend Overloads Function PreparaEntornoCalendarhab(ByVal ntipo As String, ByVal nhabita As String, ByVal nfecha As String) As Boolean
        If TiposHabitacionesINT(ntipo) > 0 Then cmbtipo.Text = ntipo Else cmbtipo.SelectedIndex = 0
        Return PreparaEntornoCalendarhab(nhabita, nfecha)
    End Function
End Class
