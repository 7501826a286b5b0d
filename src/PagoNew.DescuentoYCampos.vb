''' <summary>
''' Events of the payment window: discount and service surcharge of the sale, the customer
''' search box, the waiter and remarks fields, manual invoicing and the attached file.
''' </summary>
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A discount or surcharge changes the total, so it is refused once payments are listed.
    ''' </summary>
    Private Function SinPagosRegistrados() As Boolean
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Para aplicar esta función no puede tener Pagos registrados!", MsgBoxStyle.Exclamation, "No valido en el estado actual")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Totals brought again from the screen that opened the payment, after it recalculated.
    ''' </summary>
    Private Sub RecalcularDesdeOrigen()
        IClonInf()
        SumaPagos()
    End Sub

    Private Sub BtnDescuento_Click(sender As Object, e As EventArgs) Handles BtnDescuento.Click
        If Not SinPagosRegistrados() Then Exit Sub
        Dim porc As Double = PedirDescuento(BtnDescuento.Text, NumeroDe(lblprd.Text), "Descuento " & LblPedidoE.Text)
        If porc < 0 Then Exit Sub
        If Val(lblllamada.Text) = 1 Then
            Facturador.lblprd.Text = porc
            Facturador.AutoSumaFac()
        Else
            ventas.PonerPorcentaje(ventas.lblmidesc, porc)
        End If
        RecalcularDesdeOrigen()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The service surcharge belongs to the sales screen; hotel bills carry none.
        If Val(lblllamada.Text) = 1 Then
            MsgBox("¡No aplica recargo por servicio en esta cuenta!", MsgBoxStyle.Information, "Recargo")
            Exit Sub
        End If
        If Not SinPagosRegistrados() Then Exit Sub
        Dim porc As Double = PedirPorcentaje(Button3.Text, NumeroDe(ventas.lblmiserv.Text), 0)
        If porc < 0 Then Exit Sub
        ventas.PonerPorcentaje(ventas.lblmiserv, porc)
        RecalcularDesdeOrigen()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    Private Sub FacturadoManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturadoManualmenteToolStripMenuItem.Click
        FacturarLegal(1)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Runs while the customer is inactive: the status blinks.
        If LblStatus.ForeColor = Color.Red Then LblStatus.ForeColor = Color.Black Else LblStatus.ForeColor = Color.Red
    End Sub

    Private Sub TxtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearch.KeyPress
        If e.KeyChar = "'" Or e.KeyChar = "|" Then e.KeyChar = ""
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtSEarchKeyPressRemote()
        End If
    End Sub

    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        ' Emptying the search box lets go of the customer it had loaded.
        If Not TxtSearch.Focused Or BloqueoClienteCambiar Then Exit Sub
        If TxtSearch.Text = "" And Val(lblidcl.Text) <> 0 Then
            LImpiarCliente()
            TxtSearch.Tag = ""
            SumaPagos()
        End If
    End Sub

    Private Sub cmbvende_GotFocus(sender As Object, e As EventArgs) Handles cmbvende.GotFocus
        If cmbvende.Items.Count = 0 Then LlenarMesoneros()
    End Sub

    Private Sub cmbvende_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbvende.KeyPress
        ' The waiter is picked from the list, not typed.
        If e.KeyChar = vbCr Then
            txtotrosmsg.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtotrosmsg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtotrosmsg.KeyPress
        If e.KeyChar = "'" Or e.KeyChar = "|" Then e.KeyChar = ""
        If e.KeyChar = vbCr Then
            e.Handled = True
            Button1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A file that goes with the digital invoice (lbladjuntar is passed on when invoicing).
    ''' </summary>
    Private Sub tladjuntar_Click(sender As Object, e As EventArgs) Handles tladjuntar.Click
        If Not UsingDigInvoice Then
            MsgBox("¡Solo disponible con Facturación Digital!", MsgBoxStyle.Information, "Adjuntar archivo")
            Exit Sub
        End If
        Using dialogo As New OpenFileDialog
            dialogo.Title = "Adjuntar archivo a la factura"
            If dialogo.ShowDialog() = DialogResult.OK Then
                lbladjuntar.Text = dialogo.FileName
                tpl1.SetToolTip(LblPedidoE, "Adjunto: " & IO.Path.GetFileName(dialogo.FileName))
                lblpgo.Text = "Adjunto: " & IO.Path.GetFileName(dialogo.FileName)
            End If
        End Using
    End Sub

End Class
