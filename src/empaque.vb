''' <summary>
''' Asks how many units of a line go into the document being prepared. myWay(1): units of an
''' invoice line returned in a credit note on Emisiones (the row index comes in
''' txtexistencia.Tag); they may not pass what is left to return on that line.
''' </summary>
Public Class empaque
    Private Modo As Short

    Friend Sub myWay(ByVal nmodo As Short)
        Modo = nmodo
        LblTitulo.Text = If(nmodo = 1, "Cantidad a devolver", "Cantidad")
        LblMaximo.Text = ""
    End Sub

    Private Function Disponible() As Double
        Dim fila As Integer = Val(txtexistencia.Tag)
        Dim vendido As Double = NumeroDe(Emisiones.db1.Item(0, fila).Value)
        Dim enProceso As Double = NumeroDe(Emisiones.db1.Item(18, fila).Value)
        Return vendido - enProceso
    End Function

    Private Sub empaque_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Modo = 1 Then LblMaximo.Text = "Máximo: " & Disponible()
        txtexistencia.SelectAll()
        txtexistencia.Focus()
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Dim cant As Double = NumeroDe(txtexistencia.Text)
        If cant <= 0 Then
            MsgBox("¡Indique una cantidad mayor a cero!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        If Modo = 1 Then
            If cant > Disponible() Then
                MsgBox("¡La cantidad supera lo disponible para devolver (" & Disponible() & ")!", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If
            Emisiones.AgregaraNota(Val(txtexistencia.Tag), cant, False)
            Emisiones.AutosumaEmisiones()
            Emisiones.SumaPagos()
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
