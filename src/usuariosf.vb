Imports MySql.Data.MySqlClient

''' <summary>
''' Users of the program (table usuarios): name, role code (logsg: 25 administrator, 24 limited,
''' 23 auditor) and privilege digits (permisos), which Seguro and ValidarPrivilegios read through
''' Quien_es. The password is never listed: "Asignar clave" stores the hash of the typed one for the
''' selected user, the one Password compares.
''' </summary>
Public Class usuariosf
    Inherits TablaMaestra

    Public Sub New()
        InitializeComponent()
        Tabla = "usuarios"
        Consulta = "select lid, `user`, logsg, permisos from usuarios order by `user`"
    End Sub

    Private Sub tlclave_Click(sender As Object, e As EventArgs) Handles tlclave.Click
        If dbtabla.CurrentRow Is Nothing OrElse dbtabla.CurrentRow.IsNewRow Then Exit Sub
        Dim id As Integer = Val(Convert.ToString(dbtabla.CurrentRow.Cells("lid").Value))
        Dim usuario As String = Convert.ToString(dbtabla.CurrentRow.Cells("user").Value)
        If id = 0 Then
            MsgBox("¡Guarde el usuario antes de asignarle la clave!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If tlnuevaclave.Text = "" Then tlnuevaclave.Focus() : Exit Sub
        Dim hash As New Correo
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
                Using cmd As New MySqlCommand("update usuarios set lclave=@c where lid=@id", cn)
                    cmd.Parameters.AddWithValue("@c", hash.ObtenerHashSHA256(tlnuevaclave.Text))
                    cmd.Parameters.AddWithValue("@id", id)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            tlnuevaclave.Text = ""
            MsgBox("¡Clave asignada a " & usuario & "!", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            MsgBox("¡No se pudo asignar la clave!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
End Class
