Imports System.Collections.Specialized

''' <summary>
''' Mass SMS: the profile (the SMS gateway's address, user, password and sender, kept in
''' Servicios\SmsProfile.ini of the company folder) and the sending of one message to the checked
''' customers with a phone (clientes.ctelefono). Each message is posted to the gateway as a form
''' with the fields usuario, clave, remitente, telefono and mensaje; the result of each is listed.
''' </summary>
Public Class SmsProfile

    ''' <summary>
    ''' Builds the profile path from the program's root, the company folder and a fixed relative
    ''' path, so each company keeps its own profile; loading and saving both use it.
    ''' </summary>
    Private Function ArchivoPerfil() As String
        Return RutaMain.ToString & EmpFolder & "Servicios\SmsProfile.ini"
    End Function

    Private Sub SmsProfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IO.File.Exists(ArchivoPerfil) Then
            ' Lines are read by position (address, user, password, sender), the order
            ' BtnGuardarPerfil writes them; a shorter file leaves the remaining boxes unchanged.
            Dim l() As String = IO.File.ReadAllLines(ArchivoPerfil)
            If l.Length > 0 Then txturl.Text = l(0)
            If l.Length > 1 Then txtusuario.Text = l(1)
            If l.Length > 2 Then txtclave.Text = l(2)
            If l.Length > 3 Then txtremitente.Text = l(3)
        End If
        dbclientes.Rows.Clear()
        ' Only customers with a non-empty phone are listed. Each grid row holds check, id, name,
        ' phone and result in columns 0 to 4, and BtnEnviar reads them by those indexes.
        Dim t As DataTable = ConsultaTabla("select cid, cnombre, ctelefono from clientes where ctelefono<>'' order by cnombre")
        ' When the query gives no table, the grid stays empty and the count label is not updated.
        If t Is Nothing Then Exit Sub
        For Each r As DataRow In t.Rows
            dbclientes.Rows.Add(False, r("cid").ToString, r("cnombre").ToString, r("ctelefono").ToString, "")
        Next
        lblcuenta.Text = dbclientes.RowCount & " clientes con teléfono"
    End Sub

    Private Sub BtnGuardarPerfil_Click(sender As Object, e As EventArgs) Handles BtnGuardarPerfil.Click
        Try
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ArchivoPerfil))
            ' The address, user and sender are trimmed, but the password is saved as typed, which
            ' is also how BtnEnviar posts it.
            IO.File.WriteAllLines(ArchivoPerfil, New String() {Trim(txturl.Text), Trim(txtusuario.Text), txtclave.Text, Trim(txtremitente.Text)})
            MsgBox("¡Perfil de SMS guardado!", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            MsgBox("¡No se pudo guardar el perfil!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub chktodos_CheckedChanged(sender As Object, e As EventArgs) Handles chktodos.CheckedChanged
        For Each r As DataGridViewRow In dbclientes.Rows
            ' Every row's check cell follows the box, including rows the user checked one by one.
            r.Cells(0).Value = chktodos.Checked
        Next
    End Sub

    Private Sub txtmensaje_TextChanged(sender As Object, e As EventArgs) Handles txtmensaje.TextChanged
        ' Counts characters as typed, so 170 characters shows "170 / 160".
        lblcaracteres.Text = txtmensaje.Text.Length & " / 160"
    End Sub

    Private Sub BtnEnviar_Click(sender As Object, e As EventArgs) Handles BtnEnviar.Click
        ' EndEdit commits a check cell still being edited, so the loop below sees its value.
        dbclientes.EndEdit()
        If Trim(txturl.Text) = "" Then
            MsgBox("¡Indique la dirección del servicio de SMS en el perfil!", MsgBoxStyle.Exclamation, Me.Text)
            ' Tab index 1 is where the address is entered.
            TabControl1.SelectedIndex = 1
            Exit Sub
        End If
        If Trim(txtmensaje.Text) = "" Then txtmensaje.Focus() : Exit Sub
        Dim enviados, fallidos As Integer
        Me.Cursor = Cursors.WaitCursor
        For Each r As DataGridViewRow In dbclientes.Rows
            If Not CBool(r.Cells(0).Value) Then Continue For
            Try
                ' Each customer gets its own WebClient. Any exception from the post marks only
                ' that row as not sent, and the loop goes on to the next.
                Using cliente As New Net.WebClient
                    Dim campos As New NameValueCollection
                    campos.Add("usuario", Trim(txtusuario.Text))
                    campos.Add("clave", txtclave.Text)
                    campos.Add("remitente", Trim(txtremitente.Text))
                    campos.Add("telefono", Convert.ToString(r.Cells(3).Value))
                    campos.Add("mensaje", txtmensaje.Text)
                    ' The reply body is not read, so "Enviado" means only that the post completed
                    ' without an exception.
                    cliente.UploadValues(Trim(txturl.Text), "POST", campos)
                End Using
                r.Cells(4).Value = "Enviado"
                enviados += 1
            Catch ex As Exception
                r.Cells(4).Value = "No enviado: " & ex.Message
                fallidos += 1
            End Try
            ' Repaints the grid so each row's result appears while the loop still holds the
            ' window.
            dbclientes.Refresh()
        Next
        Me.Cursor = Cursors.Default
        ' With 5 rows checked and 1 failing post, this shows 4 sent and 1 not sent.
        MsgBox("Mensajes enviados: " & enviados & vbCrLf & "No enviados: " & fallidos, MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
