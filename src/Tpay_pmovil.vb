''' <summary>
''' Mobile payment (pago móvil) on the payment screen (Pagos): amount, bank, reference and the
''' phone it was sent from.
''' </summary>
Public Class Tpay_pmovil
    Friend Sub SerieAccionesLocales(ByVal nmoneda As Byte, ByVal nexacto As Byte, ByVal nfinal As Double,
                                    ByVal npagado As Double, ByVal ndetalles As String, ByVal nMontoActual As Double,
                                    ByVal nenlace As Byte, ByVal ntasa As Double)
        If nMontoActual = 0 And nexacto = 0 Then nMontoActual = NumeroDe(Pagos.lblpmovil.Text)
        Dim moneda As String = Mone.ToString
        Dim tasa As Double = 1
        If nmoneda = 1 Then moneda = Monex1.ToString : tasa = ntasa
        Preparar("Pago Móvil", Pagos.lblpmovil, Pagos.lbldet_pmovil, nexacto = 1, nfinal, npagado, nMontoActual, ndetalles, moneda, tasa, True, True, True)
        LblTitular.Text = "Teléfono"
    End Sub
End Class
