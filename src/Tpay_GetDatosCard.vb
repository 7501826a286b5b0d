''' <summary>
''' Card data for a purchase (accion 0) or a void (accion 1) through the merchant gateway
''' (Merchant_TheFactoryHka). The gateway is an outside service whose address is the setting
''' "pasarelaN" (set in MerchantOtp). Its answer, or the program's error answer when it is not
''' there, is left in NMerchantParam in the gateway's pipe format ("201|ref|..." approved,
''' "199|..." refused).
''' </summary>
Public Class Tpay_GetDatosCard
    Private TipoTarjeta As Short
    Private Accion As Byte
    Private Monto As Double
    Private MerchantId As String = ""
    Private TerminalId As String = ""
    Private Orden As String = ""
    Private Pasarela As Byte

    Friend Sub PrepararEspacios(ByVal ntipoCard As Short, ByVal ncedula As String, ByVal nmonto As Double, ByVal naccion As Byte,
                                ByVal ntarjeta As String, ByVal nmerchant As String, ByVal nterminal As String,
                                ByVal nvence As String, ByVal nextra As String, ByVal norden As String, ByVal npasarela As Byte, ByVal nintentos As Integer)
        ' Kept so that BtnAceptar_Click can build the gateway request from what the caller passed
        ' in.
        TipoTarjeta = ntipoCard : Accion = naccion : Monto = nmonto
        MerchantId = nmerchant : TerminalId = nterminal : Orden = norden : Pasarela = npasarela
        Dim tipo As String = If(ntipoCard = 2, "Crédito", "Débito")
        LblOperacion.Text = If(naccion = 1, "Anulación Tarjeta " & tipo, "Compra con Tarjeta " & tipo)
        LblMonto.Text = My_Formati(nmonto, decTot, 1)
        TxtCedula.Text = ncedula : TxtTarjeta.Text = ntarjeta : TxtVence.Text = nvence
        TxtReferencia.Text = If(naccion = 1, norden, "")
        ' Only a purchase takes a card number and expiry; a void is sent with the reference
        ' instead.
        TxtTarjeta.Enabled = naccion = 0 : TxtVence.Enabled = naccion = 0
        ' The answer starts out as a refusal ("199"), so closing the dialog without accepting
        ' leaves the caller with "Operación cancelada".
        NMerchantParam.Length = 0
        NMerchantParam.Append(New Merchant_TheFactoryHka().PreparaErrAnswer(199, "Operación cancelada"))
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        ' A purchase needs at least 12 characters of card number and 4 of expiry; a void skips
        ' this check.
        If Accion = 0 And (TxtTarjeta.Text.Trim.Length < 12 Or TxtVence.Text.Trim.Length < 4) Then
            MsgBox("¡Indique el número y el vencimiento de la tarjeta!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim q As Char = Chr(34)
        ' In this JSON, tipoTarjeta is sent as a bare number and monto as a quoted string. The
        ' referencia is the typed reference for a void and the order number for a purchase.
        Dim cuerpo As String = "{" & q & "operacion" & q & ":" & q & If(Accion = 1, "anulacion", "compra") & q &
            "," & q & "merchantId" & q & ":" & q & MerchantId & q & "," & q & "terminalId" & q & ":" & q & TerminalId & q &
            "," & q & "tipoTarjeta" & q & ":" & TipoTarjeta & "," & q & "monto" & q & ":" & q & PrepararMontosDBLparaDB(Monto) & q &
            "," & q & "cedula" & q & ":" & q & TxtCedula.Text.Trim & q & "," & q & "tarjeta" & q & ":" & q & TxtTarjeta.Text.Trim & q &
            "," & q & "vence" & q & ":" & q & TxtVence.Text.Trim & q & "," & q & "referencia" & q & ":" & q & If(Accion = 1, TxtReferencia.Text.Trim, Orden) & q & "}"
        Dim detalle As String = ""
        ' The setting name is "pasarela" followed by the gateway number; for example, Pasarela 2
        ' reads "pasarela2".
        Dim respuesta As String = ServicioEnviar(ServicioUrlLeer("pasarela" & Pasarela), cuerpo, "application/json", detalle)
        NMerchantParam.Length = 0
        If respuesta Is Nothing Then
            NMerchantParam.Append(New Merchant_TheFactoryHka().PreparaErrAnswer(199, "Sin comunicación con la pasarela"))
            MsgBox("¡No hay comunicación con la pasarela de pagos!" & vbCrLf & detalle, MsgBoxStyle.Exclamation, Text)
        Else
            NMerchantParam.Append(respuesta.Trim)
            If Strings.Left(respuesta.Trim, 3) <> "201" Then
                ' The added pipes make sure partes(3) exists. For example, "199|x" gives partes(3)
                ' = "".
                Dim partes() As String = Split(respuesta & "||||", "|")
                MsgBox("¡Operación rechazada! " & partes(3), MsgBoxStyle.Exclamation, Text)
            End If
        End If
        ' The result is OK even after a refusal or a failed connection, so the caller must check
        ' for the "201" prefix in NMerchantParam.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Cancelling keeps the preset "199" answer.
    ''' </summary>
    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
