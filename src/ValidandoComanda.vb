''' <summary>
''' Shows a success or failure message with an icon, then animates a progress bar and appends a dot
''' to the label on each timer tick, closing itself after six ticks. Preparar sets the icon and
''' message and should run before the form is shown.
''' </summary>
Public Class ValidandoComanda
    ''' <summary>
    ''' Counts timer ticks and also sets the progress bar value, so it must stay within the bar's
    ''' maximum of 6.
    ''' </summary>
    Dim ncontar As Integer = 0
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ncontar += 1
        pb1.Value = ncontar

        LblAdd.Text &= "."

        ' On the sixth tick the bar is full and six dots have been appended.
        If ncontar = 6 Then
            Timer1.Enabled = False
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub ValidandoComanda_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
        pb1.Maximum = 6
        Timer1.Enabled = True
    End Sub


    Friend Sub Preparar(ByVal ipositi As Byte)
        ' Any value other than 1 or 2 leaves the image and label unchanged.
        If ipositi = 1 Then
            PictureBox1.Image = My.Resources.accept
            LblAdd.Text = "Comanda Satisfactoria"
        ElseIf ipositi = 2 Then
            PictureBox1.Image = My.Resources.cross
            LblAdd.Text = "Comanda fallida"
        End If
    End Sub
    Private Sub ValidandoComanda_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
