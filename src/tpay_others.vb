''' <summary>
''' Transfers and other payments on the payment screen (Pagos): ntipo 0 a national transfer or
''' other method in the main currency, 1 an international payment in the second currency at
''' ntasa. The payment screen reaches it as its own member (Pagos.tpay_others).
''' </summary>
Public Class tpay_others
    Friend Sub SerieAcciLocalDepTrans(ByVal nllamada As String, ByVal ntipo As Byte, ByVal nexacto As Byte, ByVal nfinal As Double,
                                      ByVal npagado As Double, ByVal nMontoActual As Double, ByVal ndetalles As String,
                                      ByVal nextra As String, ByVal nenlace As Byte, ByVal ntasa As Double)
        Dim lblMonto As Label = Pagos.lblotros
        Dim lblDet As Label = Pagos.lbldet_otrnacional
        Dim titulo As String = "Transferencia / Otros Pagos"
        Dim moneda As String = Mone.ToString
        Dim tasa As Double = 1
        If ntipo = 1 Then
            lblMonto = Pagos.lblinternacional : lblDet = Pagos.lbldet_internacional
            titulo = "Pago Internacional"
            moneda = Monex1.ToString : tasa = ntasa
        End If
        Preparar(titulo, lblMonto, lblDet, nexacto = 1, nfinal, npagado, nMontoActual, ndetalles, moneda, tasa, True, True, True)
        LblTitular.Text = "Titular / Cuenta"
    End Sub
End Class
