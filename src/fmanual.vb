''' <summary>
''' A sale that is not printed on the fiscal printer: the cashier gives the type, number and
''' control number of the hand-made document. The answer goes to DFactureAnswerSTR as
''' "type|number|control"; cancelling leaves it empty.
''' </summary>
Public Class fmanual
    Private Sub fmanual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbdocumento.Items.Clear()
        cmbdocumento.Items.AddRange(New Object() {"FCT", "NTE"})
        If cmbdocumento.SelectedIndex < 0 Then cmbdocumento.SelectedIndex = 0
        TxtNumero.Text = "" : TxtControl.Text = ""
        DFactureAnswerSTR.Length = 0
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If TxtNumero.Text.Trim = "" Then
            MsgBox("¡Indique el número del documento!", MsgBoxStyle.Exclamation, Text)
            TxtNumero.Focus()
            Exit Sub
        End If
        DFactureAnswerSTR.Length = 0
        DFactureAnswerSTR.Append(cmbdocumento.Text & "|" & TxtNumero.Text.Trim & "|" & TxtControl.Text.Trim)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
