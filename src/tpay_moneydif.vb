''' <summary>
''' Payment in foreign currency (divisas) on the payment screen (Pagos): the amount is typed in
''' the second currency (nmoneda 0) or the third (1) and goes on the screen at its collection
''' rate. The payment screen reaches it as its own member (Pagos.tpay_moneydif).
''' </summary>
Public Class tpay_moneydif
    Friend Sub SerieAcciLocalDepTrans(ByVal nmoneda As Byte, ByVal nexacto As Byte, ByVal nfinal As Double,
                                      ByVal npagado As Double, ByVal ndetalles As String, ByVal nMontoActual As Double)
        Dim moneda As String = Monex1.ToString
        If nmoneda = 1 Then moneda = Monex2.ToString
        If nMontoActual = 0 And nexacto = 0 Then nMontoActual = NumeroDe(Pagos.lblespecial.Text)
        Preparar("Pago en " & moneda, Pagos.lblespecial, Pagos.lbldet_especial, nexacto = 1, nfinal, npagado, nMontoActual, ndetalles, moneda, DevMonedaValorcambioDeCobroDBL(moneda), False, True, False)
        LblRef.Text = "Seriales / Nota"
        PideReferencia = False
    End Sub
End Class
