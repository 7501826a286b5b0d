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
        If EjecutaParam("update usuarios set lclave=@c where lid=@id", "@c", hash.ObtenerHashSHA256(tlnuevaclave.Text), "@id", id) Then
            tlnuevaclave.Text = ""
            MsgBox("¡Clave asignada a " & usuario & "!", MsgBoxStyle.Information, Me.Text)
        Else
            MsgBox("¡No se pudo asignar la clave!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub
End Class
