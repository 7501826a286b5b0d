' Handles the product form's description, cost and price fields, with key filtering, focus order
' on Enter and recalculation of costs and sale prices, plus the edit, delete and close actions.
' Numeric boxes pass '.' and ',' through Cambiadecimales, block every other non-numeric key, and
' on Enter move focus along a fixed chain: invoice cost, then the two cost percentages, then
' either the txtprecio1–5 column or the txtpr1–5 column, and finally the stock box or the toolbar.
' Typing in a txtprecio box or the invoice cost calls KeepCostoOriginal first, then
' CalculoPreciosVenta, which for the invoice cost runs through CalcularCosto. Typing in a txtpr
' box calls only CalculoPreciosVenta. cmdsalvar.Enabled serves as the edit-in-progress flag: edit
' and delete won't start while it is on, and the form won't close.
Imports MySql.Data.MySqlClient
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the dialog's lblllamada to 1 before IniciaLocal(0) and ShowDialog, so the value is
    ''' already in place when both run. ShowDialog is modal, so this form waits until the department
    ''' dialog closes.
    ''' </summary>
    Private Sub cmddepart_Click(sender As Object, e As EventArgs) Handles cmddepart.Click
        Departamentos.lblllamada.Text = 1
        Departamentos.IniciaLocal(0)
        Departamentos.ShowDialog()
    End Sub
#Region "1.2  Precios y Costos"

    '1.2.1 Precios segun unidades mas pequeña
    Private Sub txtextras_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtextras.KeyPress
        ' Only Enter is acted on here, moving focus to the tax combo. Other keys reach txtextras
        ' unfiltered.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbiva.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Each numeric KeyPress handler follows this pattern. A typed '.' or ',' is replaced by the
    ''' character code Cambiadecimales returns. The Like test then runs on the replaced key, so a
    ''' returned character outside 0-9, '.' and ',' is blocked as well. Only digits, separators,
    ''' Enter and Backspace get through.
    ''' </summary>
    Private Sub Txtprecio1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            ' Setting KeyChar to Chr(0) keeps the key from being inserted into the box.
            e.KeyChar = Chr(0)
        End If
        ' Enter steps down the txtprecio column. The filter above lets Enter through, so this
        ' check still sees it.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprecio2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Text that IsNumeric rejects when the box loses focus, including empty text or text with
    ''' several separators such as "1.2.3", is replaced with 0. Later calculations therefore read a
    ''' number.
    ''' </summary>
    Private Sub Txtprecio1_LostFocus(sender As Object, e As EventArgs) Handles txtprecio1.LostFocus
        If IsNumeric(txtprecio1.Text) = 0 Then
            txtprecio1.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' The Focused check limits recalculation to user typing. Text set by code while another
    ''' control has focus, such as when a product is loaded, doesn't trigger it. KeepCostoOriginal
    ''' runs before CalculoPreciosVenta for every txtprecio box.
    ''' </summary>
    Private Sub Txtprecio1_TextChanged(sender As Object, e As EventArgs) Handles txtprecio1.TextChanged
        If txtprecio1.Focused = True Then
            'Calcula costo si ya se escribio el costo de fac...
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub

    '1.2.2 Precios segun unidades intermedia
    Private Sub Txtpr1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr1.KeyPress
        ' Same filtering as txtprecio1. Enter continues down the txtpr column to txtpr2 instead of
        ' the txtprecio column.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtpr2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the txtprecio boxes, a change in a txtpr box calls only CalculoPreciosVenta, without
    ''' KeepCostoOriginal first.
    ''' </summary>
    Private Sub Txtpr1_TextChanged(sender As Object, e As EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub
    ''' <summary>
    ''' Selecting the whole text on entry means the first digit typed replaces the old value. An
    ''' empty box is left as it is.
    ''' </summary>
    Private Sub Txtpr1_GotFocus(sender As Object, e As EventArgs) Handles txtpr1.GotFocus
        If txtpr1.Text <> "" Then
            txtpr1.SelectionStart = 0
            txtpr1.SelectionLength = txtpr1.Text.Length
        End If
    End Sub

    '1.2.3 Precios segun unidades mas grande
    Private Sub Txtprecio2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprecio3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same order as txtprecio1: KeepCostoOriginal, then CalculoPreciosVenta, and only while this
    ''' box has focus.
    ''' </summary>
    Private Sub Txtprecio2_TextChanged(sender As Object, e As EventArgs) Handles txtprecio2.TextChanged
        If txtprecio2.Focused = True Then
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub
    Private Sub Txtpr2_GotFocus(sender As Object, e As EventArgs) Handles txtpr2.GotFocus
        If txtpr2.Text <> "" Then
            txtpr2.SelectionStart = 0
            txtpr2.SelectionLength = txtpr2.Text.Length
        End If
    End Sub
    ''' <summary>
    ''' Non-numeric text falls back to 0 on leaving, as in txtprecio1. The txtpr boxes have no such
    ''' reset.
    ''' </summary>
    Private Sub Txtprecio2_LostFocus(sender As Object, e As EventArgs) Handles txtprecio2.LostFocus
        If IsNumeric(txtprecio2.Text) = 0 Then
            txtprecio2.Text = 0
        End If
    End Sub
    Private Sub Txtpr2_TextChanged(sender As Object, e As EventArgs) Handles txtpr2.TextChanged
        If txtpr2.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub
    Private Sub Txtpr2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        ' Enter moves on to txtpr3, keeping the txtpr column separate from the txtprecio column.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtpr3.Focus()
        End If
    End Sub

    '1.2.7 Precios segun unidades aun mas grande
    Private Sub Txtprecio3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprecio4.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Typing in the third price recalculates costs and sale prices in the same order as the other
    ''' txtprecio boxes.
    ''' </summary>
    Private Sub Txtprecio3_TextChanged(sender As Object, e As EventArgs) Handles txtprecio3.TextChanged
        If txtprecio3.Focused = True Then
            'Calcular Costo y PVP
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub
    Private Sub Txtpr3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtpr4.Focus()
        End If
    End Sub
    Private Sub Txtprecio3_LostFocus(sender As Object, e As EventArgs) Handles txtprecio3.LostFocus
        If IsNumeric(txtprecio3.Text) = 0 Then
            txtprecio3.Text = 0
        End If
    End Sub
    Private Sub Txtpr3_GotFocus(sender As Object, e As EventArgs) Handles txtpr3.GotFocus
        If txtpr3.Text <> "" Then
            txtpr3.SelectionStart = 0
            txtpr3.SelectionLength = txtpr3.Text.Length
        End If
    End Sub
    ''' <summary>
    ''' Only CalculoPreciosVenta runs, as for the other txtpr boxes.
    ''' </summary>
    Private Sub Txtpr3_TextChanged(sender As Object, e As EventArgs) Handles txtpr3.TextChanged
        If txtpr3.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub

    '1.2.8 Precios segun unidades aun mas grande
    Private Sub Txtprecio4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprecio5.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same KeepCostoOriginal then CalculoPreciosVenta pair, gated by focus.
    ''' </summary>
    Private Sub Txtprecio4_TextChanged(sender As Object, e As EventArgs) Handles txtprecio4.TextChanged
        If txtprecio4.Focused = True Then
            'Calcula costo y pvp
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub
    Private Sub Txtprecio4_LostFocus(sender As Object, e As EventArgs) Handles txtprecio4.LostFocus
        If IsNumeric(txtprecio4.Text) = 0 Then
            txtprecio4.Text = 0
        End If
    End Sub
    Private Sub Txtpr4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtpr5.Focus()
        End If
    End Sub
    Private Sub Txtpr4_GotFocus(sender As Object, e As EventArgs) Handles txtpr4.GotFocus
        If txtpr4.Text <> "" Then
            txtpr4.SelectionStart = 0
            txtpr4.SelectionLength = txtpr4.Text.Length
        End If
    End Sub
    Private Sub Txtpr4_TextChanged(sender As Object, e As EventArgs) Handles txtpr4.TextChanged
        If txtpr4.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub
    '1.2.8 precio para ventas por mayor o mas grande posible
    Private Sub Txtprecio5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        ' The last price ends the column. Enter goes to the stock box when it is editable,
        ' otherwise to ToolStrip1 so the user can reach the toolbar actions.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtexistencia.ReadOnly = False Then
                txtexistencia.Focus()
            Else
                ToolStrip1.Focus()
            End If
        End If
    End Sub
    Private Sub Txtprecio5_TextChanged(sender As Object, e As EventArgs) Handles txtprecio5.TextChanged
        If txtprecio5.Focused = True Then
            'Evalua Costo y LS PVP
            KeepCostoOriginal()
            CalculoPreciosVenta()
        End If
    End Sub
    Private Sub Txtprecio5_LostFocus(sender As Object, e As EventArgs) Handles txtprecio5.LostFocus
        If IsNumeric(txtprecio5.Text) = 0 Then
            txtprecio5.Text = 0
        End If
    End Sub
    Private Sub Txtpr5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        ' Ends the txtpr column the same way txtprecio5 ends its column.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtexistencia.ReadOnly = False Then
                txtexistencia.Focus()
            Else
                ToolStrip1.Focus()
            End If
        End If
    End Sub
    Private Sub Txtpr5_GotFocus(sender As Object, e As EventArgs) Handles txtpr5.GotFocus
        If txtpr5.Text <> "" Then
            txtpr5.SelectionStart = 0
            txtpr5.SelectionLength = txtpr5.Text.Length
        End If
    End Sub
    Private Sub Txtpr5_TextChanged(sender As Object, e As EventArgs) Handles txtpr5.TextChanged
        If txtpr5.Focused = True Then
            CalculoPreciosVenta()
        End If
    End Sub


    ''' <summary>
    ''' Gives aMonto as a percentage of basecAL, rounded to two decimals by formatting with "00.00"
    ''' and parsing back. Example: basecAL 80 and aMonto 20 give 25.00. Base 300 and amount 100 give
    ''' 33.333…, which becomes 33.33.
    ''' </summary>
    Private Function DevPorcentGeneral(basecAL As Double, aMonto As Double) As Double
        If basecAL > 0 And aMonto > 0 Then
            Return CDbl(Format((aMonto / basecAL) * 100, "00.00"))
        Else
            ' A zero or negative base or amount returns 0, so a zero base never reaches the
            ' division.
            Return 0
        End If
    End Function


    Private Sub txtdescribe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdescribe.KeyPress
        ' Enter moves from the description to the department button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmddepart.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The tooltip text, title and icon are all set each time the mouse hovers over the invoice
    ''' cost box.
    ''' </summary>
    Private Sub txtcostfact_MouseHover(sender As Object, e As EventArgs) Handles txtcostfact.MouseHover
        tpl1.SetToolTip(txtcostfact, "Representa el costo expresado en la factura de compra")
        tpl1.ToolTipTitle = "Costo de Factura"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    ''' <summary>
    ''' Typing an invoice cost runs KeepCostoOriginal and then CalcularCosto. CalcularCosto ends by
    ''' calling CalculoPreciosVenta, so the sale prices follow the new cost.
    ''' </summary>
    Private Sub txtcostfact_TextChanged(sender As Object, e As EventArgs) Handles txtcostfact.TextChanged
        If txtcostfact.Focused = True Then
            KeepCostoOriginal()
            CalcularCosto()
        End If
    End Sub

    Private Sub txtcostfact_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcostfact.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprcosto1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' After a non-numeric value is reset to 0, CalcularCosto runs again so the derived cost labels
    ''' and prices reflect 0 instead of stale values.
    ''' </summary>
    Private Sub txtcostfact_LostFocus(sender As Object, e As EventArgs) Handles txtcostfact.LostFocus
        If IsNumeric(txtcostfact.Text) = 0 Then
            txtcostfact.Text = 0
            CalcularCosto()
        End If
    End Sub


    Private Sub txtprcosto1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprcosto1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        ' Enter moves from the first cost percentage to the second.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprcosto2.Focus()
        End If
    End Sub
    Private Sub txtprcosto2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprcosto2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        'Para forzar la entrada de numeros
        If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' The first price box is used when it is editable. Otherwise focus goes to txtpr1, so
            ' the chain always lands on an editable price column.
            If txtprecio1.ReadOnly = False Then
                txtprecio1.Focus()
            Else
                txtpr1.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds the full cost from the invoice cost plus two percentage surcharges and shows it in
    ''' the surcharge labels and lblCostoOtrMoney. It then converts both the invoice cost and the
    ''' full cost with the rate of the currency chosen in cmbmonedappal, and finally recalculates
    ''' sale prices.
    ''' </summary>
    Private Sub CalcularCosto()
        Dim Res As Double = 0

        Dim costoIni As Double = 0
        ' Empty or non-numeric invoice cost leaves costoIni at 0, so every derived amount becomes
        ' 0.
        If IsNumeric(txtcostfact.Text) = True Then
            costoIni = txtcostfact.Text
        End If
        If Not IsNumeric(lblCostoOtrMoney.Text) Then
            lblCostoOtrMoney.Text = 0
        End If
        ' Each percentage is applied to the invoice cost alone, not compounded, after rounding the
        ' percentage to two decimals. Example: invoice cost 100, txtprcosto1 10 and txtprcosto2 5
        ' give surcharges 10 and 5. Res is 100 + 10 + 5 = 115. Res is summed from the label texts,
        ' so it uses the values as displayed.
        Dim pcosto1 As Double = 0
        Dim pcosto2 As Double = 0
        If IsNumeric(txtprcosto1.Text) Then
            pcosto1 = txtprcosto1.Text
        End If
        If IsNumeric(txtprcosto2.Text) Then
            pcosto2 = txtprcosto2.Text
        End If
        '''LEER BIEN 
        'Los calculos de estos costos son sobre el costo de factura. 1+x% *CF+ 1+x%*CF+1+x% *CF
        'El que se escribe el factura+calculo inherente del valor del destino del procuto al venderlo
        lblprcosto1.Text = My_Formati(costoIni * CDbl(Format(pcosto1, "00.00")) / 100, decTot, 1)
        lblprcosto2.Text = My_Formati(costoIni * CDbl(Format(pcosto2, "00.00")) / 100, decTot, 1)
        'El util neto sera el costo mas el util comercial y el extra...;
        'Util comercial y extra se escribe con IVA (Es la base de calculo para obtener neto...)
        Res = costoIni + CDbl(lblprcosto1.Text) + CDbl(lblprcosto2.Text)

        'El resultado queda sin IVA.
        lblCostoOtrMoney.Text = My_Formati(Res, decTot, 1)
        '--->>><<<---Evaluar tasas de Cambio
        Dim monId As Integer = DevMonedaID(cmbmonedappal.Text)

        ' The currency id is turned back into its name to look up its internal exchange value.
        ' PriceInDifMoneyUPS applies that value to the raw invoice cost for lblpcosto1 and to the
        ' full cost for lblcostofullMain.
        lblpcosto1.Text = My_Formati(PriceInDifMoneyUPS(costoIni, DevMonedaValorcambioInternaDBL(DevMonedaSTR(monId))), decTot, 1)
        lblcostofullMain.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lblCostoOtrMoney.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(monId))), decTot, 1)
        ' Called last so the price calculation reads the cost labels just written.
        CalculoPreciosVenta()
    End Sub


    Private Sub invent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A disabled save button means no edit is pending, so closing is allowed.
        If cmdsalvar.Enabled = False Then
            ' MakeListProdTXTorXML runs on close only when Nimagenfile has text and SiPlainTextVP
            ' is above zero.
            If Nimagenfile.Length > 0 And SiPlainTextVP > 0 Then
                MakeListProdTXTorXML(SiPlainTextVP)
            End If
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", vbCritical, "Finalizar Inventario")
            ' Cancelling the close keeps the form open until the pending edit is saved or
            ' cancelled.
            e.Cancel = True
        End If
    End Sub

    Private Sub ModificarYAgregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarYAgregarToolStripMenuItem.Click
        ' Won't start a second edit on top of a pending one, or start without a product code.
        If cmdsalvar.Enabled Then
            Exit Sub
        End If
        If txtcode.Text = "" Then
            Exit Sub
        End If
        ' KeepLock blocks editing of the current product and shows a warning.
        If KeepLock Then
            MsgBox("¡No está autorizado para Editar el producto actual!", vbExclamation, "No autorizado a Editar")
            Exit Sub
        End If
        ' Reloads the product by code so the edit starts from freshly read values, not whatever
        ' the form was showing.
        Call FindProduct(txtcode.Text)
        toton = True
        Esnuevo = 0
        ' Enabling cmdsalvar puts the form in edit mode. FormClosing and the edit and delete
        ' actions all check this flag.
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        GuardarToolStripMenuItem.Enabled = True
        CancelarToolStripMenuItem.Enabled = True
        Call Inv_bloqCotroles(False)
        LlamalistaSTR()
        ' The main currency combo stays locked unless PvpEnOtraMOneda is set.
        If Not PvpEnOtraMOneda Then
            cmbmonedappal.Enabled = False
        End If
        ' When a rate is already shown and SiTasaCambioxprod is set, the displayed rate is
        ' refreshed from the internal exchange value of the selected currency.
        If lblbcambio.Text > 0 And SiTasaCambioxprod Then
            lblbcambio.Text = My_Formati(DevMonedaValorcambioInternaDBL(cmbmonedappal.Text), decTot, 1)
        End If
        ' ultimocosto keeps the full cost as it was before any change in this edit.
        ultimocosto = lblcostofullMain.Text
        ' Search is disabled during the edit so another product can't be loaded into the form
        ' while changes are pending.
        Button1.Enabled = False
        txtsearch.Enabled = False
        micombo = CInt(Val(DevTipoProdINT(cmbtipoA.Text)))
        TabControl1.SelectTab(0)
        txtdescribe.Focus()
    End Sub

    ''' <summary>
    ''' Deletion runs a chain of checks, each of which can stop it: no edit pending, a product code
    ''' present, no committed or in-production stock, no initial inventory, not used in a compound
    ''' product or a production formula, the user's confirmation, then Seguro.
    ''' </summary>
    Private Sub EliminarProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled Then
            Exit Sub
        End If
        If txtcode.Text = "" Then
            Exit Sub
        End If
        ' Reloads the product first, so the stock and type checks below use current data.
        Call FindProduct(txtcode.Text)
        If txtcomprometido.Text > 0 Or txtenproduce.Text > 0 Then
            MsgBox("¡No puede Eliminar este producto mientras tenga existencia: comprometida, apartada o en producción", vbExclamation, "Inventarios")
            Exit Sub
        End If
        ' Any initial inventory counts as inventory movement and blocks deletion.
        If lblinventinicial.Text > 0 Then
            MsgBox("¡Este producto tiene movimiento de Inventario!" & vbCrLf & "¡No puede ser Eliminado!", vbCritical, "Error al Eliminar")
            Exit Sub
        End If
        ' Only products whose type id isn't 1 are checked for membership in compound products,
        ' using RevisarinComb with the condition "<> 4".
        If DevTipoProdINT(cmbtipoA.Text) <> 1 Then
            If RevisarinComb(txtcode.Text, "<> 4") Then
                MsgBox("¡Este producto esta Incluido en Uno o mas productos Compuestos!" & vbCrLf & "¡No puede ser Eliminado!", vbCritical, "Producto Vinculado a Otro")
                Exit Sub
            End If
        End If
        'Revisar si es pars
        If RevisarInProduce(txtcode.Text) Then
            MsgBox("¡Este producto esta incluido en una o más formulas de produccion, No puede eliminarse!", vbCritical, "Producto vinculado a formula de produccion")
            Exit Sub
        End If
        Dim resp As String
        ' The prompt shows the code and the first 30 characters of the description.
        resp = MsgBox("¿Desea Eliminar este producto?" & vbCrLf & "#" & txtcode.Text & ", " & Strings.Left(txtdescribe.Text, 30) & "...", vbQuestion + vbYesNo, "Eliminar producto")
        If resp = vbNo Then
            Exit Sub
        End If
        ' HRespA is cleared before Seguro(9, ""). Deletion goes ahead only if Seguro sets it back
        ' to True.
        HRespA = False
        Call Seguro(9, "")
        If HRespA = False Then
            Exit Sub
        End If
        ' The product row is removed first. The file, image and linked rows are cleaned up only
        ' when that DELETE succeeds. The code is escaped with MySqlHelper.EscapeString before it
        ' goes into the SQL text.
        If CrearVarios("DELETE FROM productos where pcode ='" & MySqlHelper.EscapeString(txtcode.Text) & "'", 0) Then
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ".d3x") = True Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ".d3x")
            End If
            Call EliminarImagen()
            ' Type 1 products also lose their combosS rows where they appear as ccode1.
            If DevTipoProdINT(cmbtipoA.Text) = 1 Then
                Call CrearVarios("DELETE FROM combosS where ccode1 ='" & MySqlHelper.EscapeString(txtcode.Text) & "';", 0)
            End If
            Call CrearVarios("DELETE FROM pseudoprod Where pcodemain='" & MySqlHelper.EscapeString(txtcode.Text) & "';", 0)
            ' Mi_carga(False) runs after the deletes, followed by the success message.
            Call Mi_carga(False)
            MsgBox("¡Producto Eliminado Satisfactoriamente!", vbInformation, "Producto Eliminado")
        Else
            MsgBox("¡Petición no realizada!", vbInformation, "Error al Eliminar")
        End If

    End Sub

    ''' <summary>
    ''' Reuses the menu item's handler through PerformClick, so both entry points share one search
    ''' path.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Every key except Enter is dropped, so nothing can be typed into the tax combo. Enter moves
    ''' to the product type combo.
    ''' </summary>
    Private Sub cmbiva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbiva.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbtipoA.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the tax combo. Enter moves to txtagotado.
    ''' </summary>
    Private Sub cmbuni_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbuni.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtagotado.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Only whole digits are accepted here, with no separators. Enter goes to the currency combo
    ''' when it is enabled, otherwise straight to the invoice cost.
    ''' </summary>
    Private Sub txtagotado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtagotado.KeyPress
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            If cmbmonedappal.Enabled Then
                cmbmonedappal.Focus()
            Else
                txtcostfact.Focus()
            End If
        End If
    End Sub
    Private Sub txtexistencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtexistencia.KeyPress
        ' With unit "UNI" the quantity must be whole, so only digits pass. Any other unit allows
        ' decimal separators through the same Cambiadecimales filter used for prices.
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            'Para forzar la entrada de numeros
            If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
            Else
                e.KeyChar = Chr(0)
            End If
        End If

        ' Enter moves from stock to the first deposit box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same whole-or-decimal rule as the stock box, depending on whether the unit is "UNI". Enter
    ''' moves to txtdeposito2.
    ''' </summary>
    Private Sub txtdeposito1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito1.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            'Para forzar la entrada de numeros
            If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
            Else
                e.KeyChar = Chr(0)
            End If
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same rule again. Enter continues to txtdeposito3.
    ''' </summary>
    Private Sub txtdeposito2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            'Para forzar la entrada de numeros
            If e.KeyChar Like "[0-9.,]" Or e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Back) Then
            Else
                e.KeyChar = Chr(0)
            End If
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito3.Focus()
        End If
    End Sub


#End Region

End Class
