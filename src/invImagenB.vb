''' <summary>
''' Shows a picture (a product's, a room's) full size in pb1; the caller loads the picture and
''' sets the title. A click on the picture or Escape closes it.
''' </summary>
Public Class invImagenB
    Private Sub invImagenB_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub pb1_Click(sender As Object, e As EventArgs) Handles pb1.Click
        Me.Close()
    End Sub

    Private Sub invImagenB_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
