''' <summary>
''' Events of the payment screen: the payment-method buttons and their quick-access menu, exact or
''' multiple payment, cash or credit sale and its days, discount, service and tip, and the
''' customer and invoice fields.
''' </summary>
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

#Region "Medios de pago"

    Private Sub btncash_Click(sender As Object, e As EventArgs) Handles btncash.Click
        InformarPago(0)
    End Sub

    Private Sub btndebit_Click(sender As Object, e As EventArgs) Handles btndebit.Click
        InformarPago(1)
    End Sub

    Private Sub btnvisa_Click(sender As Object, e As EventArgs) Handles btnvisa.Click
        InformarPago(2)
    End Sub

    ''' <summary>
    ''' A quick-access menu item presses its method's button on the payments tab; a method the
    ''' profile disabled stays unavailable.
    ''' </summary>
    Private Sub MedioRapido(ByVal boton As Button)
        tabformasp.SelectTab(TabPage3)
        If boton.Enabled And boton.Visible Then boton.PerformClick()
    End Sub

    Private Sub mnumedio1_Click(sender As Object, e As EventArgs) Handles mnumedio1.Click
        MedioRapido(btncash)
    End Sub
    Private Sub mnumedio2_Click(sender As Object, e As EventArgs) Handles mnumedio2.Click
        MedioRapido(btndebit)
    End Sub
    Private Sub mnumedio3_Click(sender As Object, e As EventArgs) Handles mnumedio3.Click
        MedioRapido(btnvisa)
    End Sub
    Private Sub mnumedio4_Click(sender As Object, e As EventArgs) Handles mnumedio4.Click
        MedioRapido(btnothers)
    End Sub
    Private Sub mnumedio5_Click(sender As Object, e As EventArgs) Handles mnumedio5.Click
        MedioRapido(btnespecial)
    End Sub
    Private Sub mnumedio6_Click(sender As Object, e As EventArgs) Handles mnumedio6.Click
        MedioRapido(btncheque)
    End Sub
    Private Sub mnumedio7_Click(sender As Object, e As EventArgs) Handles mnumedio7.Click
        MedioRapido(btnsaldo)
    End Sub
    Private Sub mnumedio8_Click(sender As Object, e As EventArgs) Handles mnumedio8.Click
        MedioRapido(btnrettax)
    End Sub
    Private Sub mnumedio9_Click(sender As Object, e As EventArgs) Handles mnumedio9.Click
        MedioRapido(btnpmovil)
    End Sub
    Private Sub mnumedio10_Click(sender As Object, e As EventArgs) Handles mnumedio10.Click
        MedioRapido(btninternacional)
    End Sub
    Private Sub mnumedio11_Click(sender As Object, e As EventArgs) Handles mnumedio11.Click
        ' Credit is a sale of its own, chosen on the credit tab.
        tabformasp.SelectTab(TabPage4)
    End Sub

    ''' <summary>
    ''' Changing between one exact payment and several payments starts the payments again, once
    ''' the window is on screen (its designer code checks one of them before any amount is set).
    ''' </summary>
    Private Sub ReiniciarPagos()
        If Not Visible Then Exit Sub
        ClearPagos()
        ClearParametros()
        CheckIGTF()
        SumaPagos()
    End Sub

    Private Sub rbexacto_CheckedChanged(sender As Object, e As EventArgs) Handles rbexacto.CheckedChanged
        If rbexacto.Checked Then ReiniciarPagos()
    End Sub

    Private Sub rbmultiple_CheckedChanged(sender As Object, e As EventArgs) Handles rbmultiple.CheckedChanged
        If rbmultiple.Checked Then ReiniciarPagos()
    End Sub

    Private Sub AlternarPagoExactoPagoMultipleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlternarPagoExactoPagoMultipleToolStripMenuItem.Click
        If rbexacto.Checked Then rbmultiple.Checked = True Else rbexacto.Checked = True
    End Sub

#End Region

#Region "Contado y crédito"

    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        If lbltipodevenTa.Text = "Venta de Contado" Then Exit Sub
        lbltipodevenTa.Text = "Venta de Contado"
        ReiniciarPagos()
    End Sub

    ''' <summary>
    ''' A credit sale needs a customer whose available credit covers the total.
    ''' </summary>
    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        If Val(lblidcl.Text) = 0 Then
            MsgBox("¡Debe existir un cliente con un limite de credito asignado!", vbExclamation, "Clientes")
            tabformasp.SelectTab(TabPage3)
            Exit Sub
        End If
        If IlimiteCredit > 0 And NumeroDe(txtlimite.Text) < NumeroDe(lblfinal.Text) Then
            MsgBox("¡El total supera el limite de credito!", vbExclamation, "Clientes")
            tabformasp.SelectTab(TabPage3)
            Exit Sub
        End If
        lbltipodevenTa.Text = "Venta a Crédito"
        SumaPagos()
        Nu1.Focus()
    End Sub

    ''' <summary>
    ''' Days of credit chosen at once: the due date follows from the issue date.
    ''' </summary>
    Private Sub DiasCredito(ByVal dias As Integer)
        Nu1.Value = dias
        If IsDate(lblfechae.Text) Then lblfechavence.Text = Format(CDate(lblfechae.Text).AddDays(dias), "dd/MM/yyyy")
    End Sub

    Private Sub r2_CheckedChanged(sender As Object, e As EventArgs) Handles r2.CheckedChanged
        If r2.Checked Then DiasCredito(15)
    End Sub
    Private Sub r3_CheckedChanged(sender As Object, e As EventArgs) Handles r3.CheckedChanged
        If r3.Checked Then DiasCredito(30)
    End Sub
    Private Sub r4_CheckedChanged(sender As Object, e As EventArgs) Handles r4.CheckedChanged
        If r4.Checked Then DiasCredito(45)
    End Sub
    Private Sub r5_CheckedChanged(sender As Object, e As EventArgs) Handles r5.CheckedChanged
        If r5.Checked Then DiasCredito(60)
    End Sub

#End Region

#Region "Descuento, servicio y propina"

    Private Function SinPagosHechos() As Boolean
        If NumeroDe(lblpagado.Text) > 0 Then
            MsgBox("¡Para aplicar esta función no puede tener Pagos registrados!", MsgBoxStyle.Exclamation, "No valido en el estado actual")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The totals come again from the screen that opened this one, after it recalculated.
    ''' </summary>
    Private Sub TotalesDesdeOrigen()
        IClonInf()
        ReiniciarPagos()
    End Sub

    Private Sub btndescuento_Click(sender As Object, e As EventArgs) Handles btndescuento.Click
        If Not SinPagosHechos() Then Exit Sub
        Dim porc As Double = PedirDescuento(btndescuento.Text, NumeroDe(lblprd.Text), "Descuento en pago " & lbltotalreal.Text)
        If porc < 0 Then Exit Sub
        If Val(lblllamada.Text) = 1 Then
            AdminProceso.lblprd.Text = porc
            AdminProceso.SumarCuentas()
        Else
            ventas.PonerPorcentaje(ventas.lblmidesc, porc)
        End If
        TotalesDesdeOrigen()
    End Sub

    Private Sub btnservicio_Click(sender As Object, e As EventArgs) Handles btnservicio.Click
        If Val(lblllamada.Text) = 1 Then
            MsgBox("¡No aplica recargo por servicio en esta cuenta!", MsgBoxStyle.Information, btnservicio.Text)
            Exit Sub
        End If
        If Not SinPagosHechos() Then Exit Sub
        Dim porc As Double = PedirPorcentaje(btnservicio.Text, NumeroDe(ventas.lblmiserv.Text), 0)
        If porc < 0 Then Exit Sub
        ventas.PonerPorcentaje(ventas.lblmiserv, porc)
        TotalesDesdeOrigen()
    End Sub

    ''' <summary>
    ''' The tip is added to the amount to pay but stays out of the fiscal document.
    ''' </summary>
    Private Sub btnpropina_Click(sender As Object, e As EventArgs) Handles btnpropina.Click
        If lbltipodevenTa.Text <> "Venta de Contado" Then
            MsgBox("¡Función Disponible solo en pagos de Contado", vbExclamation, "No Disponible")
            Exit Sub
        End If
        If Not SinPagosHechos() Then Exit Sub
        MsgBox("Las propinas no aparecerán en el documento fiscal", vbInformation, "Acumulado de propinas del día")
        Dim resp As String = InputBox("Propina en " & Mone.ToString, "Propina x Venta", CStr(NumeroDe(LblPropinaMain.Text)))
        If resp = "" Then Exit Sub
        Dim propina As Double = NumeroDe(resp)
        If propina < 0 Then Exit Sub
        LblPropinaA.Text = My_Formati(propina, decTot, 1)
        LblPropinaB.Text = My_Formati(0, decTot, 1)
        LblPropinaMain.Text = My_Formati(propina, decTot, 1)
        IClonInf()
        SumaPagos()
    End Sub

#End Region

#Region "Cliente y documento"

    Private Sub btnmoredata_Click(sender As Object, e As EventArgs) Handles btnmoredata.Click
        ' The customer's identification, taxpayer and legal data, and its extra data, are kept in
        ' its record; the screen then reloads the customer.
        If txtrifcaja.Text = "" Or txtnombrecaja.Text = "" Then
            MsgBox("¡Indique el " & IDpais.ToString & " y el nombre del cliente!", MsgBoxStyle.Exclamation, btnmoredata.Text)
            Exit Sub
        End If
        Dim lista As New Prod_listados
        ClienteSet.PreparoEntorno(1, txtrifcaja.Text, CInt(Val(lblidcl.Text)), txtnombrecaja.Text, txtdircaja.Text, txttelcaja.Text, txtemail.Text,
                                  lista.DevIdentificaINT(cmbidentifica.Text), lista.DevContribuyeINT(cmbcontribuye.Text), lista.DevjuridicoINT(cmbjuridica.Text), lblextradatos.Text)
        ClienteSet.ShowDialog()
        BuscarClienteAqui(txtrifcaja.Text, 1)
    End Sub

    Private Sub cmbcontribuye_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontribuye.KeyPress
        ' Chosen from the list, not typed.
        If e.KeyChar = vbCr Then
            If btnmoredata.Enabled Then btnmoredata.Focus() Else cmbvende.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmbcontrol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontrol.KeyPress
        ' The control number takes digits and '-' only.
        If e.KeyChar = "'" Then e.KeyChar = ""
        Select Case e.KeyChar
            Case "0" To "9", "-", Chr(8), Chr(13)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then Button1.Focus()
    End Sub

    Private Sub cmbvende_GotFocus(sender As Object, e As EventArgs) Handles cmbvende.GotFocus
        If cmbvende.Items.Count = 0 Then LlenarMesoneros()
    End Sub

    Private Sub cmbvende_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbvende.KeyPress
        ' The waiter is picked from the list, not typed.
        If e.KeyChar = vbCr Then
            If cmbcontrol.Enabled Then cmbcontrol.Focus() Else Button1.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtnombrecaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnombrecaja.KeyPress
        If e.KeyChar = "'" Or e.KeyChar = "|" Then e.KeyChar = ""
        If e.KeyChar = vbCr Then txtdircaja.Focus()
    End Sub

    Private Sub txtdircaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdircaja.KeyPress
        If e.KeyChar = "'" Or e.KeyChar = "|" Then e.KeyChar = ""
        If e.KeyChar = vbCr Then txttelcaja.Focus()
    End Sub

    Private Sub txttelcaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttelcaja.KeyPress
        ' A phone number: digits and the signs used to write one.
        Select Case e.KeyChar
            Case "0" To "9", "-", "+", "(", ")", " ", vbBack, vbCr
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then txtemail.Focus()
    End Sub

    Private Sub txtemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemail.KeyPress
        If e.KeyChar = "'" Or e.KeyChar = "|" Or e.KeyChar = " " Then e.KeyChar = ""
        If e.KeyChar = vbCr Then Button1.Focus()
    End Sub

    Private Sub FacturadoManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturadoManualmenteToolStripMenuItem.Click
        FacturarLegal(1)
    End Sub

    ''' <summary>
    ''' Marks that the sale is to be issued as a delivery note (NTE) instead of an invoice.
    ''' </summary>
    Private Sub mnuntesi_Click(sender As Object, e As EventArgs) Handles mnuntesi.Click
        mnuntesi.Checked = Not mnuntesi.Checked
        If mnuntesi.Checked Then
            lblinforma.Text = "Se emitirá Nota de Entrega en " & lblmonedaNTE.Text
        Else
            lblinforma.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A file that goes with the digital invoice.
    ''' </summary>
    Private Sub tladjuntar_Click(sender As Object, e As EventArgs) Handles tladjuntar.Click
        Using dialogo As New OpenFileDialog
            dialogo.Title = "Adjuntar archivo a la factura"
            If dialogo.ShowDialog() = DialogResult.OK Then
                lbladjuntar.Text = dialogo.FileName
                lblinforma.Text = "Adjunto: " & IO.Path.GetFileName(dialogo.FileName)
            End If
        End Using
    End Sub

#End Region

End Class
