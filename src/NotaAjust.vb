''' <summary>
''' Credit note by adjustment on Emisiones: a line of the amount and tax chosen goes into the
''' note (Db2) of the invoice shown. The amount may not pass the sale total less the notes
''' already made (Label5 and Label8).
''' </summary>
Public Class NotaAjust
    Friend Sub nuevo()
        TxtMonto.Text = ""
        TxtConcepto.Text = "Ajuste de precio"
        lfact.Text = "" : lblpedido.Text = ""
        Label5.Text = "0" : Label8.Text = "0"
    End Sub

    Private Sub NotaAjust_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtMonto.Focus()
    End Sub

    Private Sub BtnAplicar_Click(sender As Object, e As EventArgs) Handles BtnAplicar.Click
        Dim monto As Double = NumeroDe(TxtMonto.Text)
        Dim maximo As Double = NumeroDe(Label5.Text) - NumeroDe(Label8.Text)
        If monto <= 0 Then
            MsgBox("¡Indique el monto del ajuste!", MsgBoxStyle.Exclamation, Text)
            TxtMonto.Focus()
            Exit Sub
        End If
        If monto > maximo Then
            MsgBox("¡El ajuste no puede superar " & My_Formati(maximo, decTot, 1) & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        If cmbiva.Text = "" Then
            MsgBox("¡Seleccione el impuesto del ajuste!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim tasa As Double = DevTaxNowValorDbl(cmbiva.Text)
        ' An adjustment line: one unit at the amount, with the tax chosen and no cost.
        Emisiones.Db2.Rows.Add(1, "AJUSTE", Strings.Left(TxtConcepto.Text, 100), My_Formati(monto, decTot, 0), My_Formati(monto, decTot, 0),
                               cmbiva.Text, DevUniMedidaStr(0), "", 0, 0, "", "", "", "", "", "", "", tasa)
        Emisiones.AutosumaNotaCredito()
        Emisiones.AutosumaEmisiones()
        Emisiones.PrepararParametrosDevol(Emisiones.lcondicion.Text)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
