''' <summary>
''' Asks for a short text. IniciaParametros sets the title, the caption, the hint and where the
''' text goes; mode 0 is the message of the document on the issue screen (Emisiones.lblmensaje),
''' which the annulment and the credit note store with the document.
''' </summary>
Public Class TextoGeneral
    Private Modo As Integer = 0

    Friend Sub IniciaParametros(ByVal titulo As String, ByVal etiqueta As String, ByVal ayuda As String, ByVal nmodo As Integer)
        Me.Text = titulo
        lbletiqueta.Text = etiqueta
        lblayuda.Text = ayuda
        Modo = nmodo
        txttexto.Text = ""
        If Modo = 0 Then txttexto.Text = Emisiones.lblmensaje.Text
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If Modo = 0 Then Emisiones.lblmensaje.Text = Strings.Left(Trim(txttexto.Text), 100)
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
