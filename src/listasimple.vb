''' <summary>
''' Pick list for the reports: PrepararListados fills it with the workstations (9), the users (12)
''' or the sellers (22); the chosen name goes to Reportes.yumanyitemp, which stays empty when the
''' window is closed without a choice.
''' </summary>
Public Class listasimple

    ''' <summary>
    ''' Loads the list for the given kind. Returns False, with a message, when it is empty or the
    ''' kind is unknown.
    ''' </summary>
    Friend Function PrepararListados(ByVal tipo As Integer) As Boolean
        lstitems.Items.Clear()
        Dim t As DataTable = Nothing
        Select Case tipo
            Case 9
                Me.Text = "Seleccione el Equipo"
                Dim estaciones As New ComboBox
                ListarEstacionesAll(estaciones)
                For Each x As Object In estaciones.Items
                    lstitems.Items.Add(x.ToString)
                Next
            Case 12
                Me.Text = "Seleccione el Usuario"
                t = ConsultaTabla("select `user` as nombre from usuarios order by `user`")
            Case 22
                Me.Text = "Seleccione el Vendedor"
                t = ConsultaTabla("select vnombre as nombre from vendedores order by vnombre")
            Case Else
                Return False
        End Select
        If t IsNot Nothing Then
            For Each r As DataRow In t.Rows
                lstitems.Items.Add(r("nombre").ToString)
            Next
        End If
        lbltitulo.Text = Me.Text
        If lstitems.Items.Count = 0 Then
            MsgBox("¡No hay registros para seleccionar!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        lstitems.SelectedIndex = 0
        Return True
    End Function

    Private Sub txtfiltro_TextChanged(sender As Object, e As EventArgs) Handles txtfiltro.TextChanged
        ' Selects the first entry that contains the typed text.
        For i As Integer = 0 To lstitems.Items.Count - 1
            If InStr(lstitems.Items(i).ToString, txtfiltro.Text, CompareMethod.Text) > 0 Then
                lstitems.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub Aceptar()
        If lstitems.SelectedIndex < 0 Then Exit Sub
        Reportes.yumanyitemp = lstitems.SelectedItem.ToString
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Aceptar()
    End Sub

    Private Sub lstitems_DoubleClick(sender As Object, e As EventArgs) Handles lstitems.DoubleClick
        Aceptar()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
