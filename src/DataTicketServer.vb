Imports MySql.Data.MySqlClient

''' <summary>
''' Connection data of the external ticket server (scale tickets): server, database and the
''' password of the program's database user there. Aceptar puts them back in the configuration's
''' labels, which the configuration saves with the rest.
''' </summary>
Public Class DataTicketServer

    Private Sub BtnProbar_Click(sender As Object, e As EventArgs) Handles BtnProbar.Click
        Dim clave As String = If(TxtRutPass.Text <> "", TxtRutPass.Text, PassDordaBexRoot)
        Try
            Using cn As New MySqlConnection(CadenaConexion(Txtserver.Text, UserDordaBexRoot, clave, Txtdatabase.Text))
                cn.Open()
            End Using
            lblestado.Text = "Conexión satisfactoria con " & Txtserver.Text
        Catch ex As Exception
            lblestado.Text = "Sin conexión: " & ex.Message
        End Try
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Setup.LblTserver.Text = Trim(Txtserver.Text)
        Setup.LBlTdatabase.Text = Trim(Txtdatabase.Text)
        Setup.LblTpassRut.Text = TxtRutPass.Text
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
