''' <summary>
''' Cheque payment on the payment screen (Pagos): amount, bank, cheque number and holder.
''' </summary>
Public Class tpay_cheque
    ''' <summary>
    ''' nmoneda 0 main currency; nexacto 1 exact mode, 0 mixed.
    ''' </summary>
    Friend Sub SerieAccionesLocales(ByVal nmoneda As Byte, ByVal nexacto As Byte, ByVal nfinal As Double,
                                    ByVal npagado As Double, ByVal ndetalles As String)
        Dim actual As Double = 0
        If nexacto = 0 Then actual = NumeroDe(Pagos.lblcheque.Text)
        Preparar("Pago con Cheque", Pagos.lblcheque, Pagos.lbldet_cheques, nexacto = 1, nfinal, npagado, actual, ndetalles, Mone.ToString, 1, True, True, True)
        LblRef.Text = "Nro. de Cheque"
        LblTitular.Text = "Titular"
    End Sub
End Class
