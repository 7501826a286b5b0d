''' <summary>
''' Creates the collection control of the program: the expiry date (date1), the unlock key and the
''' contact are written, ciphered with Correo, as the last line of Ventas\fxm2124.cts of the company
''' folder, the file Cobremos checks at start (date, key and contact separated by tabs).
''' </summary>
Public Class ccobro

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If txtclave.Text = "" Then txtclave.Focus() : Exit Sub
        If txtcontacto.Text = "" Then txtcontacto.Focus() : Exit Sub
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Ventas\fxm2124.cts"
        Try
            Dim cifra As New Correo
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(archivo))
            IO.File.AppendAllText(archivo, cifra.EncriptarCadena(date1.Value.ToShortDateString & vbTab & txtclave.Text & vbTab & txtcontacto.Text) & vbCrLf, New System.Text.UTF8Encoding(False))
            MsgBox("¡Control de cobro creado con vencimiento " & date1.Value.ToShortDateString & "!", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        Catch ex As Exception
            MsgBox("¡No se pudo crear el control de cobro!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
