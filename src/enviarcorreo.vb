''' <summary>
''' Sends one e-mail through the mail settings of the company (Correo, the SMTP server the
''' configuration names): recipient txtrecip, subject TextBox1, attachment TextBox2 and body
''' TextBox3, which the document screens fill before opening it.
''' </summary>
Public Class enviarcorreo

    Private Sub BtnAdjunto_Click(sender As Object, e As EventArgs) Handles BtnAdjunto.Click
        Dim od As New OpenFileDialog
        od.Title = "Archivo adjunto"
        If od.ShowDialog() = DialogResult.OK Then TextBox2.Text = od.FileName
    End Sub

    Private Sub BtnEnviar_Click(sender As Object, e As EventArgs) Handles BtnEnviar.Click
        If Not checkMail(txtrecip) Then Exit Sub
        If TextBox2.Text <> "" AndAlso Not IO.File.Exists(TextBox2.Text) Then
            MsgBox("¡No existe el archivo adjunto!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim envio As New Correo
        Dim enviado As Boolean = envio.Enviar_correo(txtrecip.Text, TextBox1.Text, TextBox3.Text, TextBox2.Text, "")
        Me.Cursor = Cursors.Default
        If enviado Then
            MsgBox("¡Correo enviado Satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        Else
            MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub

    Private Sub enviarcorreo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The next document fills a fresh instance.
        Me.Dispose()
    End Sub
End Class
