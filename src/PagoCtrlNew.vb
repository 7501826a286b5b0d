''' <summary>
''' Payment control of an income or an outflow of money outside a sale (deposits to a
''' reservation or a hotel account and their refunds, ...). PrepararDocsIngresosNew and
''' PrepararDocsEgresosNew fill its labels: LblEntraoSale 0 income (receipt COB), 1 outflow (ADM);
''' LblTipo.Tag the transaction; lbllocalid the reservation/account/customer. The cashier adds
''' one or more payment lines; Procesar saves the receipt in ventas, its lines in ispagos, applies
''' the amount where the transaction says (transactions 7 and 8: the deposit prabono of prereserv)
''' and shows the receipt.
''' </summary>
Public Class PagoCtrlNew

    Private Sub PagoCtrlNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The columns are made only once. Their names are the header texts without spaces, and
        ' later code uses indexes: 2 amount, 3 rate, 4 amount in the local currency, 5 reference,
        ' 6 and 7 the hidden ids of the payment means and the currency.
        If DbPagos.Columns.Count = 0 Then
            For Each t As String In {"Medio", "Moneda", "Monto", "Tasa", "Monto " & Mone.ToString, "Referencia", "IdMedio", "IdMoneda"}
                DbPagos.Columns.Add(t.Replace(" ", ""), t)
            Next
            DbPagos.Columns(6).Visible = False : DbPagos.Columns(7).Visible = False
        End If
        DbPagos.Rows.Clear()
        CmbMedio.Items.Clear()
        ' Payment means 1 to 12 are listed, all but 5.
        For i As Byte = 1 To 12
            If i <> 5 Then CmbMedio.Items.Add(DevCategoriaMedioPagoSTR(i))
        Next
        CmbMedio.SelectedIndex = 0
        CmbMoneda.Items.Clear()
        CmbMoneda.Items.Add(Mone.ToString)
        If Monex1.ToString <> "" Then CmbMoneda.Items.Add(Monex1.ToString)
        If Monex2.ToString <> "" Then CmbMoneda.Items.Add(Monex2.ToString)
        ' The document's currency is preselected; if it is not among the three listed, the first
        ' (local) one is used.
        CmbMoneda.Text = DevMonedaSTR(Val(LblRegistarenMOneda.Text))
        If CmbMoneda.SelectedIndex < 0 Then CmbMoneda.SelectedIndex = 0
        ' With the currencies conditioned, only the currency of the document may be used.
        CmbMoneda.Enabled = Val(LblCondicionarMonedas.Text) = 0
        Dim propuesto As Double = NumeroDe(LblFinal.Text)
        ' The amount due in LblFinal is proposed as the first line's amount.
        TxtMonto.Text = If(propuesto > 0, My_Formati(propuesto, decTot, 0), "")
        TxtRef.Text = ""
        LblTotalPagado.Text = My_Formati(0, decTot, 1)
        If Val(LblEntraoSale.Text) = 1 Then BtnProcesar.Text = "&Pagar" Else BtnProcesar.Text = "&Procesar"
    End Sub

    Private Function TasaDe(ByVal moneda As String) As Double
        ' The local currency always has rate 1. Another currency uses its collection rate, falling
        ' back to LblTasaCambio when that is not positive; a result of 0 or less is refused by
        ' BtnAgregar.
        If moneda = Mone.ToString Then Return 1
        Dim t As Double = DevMonedaValorcambioDeCobroDBL(moneda)
        If t <= 0 Then t = NumeroDe(LblTasaCambio.Text)
        Return t
    End Function

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Dim monto As Double = NumeroDe(TxtMonto.Text)
        If monto <= 0 Then
            MsgBox("¡Indique un monto mayor a cero!", MsgBoxStyle.Exclamation, Text)
            TxtMonto.Focus()
            Exit Sub
        End If
        Dim tasa As Double = TasaDe(CmbMoneda.Text)
        If tasa <= 0 Then
            MsgBox("¡La moneda " & CmbMoneda.Text & " no tiene tasa de cambio!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        ' Each line keeps the amount, its rate and their product in the local currency: 10 at rate
        ' 36.5 gives 365 in column 4.
        DbPagos.Rows.Add(CmbMedio.Text, CmbMoneda.Text, My_Formati(monto, decTot, 1), My_Formati(tasa, decTot, 1),
                         My_Formati(monto * tasa, decTot, 1), TxtRef.Text.Trim, DevCategoriaMedioPagoBYTE(CmbMedio.Text), DevMonedaID(CmbMoneda.Text))
        SumarLineas()
        ' The next amount proposed is what remains: a final of 500 with 365 paid proposes 135.
        ' Nothing is proposed once the final is reached.
        Dim falta As Double = NumeroDe(LblFinal.Text) - NumeroDe(LblTotalPagado.Text)
        TxtMonto.Text = If(falta > 0, My_Formati(falta, decTot, 0), "")
        TxtRef.Text = ""
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbPagos.CurrentRow Is Nothing Then Exit Sub
        DbPagos.Rows.Remove(DbPagos.CurrentRow)
        SumarLineas()
    End Sub

    Private Sub SumarLineas()
        Dim t As Double = 0
        For i As Integer = 0 To DbPagos.Rows.Count - 1
            ' Only column 4 is summed, so lines in any currency add up in the local currency.
            t += NumeroDe(DbPagos.Item(4, i).Value)
        Next
        LblTotalPagado.Text = My_Formati(t, decTot, 1)
    End Sub

    Private Sub BtnProcesar_Click(sender As Object, e As EventArgs) Handles BtnProcesar.Click
        If DbPagos.Rows.Count = 0 Then
            MsgBox("¡Agregue al menos un medio de pago!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim total As Double = NumeroDe(LblTotalPagado.Text)
        Dim sale As Boolean = Val(LblEntraoSale.Text) = 1
        ' For an outflow with a positive final, the total may not exceed it; an income may.
        If sale And NumeroDe(LblFinal.Text) > 0 And total > NumeroDe(LblFinal.Text) Then
            MsgBox("¡El egreso no puede superar " & LblFinal.Text & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        If MsgBox("¿Confirma " & LblTipo.Text & " por " & LblTotalPagado.Text & " " & Mone.ToString & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) <> MsgBoxResult.Yes Then Exit Sub

        Dim tipoDoc As String = LblTipoDoc.Text
        Dim pedido As Integer = Val(LblPedidoE.Text)
        ' The document number comes from LblPedidoE when given and otherwise from
        ' AumentarNumbers("i"c); the receipt number always from "g"c. A 0 from either stops before
        ' anything is saved.
        If pedido = 0 Then pedido = AumentarNumbers("i"c)
        Dim nrecibo As Integer = AumentarNumbers("g"c)
        If pedido = 0 Or nrecibo = 0 Then
            MsgBox("¡No se pudo obtener el número del recibo!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim fecha As String = Main.lblfecaja.Text
        Dim hora As String = Format(Now, "HH:mm:ss")
        Dim idMoneda As Integer = Val(LblRegistarenMOneda.Text)
        Dim monedaDoc As String = DevMonedaSTR(idMoneda)
        Dim cliente As String = ""
        If LblCedulaNro.Text <> "" Then cliente = LblCedulaNro.Text
        ' An outflow is stored with a negative total (200 paid out gives -200). The name is the
        ' form's Text, and the amount is in the local currency.
        Dim ok As Boolean = EjecutaParam("insert into ventas(fpedid,fnumero,ftipo,fdate,fhora,fequipo,fuser,fclienteid,fclienten,fclienterif,ftotal,fmoneda,fameri,fmensaje,fcondicion) values(@p,@n,@t,@f,@h,@e,@u,@ci,@cn,@cr,@tot,@m,@tasa,@msg,@cond)",
                                       "@p", pedido, "@n", CStr(nrecibo), "@t", tipoDoc, "@f", FechaFormatedYMD(fecha), "@h", hora,
                                       "@e", LblEstation.Text, "@u", LblOperador.Text, "@ci", Val(lbllocalid.Text), "@cn", Strings.Left(Text, 100),
                                       "@cr", cliente, "@tot", If(sale, -total, total), "@m", Mone.ToString, "@tasa", NumeroDe(LblTasaCambio.Text),
                                       "@msg", Strings.Left(LblTipo.Text & " " & Text, 100), "@cond", "CONTADO")
        If Not ok Then
            MsgBox("¡No se pudo guardar el recibo!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim tipoPago As Byte = DevTipoDocumentoSoloPagosByte(tipoDoc)
        For i As Integer = 0 To DbPagos.Rows.Count - 1
            ' One ispagos line is written for each grid row, with the ids from hidden columns 6
            ' and 7, the outflow flag, lbllocalid and the transaction in LblTipo.Tag.
            Inst_AddEdit_PagosNew(False, 0, pedido, tipoPago, CByte(DbPagos.Item(6, i).Value), CByte(DbPagos.Item(6, i).Value), CByte(DbPagos.Item(7, i).Value),
                                  NumeroDe(DbPagos.Item(4, i).Value), NumeroDe(DbPagos.Item(2, i).Value), NumeroDe(DbPagos.Item(3, i).Value), False,
                                  fecha, fecha, False, sale, 0, DbPagos.Item(5, i).Value, hora, 0, 0, DbPagos.Item(0, i).Value, DbPagos.Item(1, i).Value, "",
                                  1, False, Val(lbllocalid.Text), Val(LblTipo.Tag), LblOperador.Text, Val(LblEstation.Text))
        Next
        ' Deposits of a reservation (7) and of a hotel account (8) are kept on its prereserv row.
        Select Case Val(LblTipo.Tag)
            Case 7, 8
                ' The total in the local currency is added to the deposit with '+' for an income
                ' or subtracted with '-' for an outflow.
                Saldo_ReservaSet(Val(lbllocalid.Text), total, 0, idMoneda, If(sale, "-"c, "+"c))
        End Select
        ' DialogResult is set before the form hides and shows the receipt; the form closes after
        ' the receipt dialog ends.
        DialogResult = DialogResult.OK
        Hide()
        If MostrarReciboHistorico(pedido, CStr(nrecibo), tipoDoc, 1) Then EmiteRecibos.ShowDialog()
        Close()
    End Sub

    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        ' Enter in the amount adds the line, as a click on Agregar does.
        If e.KeyChar = Chr(13) Then BtnAgregar.PerformClick() : e.Handled = True
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
