Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps 4 and 5 of the check-in, like the room and guest steps, need step 1 saved first.
    ''' </summary>
    Private Sub tcliente_Enter(sender As Object, e As EventArgs) Handles tcliente.Enter
        VerificalValidarGuardar(tlsave, tab2)
    End Sub

    Private Sub tvehiculos_Enter(sender As Object, e As EventArgs) Handles tvehiculos.Enter
        VerificalValidarGuardar(tlsave, tab2)
    End Sub

    ''' <summary>
    ''' The check-out page shows the account's check-out status as of now (time left or overdue).
    ''' </summary>
    Private Sub tcheckout_Enter(sender As Object, e As EventArgs) Handles tcheckout.Enter
        CalcularStatusSalida()
    End Sub

    ''' <summary>
    ''' "Listo": closes the stay and processes the check-out, the same path as tlFacturar.
    ''' </summary>
    Private Sub tlFinProcesarTodo_Click(sender As Object, e As EventArgs) Handles tlFinProcesarTodo.Click
        tlFacturar.PerformClick()
    End Sub

End Class
