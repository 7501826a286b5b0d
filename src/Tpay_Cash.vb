''' <summary>
''' Asks for a cash amount and leaves it in DFactureAnswerSTR as "amount|currency" for the
''' caller (an advance invoiced on reservation accounts). Cancelling leaves the answer empty.
''' </summary>
Public Class Tpay_Cash
    Private Moneda As String = ""

    Friend Sub SetInfoData(ByVal nmodo As Byte, ByVal ntitulo As String, ByVal ndoc As String, ByVal ncliente As String,
                           ByVal nmoneda As String, ByVal nmonto As Double, ByVal ndetalles As String,
                           ByVal nexacto As Boolean, ByVal npideMonto As Boolean, ByVal ntasa As Double)
        Moneda = nmoneda
        Preparar(ntitulo, Nothing, Nothing, nexacto, nmonto, 0, 0, ndetalles, nmoneda, 1, False, False, False)
        TxtMonto.ReadOnly = Not npideMonto
        Label1.Text = "Monto sugerido"
        Label3.Text = "Monto en " & nmoneda
    End Sub

    Protected Overrides Function Confirmar(ByVal montoLocal As Double) As Boolean
        If montoLocal <= 0 Then
            MsgBox("¡Indique un monto mayor a cero!", MsgBoxStyle.Exclamation, Text)
            Return False
        End If
        DFactureAnswerSTR.Length = 0
        DFactureAnswerSTR.Append(montoLocal & "|" & Moneda)
        Return True
    End Function
End Class
