''' <summary>
''' Uses the customer's credit balances (one per currency) on the payment screen (Pagos): each
''' amount may not pass what is available in its currency, and goes to lblafav1..3.
''' </summary>
Public Class SaldoaFavAll
    Friend Sub GetInfoPaid(ByVal nilo As Short, ByVal nmoneda As Byte, ByVal nexacto As Boolean, ByVal nref As String,
                           ByVal nSaldoA As Double, ByVal nSaldoB As Double, ByVal nSaldoC As Double, ByVal nmedio As String)
        LblTitulo.Text = nmedio
        LblMon1.Text = Mone.ToString : LblMon2.Text = Monex1.ToString : LblMon3.Text = Monex2.ToString
        LblDisp1.Text = My_Formati(nSaldoA, decTot, 1)
        LblDisp2.Text = My_Formati(nSaldoB, decTot, 1)
        LblDisp3.Text = My_Formati(nSaldoC, decTot, 1)
        ' The fields start with the amounts Pagos already holds, so opening the window again edits
        ' the earlier choice instead of starting over.
        TxtUsar1.Text = My_Formati(NumeroDe(Pagos.lblafav1.Text), decTot, 0)
        TxtUsar2.Text = My_Formati(NumeroDe(Pagos.lblafav2.Text), decTot, 0)
        TxtUsar3.Text = My_Formati(NumeroDe(Pagos.lblafav3.Text), decTot, 0)
        ' Only a currency that has a balance above zero can be edited.
        TxtUsar2.Enabled = nSaldoB > 0 : TxtUsar3.Enabled = nSaldoC > 0
        TxtUsar1.Enabled = nSaldoA > 0
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Dim usar() As TextBox = {TxtUsar1, TxtUsar2, TxtUsar3}
        Dim disp() As Label = {LblDisp1, LblDisp2, LblDisp3}
        For i As Integer = 0 To 2
            Dim m As Double = NumeroDe(usar(i).Text)
            ' Each amount must lie between 0 and the balance shown for its currency. For example,
            ' with 50 available, 60 is rejected and focus goes back to that field. Nothing is
            ' written to Pagos until all three amounts pass.
            If m < 0 Or m > NumeroDe(disp(i).Text) Then
                MsgBox("¡El monto a utilizar no puede superar el saldo disponible!", MsgBoxStyle.Exclamation, Text)
                usar(i).Focus()
                Exit Sub
            End If
        Next
        ' All three amounts are written back to Pagos together. DialogResult OK tells the caller
        ' they changed.
        Pagos.lblafav1.Text = My_Formati(NumeroDe(TxtUsar1.Text), decTot, 1)
        Pagos.lblafav2.Text = My_Formati(NumeroDe(TxtUsar2.Text), decTot, 1)
        Pagos.lblafav3.Text = My_Formati(NumeroDe(TxtUsar3.Text), decTot, 1)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
