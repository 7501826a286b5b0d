Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends the account's stay, as ReservasNew does for its accounts: an account in process or
    ''' lodged (2, 3) becomes finished (4), its rooms are left free and to be cleaned, its guests
    ''' and cars are released, its pending service lines are deleted, and the lobby is redrawn.
    ''' </summary>
    Sub ReiniciaProcesos()
        Dim idcta As Integer = CInt(Val(lblidcta.Text))
        If idcta = 0 Then Exit Sub
        EjecutaParam("UPDATE prereserv SET prstatus=4 WHERE prid=@id and prstatus IN (2,3)", "@id", idcta)
        For r As Integer = 0 To dbreser.Rows.Count - 1
            SetRoomLock(dbreser.Item(0, r).Value, 0, 0, 1)
        Next
        For r As Integer = 0 To dbhuespedes.Rows.Count - 1
            UpdateHuespedSt(CInt(Val(dbhuespedes.Item(15, r).Value)), 0)
        Next
        For r As Integer = 0 To dbcars.Rows.Count - 1
            UpdateCarsInHab(CStr(dbcars.Item(1, r).Value), 0, "", Main.lblfecaja.Text, 0, 0)
        Next
        CrearVarios("delete from npedido where lmesa=" & idcta & " and ltipoi=4;", 0)
        If FormIsOpenYet("Lobby") Then Lobby.IniciarLugares(0)
    End Sub

End Class
