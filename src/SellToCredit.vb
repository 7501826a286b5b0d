''' <summary>
''' Sale on credit from PagoNew: the days of credit (Nu1) give the due date; accepting marks
''' the sale as CREDITO with that date on the payment screen.
''' </summary>
Public Class SellToCredit
    Private Function FechaBase() As Date
        If IsDate(Main.lblfecaja.Text) Then Return CDate(Main.lblfecaja.Text)
        Return Date.Today
    End Function

    Private Sub Nu1_ValueChanged(sender As Object, e As EventArgs) Handles Nu1.ValueChanged
        LblVence.Text = "Vence el " & Format(FechaBase.AddDays(Nu1.Value), "dd-MM-yyyy")
    End Sub

    Private Sub SellToCredit_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LblVence.Text = "Vence el " & Format(FechaBase.AddDays(Nu1.Value), "dd-MM-yyyy")
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If Nu1.Value <= 0 Then
            MsgBox("¡Indique los días de crédito!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        PagoNew.LblDaysCredit.Text = Nu1.Value
        PagoNew.lblfechavence.Text = Format(FechaBase.AddDays(Nu1.Value), "dd-MM-yyyy")
        PagoNew.lbltipodevenTa.Text = "CREDITO"
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
