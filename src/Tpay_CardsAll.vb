''' <summary>
''' Debit or credit card payment on the payment screen (Pagos). With the card terminal linked
''' (enlace 1) the charge goes through the merchant gateway first, and only an approved charge
''' is put on the screen.
''' </summary>
Public Class Tpay_CardsAll
    Private TipoTarjeta As Byte
    Private EnlaceVpos As Byte

    ''' <summary>
    ''' ntipo 0 debit, 1 credit; nmoneda 0 amounts in the main currency, 1 in the second one (at
    ''' ntasa); nexacto 1 exact mode, 0 mixed.
    ''' </summary>
    Friend Sub SerieAccionesLocales(ByVal ntipo As Byte, ByVal nmoneda As Byte, ByVal nexacto As Byte, ByVal nfinal As Double,
                                    ByVal npagado As Double, ByVal ndetalles As String, ByVal nMontoActual As Double,
                                    ByVal nenlace As Byte, ByVal ntasa As Double)
        TipoTarjeta = ntipo
        EnlaceVpos = nenlace
        Dim lblMonto As Label = Pagos.lbltdebit
        Dim lblDet As Label = Pagos.lbldet_tdebit
        Dim titulo As String = "Pago con Tarjeta de Débito"
        If ntipo = 1 Then
            lblMonto = Pagos.lbltcredit : lblDet = Pagos.lbldet_tcredit
            titulo = "Pago con Tarjeta de Crédito"
        End If
        If nMontoActual = 0 And nexacto = 0 Then nMontoActual = NumeroDe(lblMonto.Text)
        Dim moneda As String = Mone.ToString
        Dim tasa As Double = 1
        If nmoneda = 1 Then moneda = Monex1.ToString : tasa = ntasa
        Preparar(titulo, lblMonto, lblDet, nexacto = 1, nfinal, npagado, nMontoActual, ndetalles, moneda, tasa, True, True, True)
        LblBanco.Text = "Banco emisor"
        LblTitular.Text = "Cédula titular"
    End Sub

    Protected Overrides Function Confirmar(ByVal montoLocal As Double) As Boolean
        If EnlaceVpos <> 1 Or montoLocal <= 0 Then Return True
        Dim pasarela As New Merchant_TheFactoryHka
        Dim respuesta As String = pasarela.Compra_TarjetaS(TipoTarjeta + 1, montoLocal, TxtTitular.Text, Pagos.LblPedidoNro.Text)
        If Strings.Left(respuesta, 3) = "201" Then
            Dim partes() As String = Split(respuesta, "|")
            If partes.Length > 1 AndAlso partes(1) <> "" Then TxtRef.Text = Strings.Left(partes(1), 20)
            Return True
        End If
        Return False
    End Function
End Class
