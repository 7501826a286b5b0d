''' <summary>
''' Sale on credit from PagoNew: the days of credit (Nu1) give the due date; accepting registers
''' the credit as the order's payment line and marks the sale as CREDITO with that date on the
''' payment screen.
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
        ' The credit is the order's payment line, in Mone at rate 1, as MediosPagosAdd registers the other methods.
        Dim monto As Double = NumeroDe(PagoNew.LblFinal.Text)
        Dim fecha As String = Main.lblfecaja.Text
        If Not Inst_AddEdit_PagosNew(False, 0, Val(PagoNew.LblPedidoE.Tag), DevTipoDocumentoSoloPagosByte("FCT"), 0, 0, DevMonedaID(Mone.ToString), monto, monto, 1, False, fecha, fecha, False, False, 0,
                                     "", Format(Now, "HH:mm:ss"), 0, 0, DevMedioPagoSTR(0), Mone.ToString, "", 1, False, 0, 0, OperadorDiariodeTurno, Val(EstacionDiarioTurno)) Then
            MsgBox("¡No se pudo registrar el pago!", MsgBoxStyle.Exclamation, Text)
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
