''' <summary>
''' Asks for the distributor's support key that unlocks the support functions of the
''' configuration (SopDeclneNot). The key is verified by the distributor only; none is accepted
''' here, so SopDeclneNot stays as it is.
''' </summary>
Public Class PartnerKey

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If txtclave.Text = "" Then txtclave.Focus() : Exit Sub
        MsgBox("¡La clave de soporte no pudo ser verificada!" & vbCrLf & "Comuníquese con su distribuidor.", MsgBoxStyle.Exclamation, Me.Text)
        txtclave.Text = ""
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
