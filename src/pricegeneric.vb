''' <summary>
''' Price (and description) of the generic item the sales screen puts up with F10 or "Agregar
''' producto genérico": "Aceptar" writes them to the sale's item (ventas.TxtPrecio and lblfind);
''' "Cancelar" drops the item.
''' </summary>
Public Class pricegeneric
    Private Sub pricegeneric_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub pricegeneric_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtDescribe.Text = ventas.lblfind.Text
        TxtPrecio.Text = ""
        TxtPrecio.Focus()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Dim precio As Double = NumeroDe(TxtPrecio.Text)
        If precio <= 0 Then
            MsgBox("¡El Precio de venta es Incorrecto!", MsgBoxStyle.Exclamation, "Precio Igual o menor que Cero (0)")
            TxtPrecio.Focus()
            Exit Sub
        End If
        If TxtDescribe.Text.Trim <> "" Then ventas.lblfind.Text = Strings.Left(TxtDescribe.Text.Trim.ToUpper, 60)
        ventas.TxtPrecio.Items.Clear()
        ventas.TxtPrecio.Text = CStr(precio)
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        ventas.Limpiarctrls()
        Me.Close()
    End Sub

    Private Sub TxtPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrecio.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            btnaceptar.PerformClick()
        End If
    End Sub
End Class
