''' <summary>
''' The payment-entry dialog that the payment screen's methods share (card, cheque, mobile
''' payment, transfer, foreign currency, cash). The caller's method sets it up with Preparar:
''' the label on the payment screen that takes the amount, the label that takes the details
''' ("bank|reference|holder"), exact or mixed mode, and the rate when the amount is entered in
''' another currency. In exact mode the screen has already put the whole amount on the method,
''' so cancelling puts it back to zero; in mixed mode cancelling leaves the amount as it was.
''' </summary>
Public Class TpayComun
    Protected Destino As Label
    Protected DestinoDet As Label
    Protected Exacto As Boolean
    Protected Tasa As Double = 1
    Protected PideReferencia As Boolean
    Private Aceptado As Boolean

    Protected Sub Preparar(ByVal titulo As String, ByVal lblMonto As Label, ByVal lblDetalle As Label,
                           ByVal nexacto As Boolean, ByVal nfinal As Double, ByVal npagado As Double,
                           ByVal nMontoActual As Double, ByVal ndetalles As String, ByVal nmoneda As String,
                           ByVal ntasa As Double, ByVal conBanco As Boolean, ByVal conReferencia As Boolean, ByVal conTitular As Boolean)
        Text = titulo
        LblTitulo.Text = titulo
        Destino = lblMonto
        DestinoDet = lblDetalle
        Exacto = nexacto
        Aceptado = False
        Tasa = ntasa
        If Tasa <= 0 Then Tasa = 1
        If nmoneda = "" Then nmoneda = Mone.ToString
        LblMonedaPago.Text = nmoneda
        Dim falta As Double = nfinal - npagado + nMontoActual
        If Exacto Then falta = nfinal
        If falta < 0 Then falta = 0
        LblFalta.Text = My_Formati(falta / Tasa, decTot, 1)
        Dim propuesto As Double = falta
        If Not Exacto And nMontoActual > 0 Then propuesto = nMontoActual
        TxtMonto.Text = My_Formati(propuesto / Tasa, decTot, 0)
        ' In exact mode the whole amount goes on this method; only an entry in another currency
        ' may be typed, since it is rounded to that currency.
        TxtMonto.ReadOnly = Exacto And Tasa = 1
        Label3.Text = "Equivale en " & Mone.ToString
        Dim partes() As String = Split(ndetalles & "||", "|")
        TxtBanco.Text = partes(0) : TxtRef.Text = partes(1) : TxtTitular.Text = partes(2)
        LblBanco.Visible = conBanco : TxtBanco.Visible = conBanco
        LblRef.Visible = conReferencia : TxtRef.Visible = conReferencia
        LblTitular.Visible = conTitular : TxtTitular.Visible = conTitular
        PideReferencia = conReferencia
        CalcularEquivalente()
    End Sub

    ''' <summary>
    ''' Called once the amount is accepted, before the dialog closes; False keeps it open.
    ''' </summary>
    Protected Overridable Function Confirmar(ByVal montoLocal As Double) As Boolean
        Return True
    End Function

    Private Sub CalcularEquivalente()
        LblEquivale.Text = My_Formati(NumeroDe(TxtMonto.Text) * Tasa, decTot, 1)
    End Sub

    Private Sub TxtMonto_TextChanged(sender As Object, e As EventArgs) Handles TxtMonto.TextChanged
        CalcularEquivalente()
    End Sub

    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If Not IsNumeric(Reemplazardecimales(TxtMonto.Text)) Then
            MsgBox("¡Indique un monto válido!", MsgBoxStyle.Exclamation, Text)
            TxtMonto.Focus()
            Exit Sub
        End If
        Dim montoLocal As Double = My_Formati(NumeroDe(TxtMonto.Text) * Tasa, decTot, 0)
        If PideReferencia And montoLocal > 0 And TxtRef.Text.Trim = "" Then
            MsgBox("¡Indique la referencia del pago!", MsgBoxStyle.Exclamation, Text)
            TxtRef.Focus()
            Exit Sub
        End If
        If Not Confirmar(montoLocal) Then Exit Sub
        If Destino IsNot Nothing Then Destino.Text = My_Formati(montoLocal, decTot, 1)
        If DestinoDet IsNot Nothing Then DestinoDet.Text = TxtBanco.Text.Trim & "|" & TxtRef.Text.Trim & "|" & TxtTitular.Text.Trim
        Aceptado = True
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub

    Private Sub TpayComun_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Aceptado Then Exit Sub
        If Exacto Then
            If Destino IsNot Nothing Then Destino.Text = My_Formati(0, decTot, 1)
            If DestinoDet IsNot Nothing Then DestinoDet.Text = ""
        End If
    End Sub

    Private Sub TpayComun_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If TxtMonto.ReadOnly Then
            If TxtBanco.Visible Then TxtBanco.Focus() Else BtnAceptar.Focus()
        Else
            TxtMonto.SelectAll()
            TxtMonto.Focus()
        End If
    End Sub
End Class
