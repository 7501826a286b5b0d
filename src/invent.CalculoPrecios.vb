' Partial form class that works out and shows the product's cost and five sale prices.
' CalcularVmonedas converts the cost and price fields into the main currency chosen in
' cmbmonedappal and shows the exchange rate it used. CalculoPreciosVenta keeps each price box
' (txtprecioN) and its percentage box (txtprN) in step, in whichever direction the read-only
' states allow, and refreshes the converted labels. Lomuestraaqui reads those converted labels
' back to build the tax-included or tax-excluded tooltip. Menu handlers run only when not editing
' (cmdsalvar disabled), and lblTipoReporte carries the chosen history view from the menu click
' into VerHistoric.
Partial Public Class invent
    Inherits Form

#Region "Funciones Rapidas utilizadas en la Forma"

    ''' <summary>
    ''' Fills the currency captions, converts the two costs and five prices at one exchange rate,
    ''' and writes the results and that rate into the display labels.
    ''' </summary>
    Public Sub CalcularVmonedas()

        ' The main currency is resolved from the combo's visible text to an ID and back to its
        ' string, so the captions follow the current selection.
        Dim BaseMe As Integer = DevMonedaID(Me.cmbmonedappal.Text)

        ' Labels assigned Mone keep that value, while labels assigned Mon show the selected main
        ' currency once Mon is replaced below.
        Dim Mon As String = Mone.ToString
        Dim MExt As String = Mone.ToString
        Mon = DevMonedaSTR(BaseMe)
        Me.lblenfact.Text = Mon
        Label57.Text = Mon
        Me.lblcfor.Text = Mone.ToString
        Label112.Text = Mone.ToString
        Label73.Text = Mon
        Label75.Text = Mon
        Label76.Text = Mon
        Label83.Text = Mon
        Label86.Text = Mon
        Label118.Text = Mon
        Label100.Text = Mone.ToString
        Label99.Text = Mone.ToString
        Label98.Text = Mone.ToString
        Label97.Text = Mone.ToString
        Label95.Text = Mone.ToString
        ' The catalog rate of the main currency is the default; a positive per-product rate in
        ' lblvtasalocal replaces it when SiTasaCambioxprod is set.
        Dim monval As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(BaseMe))
        ' CDbl is applied without an IsNumeric check, so lblvtasalocal must already hold a number
        ' here.
        Dim tsalo As Double = CDbl(Me.lblvtasalocal.Text)
        If SiTasaCambioxprod = True And tsalo > 0 Then
            monval = tsalo
        End If
        'calculos


        Dim prec1 As Double
        Dim prec2 As Double
        Dim prec3 As Double
        Dim prec4 As Double
        Dim prec5 As Double
        Dim cost1 As Double
        Dim cost0 As Double

        ' A non-numeric field is skipped and its variable keeps the Double default of 0, so its
        ' label shows a formatted zero instead of stale text.
        If IsNumeric(Me.txtcostfact.Text) Then
            cost1 = PriceInDifMoneyUPS(CDbl(Me.txtcostfact.Text), monval)

        End If
        If IsNumeric(Me.lblCostoOtrMoney.Text) Then
            cost0 = PriceInDifMoneyUPS(CDbl(Me.lblCostoOtrMoney.Text), monval)
        End If
        If IsNumeric(Me.txtprecio1.Text) Then
            prec1 = PriceInDifMoneyUPS(CDbl(Me.txtprecio1.Text), monval)
        End If
        If IsNumeric(Me.txtprecio2.Text) Then
            prec2 = PriceInDifMoneyUPS(CDbl(Me.txtprecio2.Text), monval)
        End If
        If IsNumeric(Me.txtprecio3.Text) Then
            prec3 = PriceInDifMoneyUPS(CDbl(Me.txtprecio3.Text), monval)
        End If
        If IsNumeric(Me.txtprecio4.Text) Then
            prec4 = PriceInDifMoneyUPS(CDbl(Me.txtprecio4.Text), monval)
        End If
        If IsNumeric(Me.txtprecio5.Text) Then
            prec5 = PriceInDifMoneyUPS(CDbl(Me.txtprecio5.Text), monval)
        End If

        'calculos
        Me.lblpcosto1.Text = My_Formati(cost1, decTot, 1)
        Me.lblcostofullMain.Text = My_Formati(cost0, decTot, 1)
        Me.lblpreciop1.Text = My_Formati(prec1, decTot, 1)
        Me.lblpreciop2.Text = My_Formati(prec2, decTot, 1)
        Me.lblpreciop3.Text = My_Formati(prec3, decTot, 1)
        Me.lblpreciop4.Text = My_Formati(prec4, decTot, 1)
        Me.lblpreciop5.Text = My_Formati(prec5, decTot, 1)

        ' lblbcambio shows the rate actually applied, including the per-product override when it
        ' was used.
        Me.lblbcambio.Text = My_Formati(monval, decTot, 1)

    End Sub

    ''' <summary>
    ''' Recomputes prices from percentages or percentages from prices, using the cost in
    ''' lblCostoOtrMoney and the tax factor; it does nothing unless the form is in edit mode with a
    ''' product code present.
    ''' </summary>
    Private Sub CalculoPreciosVenta()
        If Me.cmdsalvar.Enabled = False Then Exit Sub
        If Me.txtcode.Text = "" Then Exit Sub

        ' A non-numeric cost counts as 0, so every derived price or percentage then starts from
        ' zero cost.
        Dim cst As Double = 0
        If IsNumeric(Me.lblCostoOtrMoney.Text) Then
            cst = CDbl(Me.lblCostoOtrMoney.Text)
        End If
        ' alt_u stays 1, so level 5 uses the same base cost as the other levels.
        Dim alt_u As Double = 1
        ' Without YesIva the rate is 0 and the factor string is "1.0000", so Val gives 1 and
        ' prices pass through with no tax applied.
        Dim iva_vt As Double = 0
        If YesIva = True Then
            iva_vt = CDbl(Me.txteiva1.Text)
        End If

        llenarceldasIva()


        'Porcentuales
        If Me.txtprecio1.ReadOnly = True And Me.txtpr1.ReadOnly = False Then

            ' Percentage mode is chosen from the level-1 controls alone: a read-only txtprecio1
            ' with an editable txtpr1 makes all five percentages drive their prices.
            Me.txtpr1.Text = Reemplazardecimales(Me.txtpr1.Text)
            ' Resetting invalid text to 0 before the CDbl below stops that conversion from failing
            ' and leaves the level priced at zero.
            If Not (IsNumeric(Me.txtpr1.Text)) Then
                Me.txtpr1.Text = 0
                Me.txtprecio1.Text = 0
                Me.lblpreciop1.Text = 0
            End If
            If CDbl(Me.txtpr1.Text) > 0 Then
                ' Markup mode: cost plus markup gives the pre-tax price, which is then multiplied
                ' by a factor built from the tax rate. The factor is "1." followed by the rate
                ' formatted as "00.00", with any comma or dot removed,
                ' so 16 becomes 1.16 and 7.5 becomes "07.50", or 1.075, under either decimal
                ' separator. This holds only for rates from 0 to 99.99.
                Me.txtprecio1.Text = My_Formati(DevPrecioVal(cst, CDbl(Me.txtpr1.Text), "+") * Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", "")), decTot, 0)
                ' The converted label uses the catalog rate of the main currency directly, without
                ' the per-product override that CalcularVmonedas can apply.
                Me.lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            Else
                Me.txtprecio1.Text = 0
            End If

            Me.txtpr2.Text = Reemplazardecimales(Me.txtpr2.Text)
            If Not (IsNumeric(Me.txtpr2.Text)) Then
                Me.txtpr2.Text = 0
                Me.txtprecio2.Text = 0
                Me.lblpreciop2.Text = 0
            End If
            If CDbl(Me.txtpr2.Text) > 0 Then
                Me.txtprecio2.Text = My_Formati(DevPrecioVal(cst, CDbl(Me.txtpr2.Text), "+") * Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", "")), decTot, 0)
                Me.lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio2.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            Else
                Me.txtprecio2.Text = 0
            End If

            Me.txtpr3.Text = Reemplazardecimales(Me.txtpr3.Text)
            If Not (IsNumeric(Me.txtpr3.Text)) Then
                Me.txtpr3.Text = 0
                Me.txtprecio3.Text = 0
                Me.lblpreciop3.Text = 0
            End If
            If CDbl(Me.txtpr3.Text) > 0 Then
                Me.txtprecio3.Text = My_Formati(DevPrecioVal(cst, CDbl(Me.txtpr3.Text), "+") * Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", "")), decTot, 0)
                Me.lblpreciop3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio3.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            Else
                Me.txtprecio3.Text = 0
            End If

            Me.txtpr4.Text = Reemplazardecimales(Me.txtpr4.Text)
            If Not (IsNumeric(Me.txtpr4.Text)) Then
                Me.txtpr4.Text = 0
                Me.txtprecio4.Text = 0
                Me.lblpreciop4.Text = 0
            End If
            If CDbl(Me.txtpr4.Text) > 0 Then
                Me.txtprecio4.Text = My_Formati(DevPrecioVal(cst, CDbl(Me.txtpr4.Text), "+") * Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", "")), decTot, 0)
                Me.lblpreciop4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio4.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            Else
                Me.txtprecio4.Text = 0
            End If

            Me.txtpr5.Text = Reemplazardecimales(Me.txtpr5.Text)
            If Not (IsNumeric(Me.txtpr5.Text)) Then
                Me.txtpr5.Text = 0
                Me.txtprecio5.Text = 0
                Me.lblpreciop5.Text = 0
            End If
            If CDbl(Me.txtpr5.Text) > 0 Then
                ' cst * alt_u equals cst because alt_u is fixed at 1.
                Me.txtprecio5.Text = My_Formati(DevPrecioVal(cst * alt_u, CDbl(Me.txtpr5.Text), "+") * Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", "")), decTot, 0)
                Me.lblpreciop5.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio5.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            Else
                Me.txtprecio5.Text = 0
            End If


        Else

            'Absolutos
            Me.txtprecio1.Text = Reemplazardecimales(Me.txtprecio1.Text)
            ' Absolute mode: each typed price drives its percentage. The label reset inside the If
            ' is overwritten at once by the conversion that follows.
            If Not (IsNumeric(Me.txtprecio1.Text)) Then
                Me.txtprecio1.Text = 0
                Me.txtpr1.Text = 0
                Me.lblpreciop1.Text = 0
            End If
            Me.lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            If CDbl(Me.txtprecio1.Text) > 0 Then
                ' The tax is taken out by dividing by the same factor used in percentage mode, so
                ' 116 at a 16 rate gives 116 / 1.16 = 100 before DevPorcent compares it with the
                ' cost.
                Dim difprec1 As Double = CDbl(Me.txtprecio1.Text) / Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", ""))
                ' A zero or negative price skips DevPorcent and sets the percentage to 0.
                Me.txtpr1.Text = DevPorcent(cst, difprec1)
            Else
                Me.txtpr1.Text = 0
            End If

            Me.txtprecio2.Text = Reemplazardecimales(Me.txtprecio2.Text)
            If Not (IsNumeric(Me.txtprecio2.Text)) Then
                Me.txtprecio2.Text = 0
                Me.txtpr2.Text = 0
                Me.lblpreciop2.Text = 0
            End If
            Me.lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio2.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            If CDbl(Me.txtprecio2.Text) > 0 Then
                Dim difprec2 As Double = CDbl(Me.txtprecio2.Text) / Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", ""))
                Me.txtpr2.Text = DevPorcent(cst, difprec2)
            Else
                Me.txtpr2.Text = 0
            End If

            Me.txtprecio3.Text = Reemplazardecimales(Me.txtprecio3.Text)
            If Not (IsNumeric(Me.txtprecio3.Text)) Then
                Me.txtprecio3.Text = 0
                Me.txtpr3.Text = 0
                Me.lblpreciop3.Text = 0
            End If
            Me.lblpreciop3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio3.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            If CDbl(Me.txtprecio3.Text) > 0 Then
                Dim difprec3 As Double = CDbl(Me.txtprecio3.Text) / Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", ""))
                Me.txtpr3.Text = DevPorcent(cst, difprec3)
            Else
                Me.txtpr3.Text = 0
            End If

            Me.txtprecio4.Text = Reemplazardecimales(Me.txtprecio4.Text)
            If Not (IsNumeric(Me.txtprecio4.Text)) Then
                Me.txtprecio4.Text = 0
                Me.txtpr4.Text = 0
                Me.lblpreciop4.Text = 0
            End If
            Me.lblpreciop4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio4.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            If CDbl(Me.txtprecio4.Text) > 0 Then
                Dim difprec4 As Double = CDbl(Me.txtprecio4.Text) / Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", ""))
                Me.txtpr4.Text = DevPorcent(cst, difprec4)
            Else
                Me.txtpr4.Text = 0
            End If

            Me.txtprecio5.Text = Reemplazardecimales(Me.txtprecio5.Text)
            If Not (IsNumeric(Me.txtprecio5.Text)) Then
                Me.txtprecio5.Text = 0
                Me.txtpr5.Text = 0
                Me.lblpreciop5.Text = 0
            End If
            Me.lblpreciop5.Text = My_Formati(PriceInDifMoneyUPS(CDbl(Me.txtprecio5.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(Me.cmbmonedappal.Text)))), decTot, 1)
            If CDbl(Me.txtprecio5.Text) > 0 Then
                Dim difprec5 As Double = CDbl(Me.txtprecio5.Text) / Val("1." & Replace(Replace(Format(iva_vt, "00.00"), ",", ""), ".", ""))
                ' Same tax removal as the other levels, with the base cost scaled by alt_u.
                Me.txtpr5.Text = DevPorcent(cst * alt_u, difprec5)
            Else
                Me.txtpr5.Text = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets an information tooltip on the converted price label picked by ilo (1 to 5), showing
    ''' that price with the tax added or taken out.
    ''' </summary>
    Sub Lomuestraaqui(ByVal ilo As Integer)
        Dim vot_str As String = ""
        Dim vot_dbl As Double = 0
        Dim fig As Double = 0
        Dim extext As String = ""
        Dim targetLabelData As New Label
        ' Any ilo outside 1 to 5 leaves fig at 0 and the target as a new unattached Label, so the
        ' fig > 0 check below sets no tooltip.
        If ilo = 1 Then
            If IsNumeric(Me.lblpreciop1.Text) = True Then
                fig = CDbl(Me.lblpreciop1.Text)
            End If
            targetLabelData = Me.lblpreciop1
        ElseIf ilo = 2 Then
            If IsNumeric(Me.lblpreciop2.Text) = True Then
                fig = CDbl(Me.lblpreciop2.Text)
            End If
            targetLabelData = Me.lblpreciop2
        ElseIf ilo = 3 Then
            If IsNumeric(Me.lblpreciop3.Text) = True Then
                fig = CDbl(Me.lblpreciop3.Text)
            End If
            targetLabelData = Me.lblpreciop3
        ElseIf ilo = 4 Then
            If IsNumeric(Me.lblpreciop4.Text) = True Then
                fig = CDbl(Me.lblpreciop4.Text)
            End If
            targetLabelData = Me.lblpreciop4
        ElseIf ilo = 5 Then
            If IsNumeric(Me.lblpreciop5.Text) = True Then
                fig = CDbl(Me.lblpreciop5.Text)
            End If
            targetLabelData = Me.lblpreciop5
        End If
        ' With YesIva the prices already include tax, so the tooltip shows the price without it;
        ' otherwise it shows the price with it. txteiva1 is read with CDbl in both branches and
        ' must be numeric.
        If YesIva = True Then
            extext = " Precio de Venta sin " & IVApais.ToString
            ' For fig 116 and a rate of 16 this gives 116 / 1.16 = 100; the other branch gives 100
            ' * 1.16 = 116 for fig 100.
            vot_dbl = My_Formati(fig / Val("1." & Replace(Replace(Format(CDbl(Me.txteiva1.Text), "00.00"), ",", ""), ".", "")), decTot, 0)
            vot_str = Mone.ToString & " " & vot_dbl
        Else
            extext = " Precio de Venta con " & IVApais.ToString
            vot_dbl = My_Formati(fig * Val("1." & Replace(Replace(Format(CDbl(Me.txteiva1.Text), "00.00"), ",", ""), ".", "")), decTot, 0)
            vot_str = Mone.ToString & " " & vot_dbl
        End If
        ' ToolTipTitle and ToolTipIcon belong to tpl1 as a whole, so each call changes them for
        ' every control that tpl1 serves.
        If fig > 0 Then
            tpl1.SetToolTip(targetLabelData, vot_str)
            tpl1.ToolTipTitle = extext
            tpl1.ToolTipIcon = ToolTipIcon.Info
        End If
    End Sub

#End Region

#Region "Eventos Menores de la forma"

    ''' <summary>
    ''' The maximum-quantity box is editable only while the restriction box is checked.
    ''' </summary>
    Private Sub chkrestringe_CheckedChanged(sender As Object, e As EventArgs) Handles chkrestringe.CheckedChanged
        If Me.chkrestringe.CheckState = CheckState.Checked Then
            Me.txtpzmax.ReadOnly = False
        Else
            Me.txtpzmax.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Filters key presses to digits, decimal separators, Backspace and Enter, and moves focus on
    ''' Enter.
    ''' </summary>
    Private Sub txtmaxdesc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmaxdesc.KeyPress
        ' A typed dot or comma is first passed through Cambiadecimales, so the separator that
        ' reaches the filter below is the one that function returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(AscW(Cambiadecimales(e.KeyChar)))
        End If
        Select Case e.KeyChar
            Case ControlChars.Cr
            Case ControlChars.Back
            Case ",", "."
            Case "0" To "9"
            Case Else
                ' Setting KeyChar to NullChar suppresses the key, so any other character never
                ' reaches the box.
                e.KeyChar = ControlChars.NullChar
        End Select
        ' Enter jumps to cmbacc when the gcont group is enabled and to txtalerta when it is
        ' disabled.
        If e.KeyChar = ControlChars.Cr Then
            If Me.gcont.Enabled = True Then
                Me.cmbacc.Focus()
            Else
                Me.txtalerta.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the type combo moves focus to the unit combo.
    ''' </summary>
    Private Sub cmbtipoA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipoA.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Me.cmbuni.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables the three gcont groups to match the chosen product type, then calls
    ''' loExplica; nothing happens outside edit mode.
    ''' </summary>
    Private Sub cmbtipoA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipoA.SelectedIndexChanged

        ' The groups change only in edit mode, so selecting a type while browsing records leaves
        ' them as they are.
        If Me.cmdsalvar.Enabled = True Then
            Dim Ipp As Integer = DevTipoProdINT(Me.cmbtipoA.Text)
            If Ipp = 0 Then 'Producto para Venta
                Me.gcont.Enabled = True
                Me.gcont1.Enabled = True
                Me.gcont2.Enabled = True
            ElseIf Ipp = 1 Then 'Producto para compra y Ventas
                Me.gcont.Enabled = True
                Me.gcont1.Enabled = True
                Me.gcont2.Enabled = True
            Else 'Producto para insumo
                ' Any type code other than 0 or 1, including an unknown one, disables all three
                ' groups.
                Me.gcont.Enabled = False
                Me.gcont1.Enabled = False
                Me.gcont2.Enabled = False
            End If
            loExplica()
        End If

    End Sub

    ''' <summary>
    ''' Non-numeric text is replaced by 0 and the cost is recomputed; numeric text needs no work
    ''' here because TextChanged already recalculated it while the box had focus.
    ''' </summary>
    Private Sub txtprcosto1_LostFocus(sender As Object, e As EventArgs) Handles txtprcosto1.LostFocus
        If Not (IsNumeric(Me.txtprcosto1.Text)) Then
            Me.txtprcosto1.Text = 0
            CalcularCosto()
        End If
    End Sub
    ''' <summary>
    ''' The Focused check limits recalculation to user typing, so programmatic text changes such as
    ''' the reset on LostFocus do not trigger it, which is why LostFocus calls CalcularCosto itself.
    ''' </summary>
    Private Sub txtprcosto1_TextChanged(sender As Object, e As EventArgs) Handles txtprcosto1.TextChanged
        If Me.txtprcosto1.Focused = False Then Exit Sub
        CalcularCosto()
    End Sub
    Private Sub txtprcosto2_TextChanged(sender As Object, e As EventArgs) Handles txtprcosto2.TextChanged
        If Me.txtprcosto2.Focused = False Then Exit Sub
        CalcularCosto()
    End Sub
    Private Sub txtprcosto2_LostFocus(sender As Object, e As EventArgs) Handles txtprcosto2.LostFocus
        If Not (IsNumeric(Me.txtprcosto2.Text)) Then
            Me.txtprcosto2.Text = 0
            CalcularCosto()
        End If
    End Sub

#End Region

#Region "Acciones Extraordinarias"

    ''' <summary>
    ''' Opens Expinvent only when not editing, so an unsaved edit is left alone.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click

        'definir si estamos editando
        If Me.cmdsalvar.Enabled = True Then Exit Sub

        'si no, entonces hacemos algo.
        Expinvent.Show()

    End Sub
    ''' <summary>
    ''' Opens Accmore only when not editing, Legaliza returns True and HRespA is True after the
    ''' Seguro call; HRespA must be read after Seguro runs.
    ''' </summary>
    Private Sub AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Click

        'definir si estamos editando
        If Me.cmdsalvar.Enabled = True Then Exit Sub


        If Legaliza() = False Then Exit Sub
        Seguro(36, "Edición avanzada de productos")
        If HRespA = False Then Exit Sub
        Accmore.Show()

    End Sub
    Private Sub PrepararInformeDeAuditoríaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrepararInformeDeAuditoríaToolStripMenuItem.Click

        If Me.cmdsalvar.Enabled = True Then Exit Sub

        ' Lreports is set up and shown only if Rep_Product_AuditoriaEXT returns True; otherwise
        ' the user is told that there is no access or no product to audit.
        Dim Audit As New ReportsAll
        If Audit.Rep_Product_AuditoriaEXT() = True Then
            Lreports.lbltitulor.Text = "Reporte de Auditoria de Existencias"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = 21
            Lreports.Show()
        Else
            MsgBox("¡No Hay acceso al reporte o no existen productos en condición de auditoria!", MsgBoxStyle.Exclamation, "No se puede mostrar el reporte")
        End If

    End Sub
    ''' <summary>
    ''' Each history menu item writes its view name into lblTipoReporte before calling VerHistoric,
    ''' which reads that label to choose the report, so the two steps must stay in this order.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Me.lblTipoReporte.Text = "Movimientos"
        VerHistoric(Me.txtcode.Text)
    End Sub
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Me.lblTipoReporte.Text = "Info Ventas"
        VerHistoric(Me.txtcode.Text)
    End Sub
    Private Sub SoloEntradasYSalidasRealesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloEntradasYSalidasRealesToolStripMenuItem.Click
        Me.lblTipoReporte.Text = "Entradas y Salidas"
        VerHistoric(Me.txtcode.Text)
    End Sub

    ''' <summary>
    ''' Runs the history report named in lblTipoReporte for the given code and returns that report's
    ''' result.
    ''' </summary>
    Function VerHistoric(ByVal icode As String) As Boolean
        VerHistoric = False
        Dim fjo As String = Me.lblTipoReporte.Text
        ' The label text must match a case exactly; any other text runs no report and returns
        ' False.
        Select Case fjo
            Case "Info Ventas"
                VerHistoric = VerReporteVentasOnly(icode)
            Case "Movimientos"
                VerHistoric = VerHistoricMovsOLD(icode)
            Case "Entradas y Salidas"
                VerHistoric = EntradasSalidasOnly(icode)
        End Select
    End Function

#End Region

End Class
