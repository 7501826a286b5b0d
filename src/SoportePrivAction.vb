''' <summary>
''' Support actions of the setup window: reopen the day, roll the database version back so the
''' next start applies the upgrades again, empty the scales' ticket data and clear every user's
''' password.
''' </summary>
Public Class SoportePrivAction

    ''' <summary>
    ''' Leaves the day started on fecha, as starting the day does.
    ''' </summary>
    Friend Function RsetearFecha(ByVal fecha As String) As Boolean
        Return StarDayInit(fecha)
    End Function

    ''' <summary>
    ''' Lowers the database version in fijos by niveles, never below the first version, so that
    ''' the next start upgrades the database again from there.
    ''' </summary>
    Friend Function UpGradeDataBase(ByVal niveles As Integer) As Boolean
        Return EjecutaParam("update fijos set hdbmysqlversion=greatest(hdbmysqlversion-@niveles,1) where hdecov=10", "@niveles", niveles)
    End Function

    ''' <summary>
    ''' Sets the database version in fijos back to the first one.
    ''' </summary>
    Friend Function UpGradeAllLevels() As Boolean
        Return EjecutaParam("update fijos set hdbmysqlversion=@version where hdecov=10", "@version", 1)
    End Function

    ''' <summary>
    ''' Empties the itemized tickets of the scales.
    ''' </summary>
    Friend Function HacerEliminarDBTickets() As Boolean
        Dim tickets As New TicketCasMy
        Return tickets.PNDBAccess_DELETE_ALLTickets()
    End Function

    ''' <summary>
    ''' Clears every user's password: each then logs in with an empty password and sets a new one.
    ''' </summary>
    Friend Function YouClearPasword() As Boolean
        Dim hash As New Correo
        Return EjecutaParam("update usuarios set lclave=@clave", "@clave", hash.ObtenerHashSHA256(""))
    End Function
End Class
