' Keeps a service's two sale prices and their markup percentages over the cost in lblCostoOtrMoney
' consistent, and shows the prices converted to another currency. The tax rate in txteiva1 is
' applied when YesIva is set. CalculoPreciosVenta runs from the four price and percentage boxes
' only while the user is typing in them. When it writes into the other boxes, their TextChanged
' handlers see no focus and exit, so it does not re-enter itself. Key handlers filter numeric
' input and pass focus on Enter along fixed chains. CalcularVmonedas and Lomuestraaqui refresh the
' converted labels and the with-tax or without-tax tooltips.
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    Private Sub CalculoPreciosVenta()
        ' Recalculates only in edit mode, with a code and a positive numeric cost. A cost of 0 or
        ' a non-numeric label leaves every price and percentage box untouched.
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If IsNumeric(lblCostoOtrMoney.Text) = False Then Exit Sub
        If CDbl(lblCostoOtrMoney.Text) <= 0 Then Exit Sub
        ' Stays 0 when YesIva is off, so the factor built from it below is 1.0000 and prices carry
        ' no tax.
        Dim imporiva As Double = 0
        If YesIva = True Then
            imporiva = CDbl(txteiva1.Text)
        End If
        llenarceldasIva()
        'DEBE LLAMAR AL PROCEDIMIENTO IVA, PARA SABER SI SE CALCULA POR PORCENTAJE PARA LOCAL Y EXTERIOR
        If txtprecio1.ReadOnly = True And txtpr1.ReadOnly = False Then
            txtpr1.Text = Reemplazardecimales(txtpr1.Text)
            If IsNumeric(txtpr1.Text) = False Then
                ' Non-numeric input is reset to 0 before the CDbl calls below, which would
                ' otherwise throw on it.
                txtpr1.Text = 0
                txtprecio1.Text = 0
                lblpreciop1.Text = 0
            End If
            ' The cost and the percentage go to DevPrecioVal with "+", and the result is
            ' multiplied by the tax factor. With a rate of 16, a DevPrecioVal result of 100 gives
            ' 116. The percentage of a zero or negative line blanks its price to 0.
            If CDbl(txtpr1.Text) > 0 Then
                ' The tax factor is 1 + rate/100 for rates from 0 to 99.99. For example, 16 gives
                ' "16.00" or "16,00", Val reads "1.1600" with the separator removed, 1.16. Val
                ' always takes "." as the decimal point, whatever the locale.
                txtprecio1.Text = My_Formati(DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr1.Text), "+"c) * Val("1." & Replace(Replace(Format(imporiva, "00.00"), ",", ""), ".", "")), decTot, 0)
                ' The converted label is derived from the price just written, using the exchange
                ' value of the currency selected in cmbmonedappal.
                lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(cmbmonedappal.Text)), decTot, 0)
            Else
                txtprecio1.Text = 0
            End If
            txtpr2.Text = Reemplazardecimales(txtpr2.Text)
            If IsNumeric(txtpr2.Text) = False Then
                txtpr2.Text = 0
                txtprecio2.Text = 0
                lblpreciop2.Text = 0
            End If
            If CDbl(txtpr2.Text) > 0 Then
                ' Same steps as price 1, applied to the second percentage.
                txtprecio2.Text = My_Formati(DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr2.Text), "+"c) * Val("1." & Replace(Replace(Format(imporiva, "00.00"), ",", ""), ".", "")), decTot, 0)
                lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio2.Text), DevMonedaValorcambioInternaDBL(cmbmonedappal.Text)), decTot, 0)
            Else
                txtprecio2.Text = 0
            End If
        Else
            'AQUI CALCULAR PORCIENTO
            txtprecio1.Text = Reemplazardecimales(txtprecio1.Text)
            If IsNumeric(txtprecio1.Text) = False Then
                txtprecio1.Text = 0
                txtpr1.Text = 0
                lblpreciop1.Text = 0
            End If
            ' The converted label is refreshed before the positive check, so a price of 0 shows a
            ' converted 0.
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(cmbmonedappal.Text)), decTot, 1)
            If CDbl(txtprecio1.Text) > 0 Then
                ' Dividing by the tax factor removes the tax before the percentage is derived.
                ' With a price of 116 and a rate of 16, nprice is 100, and DevPorcent then
                ' compares 100 with the cost.
                Dim nprice As Double = CDbl(txtprecio1.Text) / Val("1." & Replace(Replace(Format(imporiva, "00.00"), ",", ""), ".", ""))
                txtpr1.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), nprice)
            Else
                txtpr1.Text = 0
            End If
            txtprecio2.Text = Reemplazardecimales(txtprecio2.Text)
            If IsNumeric(txtprecio2.Text) = False Then
                txtprecio2.Text = 0
                txtpr2.Text = 0
                lblpreciop2.Text = 0
            End If
            lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio2.Text), DevMonedaValorcambioInternaDBL(cmbmonedappal.Text)), decTot, 1)
            If CDbl(txtprecio2.Text) > 0 Then
                ' Mirrors price 1: tax is removed from price 2 before its percentage is derived.
                Dim nprice2 As Double = CDbl(txtprecio2.Text) / Val("1." & Replace(Replace(Format(imporiva, "00.00"), ",", ""), ".", ""))
                txtpr2.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), nprice2)
            Else
                txtpr2.Text = 0
            End If
        End If
    End Sub

    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Search works only outside edit mode, on Enter.
        If cmdsalvar.Enabled = False Then
            If e.KeyChar = Chr(13) Then
                ' Apostrophes, slashes and backslashes are stripped, and periods become commas,
                ' before the trimmed text is passed to FindServicio.
                txtsearch.Text = Replace(Replace(Replace(Replace(txtsearch.Text, "'", ""), "/", ""), "\", ""), ".", ",")
                FindServicio(Trim(txtsearch.Text))
            End If
        End If
    End Sub

    Private Sub txtprecio1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio1.KeyPress
        ' A typed period or comma is replaced by the character whose code Cambiadecimales returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case (e.KeyChar)
            ' Only backspace, Enter, the two separators and digits pass. Any other key is set to
            ' Nothing, so it is dropped.
            Case Chr(8), Chr(13), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = Nothing 'Caracter invalido
        End Select
        ' On Enter, focus moves to the second price. The chain runs txtprecio1, txtprecio2,
        ' cmbiva, cmbimpresion, cmbambito, then the toolbar.
        If e.KeyChar = Chr(13) Then
            txtprecio2.Focus()
        End If
    End Sub

    Private Sub txtprecio1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtprecio1.TextChanged
        ' The focus check limits recalculation to user typing and stops the writes made by
        ' CalculoPreciosVenta from re-triggering it.
        If txtprecio1.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub
    Private Sub txtpr1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case (e.KeyChar)
            Case Chr(8), Chr(13), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = Nothing 'Caracter invalido
        End Select
        If e.KeyChar = Chr(13) Then
            txtpr2.Focus()
        End If
    End Sub

    Private Sub txtpr1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub txtpr1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr1.GotFocus
        ' Selects the whole value on entry, so typing replaces it instead of appending.
        If txtpr1.Text <> "" Then
            txtpr1.SelectionStart = 0
            txtpr1.SelectionLength = txtpr1.Text.Length
        End If
    End Sub

    Private Sub txtprecio2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case (e.KeyChar)
            Case Chr(8), Chr(13), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = Nothing 'Caracter invalido
        End Select
        ' Enter on the second price skips to the tax combo.
        If e.KeyChar = Chr(13) Then
            cmbiva.Focus()
        End If
    End Sub
    Private Sub txtprecio2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtprecio2.TextChanged
        If txtprecio2.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub
    Private Sub txtpr2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.GotFocus
        If txtpr2.Text <> "" Then
            txtpr2.SelectionStart = 0
            txtpr2.SelectionLength = txtpr2.Text.Length
        End If
    End Sub
    Private Sub txtpr2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpr2.TextChanged
        If txtpr2.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub
    ''' <summary>
    ''' The percentage boxes follow the same filter as the price boxes, and Enter here also leads to
    ''' cmbiva.
    ''' </summary>
    Private Sub txtpr2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case (e.KeyChar)
            Case Chr(8), Chr(13), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = Nothing 'Caracter invalido
        End Select
        If e.KeyChar = Chr(13) Then
            cmbiva.Focus()
        End If
    End Sub


    Private Function DevPorcentGeneral(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        ' Returns aMonto as a percentage of basecAL, kept to two decimals through Format "00.00".
        ' With 200 and 250 the result is 125. With 200 and 5 the string is "02.50", which becomes
        ' 2.5. A zero or negative argument returns 0.
        If basecAL > 0 And aMonto > 0 Then
            DevPorcentGeneral = Format(aMonto / basecAL * 100, "00.00")
        Else
            DevPorcentGeneral = 0
        End If
    End Function
    Private Sub btnrevisar_Click(sender As System.Object, e As System.EventArgs) Handles btnrevisar.Click
        ' The toolbar buttons call PerformClick on menu items, so the menu items' own Click
        ' handlers do the work.
        ModificarYAgregarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Showhelp1("inv_servicios", "")
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    Public Sub PreparaCostos()
        If IsNumeric(lblCostoOtrMoney.Text) = False Then Exit Sub
        ' An empty or non-numeric invoice cost falls back to the general cost, and missing
        ' percentages become 0.
        If IsNumeric(txtcostfact.Text) = False Then txtcostfact.Text = lblCostoOtrMoney.Text
        If IsNumeric(txtprcosto1.Text) = False Then
            txtprcosto1.Text = 0
            lblprcosto1.Text = 0
        End If
        If IsNumeric(txtprcosto2.Text) = False Then
            txtprcosto2.Text = 0
            lblprcosto2.Text = 0
        End If
        ' Labels are filled only when the invoice cost is below the general cost; otherwise they
        ' keep their previous text. Each percentage is formatted to two decimals first. An invoice
        ' cost of 80 at 10 gives 80 × 10.00 / 100 = 8.
        If CDbl(txtcostfact.Text) < CDbl(lblCostoOtrMoney.Text) Then
            lblprcosto1.Text = My_Formati((CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto1.Text), "00.00"))) / CDbl(100), decTot, 0)
            lblprcosto2.Text = My_Formati((CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto2.Text), "00.00"))) / CDbl(100), decTot, 0)
        End If
    End Sub

    Private Sub txtdepartamento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdepartamento.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcostfact.Focus()
        End If
    End Sub

    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click
        EliminarProductoToolStripMenuItem.PerformClick()
    End Sub
    Private Sub cmbiva_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbiva.KeyPress
        Select Case (e.KeyChar)
            Case Chr(13)
            Case Else
                e.KeyChar = Nothing 'Caracter invalido
        End Select
        ' cmbiva accepts no typed text. Only Enter gets through, and it moves focus to
        ' cmbimpresion.
        If e.KeyChar = Chr(13) Then cmbimpresion.Focus()
    End Sub

    Public Sub Lomuestraaqui(ByVal ilo As Integer)
        Dim s As String = ""
        Dim ii As Double = 0
        Dim pp As Double = 0
        Dim tex As String = ""
        Dim l As New Label
        ' Any ilo other than 1 or 2 leaves pp at 0, so no tooltip is set below.
        If ilo = 1 Then
            If IsNumeric(lblpreciop1.Text) Then pp = CDbl(lblpreciop1.Text)
            l = lblpreciop1
        ElseIf ilo = 2 Then
            If IsNumeric(lblpreciop2.Text) Then pp = CDbl(lblpreciop2.Text)
            l = lblpreciop2
        End If
        ' The tooltip shows the opposite tax view of the displayed price. With YesIva the price
        ' includes tax, so the tax is divided out: 116 at a rate of 16 shows 100. Without YesIva
        ' the tax is multiplied in.
        If YesIva = True Then
            tex = " Precio de Venta sin " & IVApais.ToString
            ii = CDbl(My_Formati(pp / Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), decTot, 0))
            s = Mone.ToString & " " & ii
        Else
            tex = " Precio de Venta con " & IVApais.ToString
            ii = CDbl(My_Formati(pp * Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), decTot, 0))
            s = Mone.ToString & " " & ii

        End If
        ' Title and icon are set on the shared tpl1 after SetToolTip, so they apply to whichever
        ' label the tooltip shows on.
        If pp > 0 Then
            tpl1.SetToolTip(l, s)
            tpl1.ToolTipTitle = tex
            tpl1.ToolTipIcon = ToolTipIcon.Info
        End If
    End Sub

    Public Sub CalcularVmonedas()
        Dim idx As Integer = DevMonedaID(cmbmonedappal.Text)
        Dim ftransaccion As String = Mone.ToString
        Dim costodelproveedor As String = Mone.ToString
        ' Every currency label gets either the selected currency string or Mone.
        ftransaccion = DevMonedaSTR(idx)
        lblenfact.Text = ftransaccion
        Label57.Text = ftransaccion
        lblcfor.Text = Mone.ToString
        Label112.Text = Mone.ToString
        Label73.Text = ftransaccion
        Label75.Text = ftransaccion

        Label118.Text = ftransaccion
        Label100.Text = Mone.ToString
        Label99.Text = Mone.ToString
        'PRECIOS DEL ARTICULO
        Dim pprecio1d As Double, pprecio2d As Double, PCostofact As Double, pcostogral As Double
        Dim baseCambio As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(idx))
        ' lblvtasalocal is converted without a numeric check, so it must hold a number whenever
        ' this runs.
        Dim silocal As Double = CDbl(lblvtasalocal.Text)
        ' A per-product rate overrides the currency's exchange value, but only when
        ' SiTasaCambioxprod is set and that rate is positive.
        If SiTasaCambioxprod = True And silocal > 0 Then
            baseCambio = silocal
        End If
        ' A non-numeric source box leaves its converted value at 0, and the matching label then
        ' shows a formatted 0.
        If IsNumeric(txtcostfact.Text) Then PCostofact = PriceInDifMoneyUPS(CDbl(txtcostfact.Text), baseCambio)
        If IsNumeric(lblCostoOtrMoney.Text) Then pcostogral = PriceInDifMoneyUPS(CDbl(lblCostoOtrMoney.Text), baseCambio)
        If IsNumeric(txtprecio1.Text) Then pprecio1d = PriceInDifMoneyUPS(CDbl(txtprecio1.Text), baseCambio)
        If IsNumeric(txtprecio2.Text) Then pprecio2d = PriceInDifMoneyUPS(CDbl(txtprecio2.Text), baseCambio)
        'PIntar las etiquetas calculada
        lblpcosto1.Text = My_Formati(PCostofact, decTot, 1)
        lblcostofullMain.Text = My_Formati(pcostogral, decTot, 1)
        lblpreciop1.Text = My_Formati(pprecio1d, decTot, 1)
        lblpreciop2.Text = My_Formati(pprecio2d, decTot, 1)
        lblbcambio.Text = My_Formati(CDbl(baseCambio), decTot, 1)
    End Sub

    Private Sub cmbmonedappal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmonedappal.SelectedIndexChanged
        ' Only a selection made while the user has focus on the combo recomputes the labels.
        If cmbmonedappal.Focused = False Then Exit Sub
        CalcularVmonedas()
    End Sub

    ''' <summary>
    ''' Hovering a converted price label builds its tooltip on demand, so the tooltip always
    ''' reflects the current label text.
    ''' </summary>
    Private Sub lblpreciop1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpreciop1.MouseHover
        Lomuestraaqui(1)
    End Sub

    Private Sub lblpreciop2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub
    Private Sub cmbimpresion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbimpresion.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbambito.Focus()
        End If
    End Sub
    Private Sub cmbambito_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbambito.KeyPress
        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()
        End If
    End Sub

    Private Sub Ultimos10MovimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ultimos10MovimientosToolStripMenuItem.Click
        ' History is requested for the current service code, with 0 passed to DevUniMedidaStr. The
        ' caption is set only after the call returns.
        VerHistoricMovimientos(0, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Movimientos de Hoy"
    End Sub

End Class
