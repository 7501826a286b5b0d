''' <summary>
''' Permission prompt behind Seguro: the caller puts the function code in Tag and its description
''' in lblpasw.Tag. A user of the usuarios table types the password; when it matches, the user
''' becomes the one in session (Quien_es, UsuarioEnMemoriaTemporal) and Seguridad decides on the
''' code, as HuellaReader does after a fingerprint. Three misses close the prompt and write a log
''' line.
''' </summary>
Public Class Password
    Private Fallas As Integer = 0

    Private Sub Password_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblpasw.Text = "Clave de acceso"
        If CStr(lblpasw.Tag) <> "" Then lblpasw.Text = CStr(lblpasw.Tag)
        cmbusuario.Items.Clear()
        Dim t As DataTable = ConsultaTabla("select `user` from usuarios order by `user`")
        If t IsNot Nothing Then
            For Each r As DataRow In t.Rows
                cmbusuario.Items.Add(r("user").ToString)
            Next
        End If
        ' The user in session comes first, so a second check only asks for the password.
        If UsuarioEnMemoriaTemporal <> "" AndAlso cmbusuario.Items.Contains(UsuarioEnMemoriaTemporal) Then
            cmbusuario.Text = UsuarioEnMemoriaTemporal
        ElseIf cmbusuario.Items.Count > 0 Then
            cmbusuario.SelectedIndex = 0
        End If
        txtclave.Text = ""
    End Sub

    Private Sub Password_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtclave.Focus()
    End Sub

    ''' <summary>
    ''' Reads the role and privileges of the user whose name and password hash match. Returns "" when
    ''' none does.
    ''' </summary>
    Private Function Identificar(ByVal usuario As String, ByVal clave As String) As String
        Dim hash As New Correo
        Dim t As DataTable = ConsultaTabla("select logsg, permisos from usuarios where `user`=@u and lclave=@c", "@u", usuario, "@c", hash.ObtenerHashSHA256(clave))
        If t Is Nothing OrElse t.Rows.Count = 0 Then Return ""
        ' Quien_es is logsg followed directly by permisos, as HuellaReader builds it.
        Return t.Rows(0)("logsg").ToString & t.Rows(0)("permisos").ToString
    End Function

    Private Sub BtnYes_Click(sender As Object, e As EventArgs) Handles BtnYes.Click
        If cmbusuario.Text = "" Then cmbusuario.Focus() : Exit Sub
        Dim quien As String = Identificar(cmbusuario.Text, txtclave.Text)
        ' These are read before Close and Dispose, while the form's controls still exist.
        Dim codigo As Short = Val(Me.Tag)
        Dim describe As String = CStr(lblpasw.Tag)
        If quien <> "" Then
            Dim usuario As String = cmbusuario.Text
            Me.Hide()
            Quien_es = quien
            UsuarioEnMemoriaTemporal = usuario
            ' Disposed only after Seguridad: a window that Seguridad opens while this prompt's modal
            ' loop still runs takes the prompt as the owner of its drop-downs under Mono.
            Seguridad(codigo, describe)
            Me.Close()
            Me.Dispose()
        Else
            Fallas += 1
            txtclave.Text = ""
            If Fallas < 3 Then
                lblinfo.Text = "Clave incorrecta, intento " & Fallas & " de 3"
                txtclave.Focus()
                Exit Sub
            End If
            Dim usuario As String = cmbusuario.Text
            Me.Hide()
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Mid(Main.lblfecaja.Text, 4), "/", "") & ".log", Main.lblfecaja.Text & Chr(9) & TimeOfDay & Chr(9) & usuario & Chr(9) & OperadorDiariodeTurno & Chr(9) & YoSoy & Chr(9) & "** ¡Intento fallido de ingreso por clave ! (" & describe & ") **" & Chr(9) & UsuarioWin & Chr(9) & vbNullString)
            ' As above, the message comes before the prompt is disposed.
            MsgBox("¡Intentos agotados!", MsgBoxStyle.Exclamation, "Usuario no Autorizado")
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles BtnNo.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
