' On closing, the form calls Lobby.IniciarLugares with 0, then disposes itself.
Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    Private Sub AdminProceso_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Lobby.IniciarLugares(0)
        ' Disposal comes last, after the Lobby call has run.
        Dispose()

    End Sub

End Class
