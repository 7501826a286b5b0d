''' <summary>
''' What the customer paid over the total of an order on PagoNew is kept as the customer's
''' credit balance (clientes.ciafavor) and recorded on the order as a line going out, so the
''' payments of the order add up to its total.
''' </summary>
Public Class Tpay_asigSaldoFavor
    Private Pedido As Integer
    Private Rif As String = ""

    Friend Sub PrepararDatos(ByVal nmoneda As Byte, ByVal nexcedente As Double, ByVal npedido As Integer, ByVal nrif As String)
        Pedido = npedido : Rif = nrif
        LblExcedente.Text = My_Formati(Math.Abs(nexcedente), decTot, 1)
        LblCliente.Text = nrif
        TxtMonto.Text = My_Formati(Math.Abs(nexcedente), decTot, 0)
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Dim monto As Double = NumeroDe(TxtMonto.Text)
        If monto <= 0 Or monto > NumeroDe(LblExcedente.Text) Then
            MsgBox("¡El monto debe ser mayor a cero y no superar " & LblExcedente.Text & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        If Not Saldo_AfavorClientes(Rif, monto, 0, "+", 0) Then
            MsgBox("¡No se pudo asignar el saldo a favor del cliente " & Rif & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim fecha As String = Main.lblfecaja.Text
        Inst_AddEdit_PagosNew(False, 0, Pedido, 0, 5, 5, DevMonedaID(Mone.ToString), monto, monto, 1, False, fecha, fecha, False, True, 0,
                              "", Format(Now, "HH:mm:ss"), 0, 0, "Saldo a Favor", Mone.ToString, "", 1, False, 0, 0, OperadorDiariodeTurno, Val(EstacionDiarioTurno))
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
