''' <summary>
''' A service line typed by hand: quantity, description and unit price. Opened by the sales
''' screen with Tag "v1" (a ticket that was not found, to be charged as a service for its
''' total), "Aceptar" puts the line on the sale as a generic service (code SERVICIO).
''' </summary>
Public Class ServicioCtrls
    Private Sub ServicioCtrls_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Dim cant As Double = NumeroDe(TxtCant.Text)
        Dim precio As Double = NumeroDe(TxtPrecio.Text)
        If cant <= 0 Then
            MsgBox("¡Cantidad Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Igual a Cero")
            TxtCant.Focus()
            Exit Sub
        End If
        If precio <= 0 Then
            MsgBox("¡El Precio de venta es Incorrecto!", MsgBoxStyle.Exclamation, "Precio Igual o menor que Cero (0)")
            TxtPrecio.Focus()
            Exit Sub
        End If
        If Txtdescribe.Text.Trim = "" Then Txtdescribe.Text = "PRODUCTOS VARIOS"
        If CStr(Me.Tag) = "v1" Then
            ' The same generic service the sales screen offers with F10, with this description,
            ' price and quantity.
            ventas.Limpiarctrls()
            ventas.lbltipe1.Text = "Servicios"
            ventas.txtsearch.Text = "SERVICIO" : ventas.LblCode.Text = "SERVICIO" : ventas.lblfind.Text = Strings.Left(Txtdescribe.Text.Trim.ToUpper, 60)
            ventas.lbldepartamento.Text = "Servicios" : ventas.lbltipounidad.Text = DevUniMedidaStr(0)
            ventas.LblIvaTipo.Text = DevTaxNameSTR(0)
            ventas.lblotracambia.Text = 0
            ventas.lblfindCmd.Text = 0 : ventas.lblfindDen.Text = 4 : ventas.lblfindexiste.Text = "~" : ventas.lblfindcosto.Text = 0
            ventas.ct1.Text = "" : ventas.ct1.Tag = "0" : ventas.ct2.Text = "" : ventas.ct2.Tag = "0" : ventas.ct3.Text = "" : ventas.ct3.Tag = "0"
            ventas.lbllitros.Text = 0 : ventas.lblgrados.Text = 0 : ventas.lblespecie.Text = ""
            ventas.TxtPrecio.Items.Clear()
            ventas.TxtPrecio.Text = CStr(precio)
            ventas.txtcant.Text = CStr(cant)
            ventas.EmularQuanty()
        End If
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Numeros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCant.KeyPress, TxtPrecio.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub
End Class
