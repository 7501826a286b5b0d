''' <summary>
''' Confirms the amount of a method in mixed payment on the payment screen (Pagos): cash
''' (ilo 0) or a tax withholding (ilo 9, whose voucher number goes to the amount label's Tag).
''' </summary>
Public Class checkpaid
    Private DestinoRef As Label

    Friend Sub GetInfoPaid(ByVal nilo As Short, ByVal nmoneda As Byte, ByVal nexacto As Boolean, ByVal nref As String,
                           ByVal nmonto As Double, ByVal nmedio As String, ByVal ntasa As Double)
        Dim lblMonto As Label = Pagos.lblcash
        DestinoRef = Nothing
        If nilo = 9 Then lblMonto = Pagos.lblreteniva : DestinoRef = Pagos.lblreteniva
        Preparar(nmedio, lblMonto, Nothing, nexacto, NumeroDe(Pagos.lblfinal.Text), NumeroDe(Pagos.lblpagado.Text), nmonto, "|" & nref & "|", Mone.ToString, 1, False, nilo = 9, False)
        LblRef.Text = "Nro. Comprobante"
    End Sub

    Protected Overrides Function Confirmar(ByVal montoLocal As Double) As Boolean
        If DestinoRef IsNot Nothing Then DestinoRef.Tag = TxtRef.Text.Trim
        Return True
    End Function
End Class
