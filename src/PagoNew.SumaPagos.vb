Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals of the payment screen, as Emisiones sums its payouts: the amount due (sale, IGTF
    ''' and tip, from CheckIGTFNew) against the payments of the grid (column 4, in Mone, change
    ''' given back signed "-"). What is missing, or the change still owed, goes to LblFalta; the
    ''' change button is offered only for change owed on a cash sale. A credit sale counts as paid
    ''' by the credit.
    ''' </summary>
    Friend Sub SumaPagos()
        deContadoOaCRedito = (lbltipodevenTa.Text = "CREDITO")
        CheckIGTFNew()
        Dim total As Double = NumeroDe(LblFinal.Text)
        Dim pagado As Double = SumarGridPagos(DbPagos, lblpgo)
        If deContadoOaCRedito Then
            pagado = total
            lblpgo.Text = DevMedioPagoSTR(0)
        End If
        LblPagado.Text = My_Formati(pagado, decTot, 1)
        MostrarFaltaOVuelto(total, pagado, LblFalta, Label4)
        BtnVuelto.Enabled = pagado > total And Not deContadoOaCRedito
        LblFaltaE.ForeColor = Label4.ForeColor
        LblFaltaEDIV.ForeColor = Label4.ForeColor
        LblfinalE.Text = Mone.ToString & " " & My_Formati(total, decTot, 1)
        LblPagadoE.Text = Mone.ToString & " " & LblPagado.Text
        LblFaltaE.Text = Mone.ToString & " " & LblFalta.Text
        Dim conversiones() As Label = {LblfinalEDIV, LblPagadoEDIV, LblFaltaEDIV, LblDctoEDIV, LblRecargoEDIV, LblCambioEDIV, LblPropinaEDIV}
        For Each l As Label In conversiones
            l.Text = ""
        Next
        If PvpEnOtraMOneda Then
            Dim tasa As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            Dim montos() As Double = {total, pagado, NumeroDe(LblFalta.Text), NumeroDe(lbldesc1.Text), NumeroDe(lblrecar.Text),
                                      If(pagado > total, pagado - total, 0), NumeroDe(LblPropinaMain.Text)}
            For i As Integer = 0 To conversiones.Length - 1
                conversiones(i).Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(montos(i), tasa), decTot, 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The customer's balances in favour (lblafavorA in Mone, B and C in the other two currencies)
    ''' as one amount in Mone: what a payment with balance in favour can use.
    ''' </summary>
    Friend Sub SumaSaldosafav()
        Dim total As Double = NumeroDe(lblafavorA.Text) +
            PriceInDifMoneyUPS(NumeroDe(lblafavorB.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)) +
            PriceInDifMoneyUPS(NumeroDe(lblafavorC.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        lblSaldoDispo.Text = My_Formati(total, decTot, 1)
    End Sub

    ''' <summary>
    ''' True covers the screen with the waiting panel while the document is issued, so nothing
    ''' else can be pressed; False gives the screen back.
    ''' </summary>
    Private Sub BloquearPantalla(ByVal truep As Boolean)
        If truep Then
            lbllinka.Text = "Espere mientras se procesa el Pago y se emite el Documento"
            Plock.Dock = DockStyle.Fill
            Plock.BringToFront()
        Else
            Plock.Dock = DockStyle.None
        End If
        MenuStrip1.Enabled = Not truep
        TableLayoutPanel1.Enabled = Not truep
        Panel2.Enabled = Not truep
        Tbltop.Enabled = Not truep
        Plock.Visible = truep
        Refresh()
    End Sub

End Class
