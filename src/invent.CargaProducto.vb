' Fills the product form from the first row of MyData, resets it to empty defaults, and switches
' which inputs can be edited. Mi_carga(True) copies the columns of row 0 into text boxes, combos
' and labels, then runs the cost, tax, currency and statistics refreshes. Mi_carga(False) writes
' blank or zero values into the same controls. crearFromCompras clears the form, seeds the product
' code and supplier, then unlocks inputs through Inv_bloqCotroles(False) and narrows them again
' depending on lblcrearaqui. Inv_bloqCotroles sets ReadOnly on text boxes and the opposite Enabled
' state on buttons, combos and menu items.
Imports ZXing
Imports ZXing.Common
Imports ZXing.Rendering
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Web.UI.WebControls

Partial Public Class invent
    Inherits Form

    ''' <summary>
    ''' With okfind True, MyData must already hold at least one row, and only row 0 is read.
    ''' Quantities are formatted by the unit in cmbuni; money values are formatted with decTot
    ''' decimals.
    ''' </summary>
    Private Sub Mi_carga(okfind As Boolean)

        If okfind Then

            txtcode.Text = MyData.Rows(0).Item("pcode").ToString
            txtdescribe.Text = MyData.Rows(0).Item("pdescribe").ToString
            Label37.Text = MyData.Rows(0).Item("pdescribe").ToString
            txtiddep.Text = MyData.Rows(0).Item("pdepaid").ToString
            txtdepartamento.Text = MyData.Rows(0).Item("pdepartamento").ToString
            Txtidsublinea.Text = MyData.Rows(0).Item("plinid").ToString
            TxtsubDepartamento.Text = MyData.Rows(0).Item("psublinea").ToString
            ' Val turns the stored code into a number (non-numeric text gives 0), and
            ' DevClasificaDishSTR maps it to the text shown in the combo; the combos below use the
            ' same pattern.
            cmbClasificaDish.Text = DevClasificaDishSTR(Val(MyData.Rows(0).Item("pdisc").ToString))
            txtidprovee.Text = MyData.Rows(0).Item("pproid").ToString
            txtprovee.Text = MyData.Rows(0).Item("pproveedor").ToString
            txtextras.Text = MyData.Rows(0).Item("pextras").ToString
            cmbtipoA.Text = DevTipoProdSTR(Val(MyData.Rows(0).Item("pden").ToString))
            lblCostoOtrMoney.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString()), decTot, 1)
            lblcostohistoric.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pchistoric").ToString()), decTot, 1)
            txtcostfact.Text = Reemplazardecimales(MyData.Rows(0).Item("pcostoreal").ToString)
            txtprcosto1.Text = Reemplazardecimales(MyData.Rows(0).Item("pgastos").ToString)
            txtprcosto2.Text = Reemplazardecimales(MyData.Rows(0).Item("pdesc1").ToString)
            cmbmonedappal.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("pmoneydif").ToString))
            ' Runs once the cost boxes and the currency combo are filled and before the sale
            ' prices and percentages are loaded.
            PreparaCostos()

            txtprecio1.Text = Reemplazardecimales(MyData.Rows(0).Item("pventa1").ToString)
            txtprecio2.Text = Reemplazardecimales(MyData.Rows(0).Item("pventa2").ToString)
            txtprecio3.Text = Reemplazardecimales(MyData.Rows(0).Item("pventa3").ToString)
            txtprecio4.Text = Reemplazardecimales(MyData.Rows(0).Item("pventa4").ToString)
            txtprecio5.Text = Reemplazardecimales(MyData.Rows(0).Item("pventa5").ToString)
            txtpr1.Text = Reemplazardecimales(MyData.Rows(0).Item("pporc1").ToString)
            txtpr2.Text = Reemplazardecimales(MyData.Rows(0).Item("pporc2").ToString)
            txtpr3.Text = Reemplazardecimales(MyData.Rows(0).Item("pporc3").ToString)
            txtpr4.Text = Reemplazardecimales(MyData.Rows(0).Item("pporc4").ToString)
            txtpr5.Text = Reemplazardecimales(MyData.Rows(0).Item("pporc5").ToString)
            txt2mas.Text = MyData.Rows(0).Item("pmaxp2").ToString
            txt3mas.Text = MyData.Rows(0).Item("pmaxp3").ToString
            ' The unit must be set before the stock quantities further down, because each of them
            ' is formatted with DevFormatoUnidadINT(cmbuni.Text).
            cmbuni.Text = MyData.Rows(0).Item("pmedida").ToString
            cmbiva.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))
            cmbimpresion.Text = DevComandaSTR(Val(MyData.Rows(0).Item("pcmd").ToString))

            ' Reads cmbiva.Text, so it has to follow the assignment to cmbiva just above.
            llenarceldasIva()

            ' For quantities My_Formati runs first and Reemplazardecimales second; for money
            ' values such as lblcostocopy the order is reversed and decTot gives the decimals.
            txtexistencia.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pexiste").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito1.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito1").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito2.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito2").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito3.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito3").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito4.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito4").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito5.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito5").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito6.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito6").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito7.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito7").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito8.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito8").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito9.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito9").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtdeposito10.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito10").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtcomprometido.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pcomprometido").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtenproduce.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pproduce").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            txtagotado.Text = Reemplazardecimales(MyData.Rows(0).Item("pagotado").ToString)
            lblcostocopy.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcostoxuniini").ToString()), decTot, 1)

            lblcostoponderado.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcostosalen").ToString()), decTot, 1)
            lblinventinicial.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pinventarioinicial").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            lblcostoinicial.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("pcostoinventi").ToString()), decTot, 1)

            lblentradas.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pentradasx").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            ' CDbl raises an exception when the column text is not a number, such as a null field,
            ' so these totals need numeric data in the row.
            lblcostoentradas.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalentradas").ToString)), decTot, 1)
            lblsalidas.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("psalidasx").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            lblcostosalidas.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalsalidas").ToString)), decTot, 1)

            lblajustado.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pajustadox").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            lblcostoajustado.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalajustado").ToString)), decTot, 1)
            lblcantproduce.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pproducido").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            lblcostoproduce.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotalproducido").ToString)), decTot, 1)
            lblcantingproduce.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pinproduce").ToString, DevFormatoUnidadINT(cmbuni.Text), False))
            lblcostoingproduce.Text = My_Formati(Reemplazardecimales(CDbl(MyData.Rows(0).Item("ptotinproduce").ToString)), decTot, 1)

            ' The two transfer labels go through My_Formati only, without Reemplazardecimales.
            LbltrasladosaSuc.Text = My_Formati(MyData.Rows(0).Item("ptrasladoenviado").ToString, DevFormatoUnidadINT(cmbuni.Text), False)
            LbltrasladosdesdeSuc.Text = My_Formati(MyData.Rows(0).Item("ptrasladorecibido").ToString, DevFormatoUnidadINT(cmbuni.Text), False)

            lblhoysale.Text = Reemplazardecimales(MyData.Rows(0).Item("phoy").ToString)
            lblhoytotal.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ptotalhoy").ToString), decTot, 1)
            lblhoyentra.Text = Reemplazardecimales(MyData.Rows(0).Item("pehoy").ToString)
            lblhoyentratotal.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("petotalhoy").ToString), decTot, 1)
            lblutimafecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("pfechav").ToString)

            txtalerta.Text = UCase(MyData.Rows(0).Item("pobservacion").ToString)
            ' The stored number becomes the check state directly: 0 gives Unchecked, 1 Checked and
            ' 2 Indeterminate.
            chkrestringe.CheckState = Val(MyData.Rows(0).Item("prestinge").ToString)
            chklock.CheckState = Val(MyData.Rows(0).Item("plock").ToString)
            txtpzmax.Text = Val(MyData.Rows(0).Item("prestinmax").ToString)
            txtmaxdesc.Text = Reemplazardecimales(MyData.Rows(0).Item("pdescuenta").ToString)

            txtacc.Text = MyData.Rows(0).Item("pncombo").ToString
            txtacc1.Text = MyData.Rows(0).Item("pncombo1").ToString
            txtacc2.Text = MyData.Rows(0).Item("pncombo2").ToString
            txtcod.Text = Val(MyData.Rows(0).Item("pcont1").ToString)
            txtcod1.Text = Val(MyData.Rows(0).Item("pcont2").ToString)
            txtcod2.Text = Val(MyData.Rows(0).Item("pcont3").ToString)

            txtlitros.Text = Reemplazardecimales(MyData.Rows(0).Item("plitros").ToString)
            txtgrado.Text = Val(MyData.Rows(0).Item("pgrados").ToString)
            txtespecie.Text = MyData.Rows(0).Item("pespecie").ToString

            txtubicaplace.Text = MyData.Rows(0).Item("pubicaplace").ToString

            ' tasaDentro stays 0 unless ptasac holds numeric text, so an empty or textual value
            ' does not raise a conversion error.
            Dim tasaDentro As Double = 0
            If IsNumeric(MyData.Rows(0).Item("ptasac").ToString) Then tasaDentro = MyData.Rows(0).Item("ptasac").ToString

            ChkVendeNegativo.CheckState = Val(MyData.Rows(0).Item("pwneg").ToString)
            lblvtasalocal.Text = My_Formati(tasaDentro, decTot, 1)
            llenarContornos()

            ' The modify-and-add menu item is enabled only while a product is loaded; the clearing
            ' branch disables it.
            ModificarYAgregarToolStripMenuItem.Enabled = True

            ' Both branches end with the same four calls, and IEstadistica receives whether a
            ' product was found.
            CalcularVmonedas()
            IEstadistica(True)
            loExplica()
            KeepCostoOriginal()
        Else
            ' The clearing branch also resets controls the load branch leaves to other methods:
            ' lblprcosto1, lblprcosto2, txteiva1, the three cmbacc combos and the pbc picture
            ' boxes.
            txtcode.Text = ""
            txtdescribe.Text = ""
            Label37.Text = ""
            txtiddep.Text = "0"
            txtdepartamento.Text = ""
            Txtidsublinea.Text = 0
            TxtsubDepartamento.Text = ""

            txtidprovee.Text = "0"
            txtprovee.Text = ""
            txtextras.Text = ""
            lblCostoOtrMoney.Text = 0
            lblcostohistoric.Text = 0
            cmbtipoA.Text = DevTipoProdSTR(0)
            cmbClasificaDish.Text = DevClasificaDishSTR(0)
            txtcostfact.Text = 0
            txtprcosto1.Text = 0
            txtprcosto2.Text = 0
            lblprcosto1.Text = 0
            lblprcosto2.Text = 0
            cmbmonedappal.Text = DevMonedaSTR(0)

            txtprecio1.Text = "0"
            txtprecio2.Text = "0"
            txtprecio3.Text = "0"
            txtprecio4.Text = "0"
            txtprecio5.Text = "0"
            txtpr1.Text = "0"
            txtpr2.Text = "0"
            txtpr3.Text = "0"
            txtpr4.Text = "0"
            txtpr5.Text = "0"
            txt2mas.Text = 0
            txt3mas.Text = 0
            cmbuni.Text = "UNI"
            ' The tax rate box is zeroed directly below instead of through llenarceldasIva.
            cmbiva.Text = ""
            cmbimpresion.Text = DevComandaSTR(0)
            txteiva1.Text = 0

            ' This overwrites the DevTipoProdSTR(0) value set earlier in this branch, so the type
            ' combo ends up blank.
            cmbtipoA.Text = ""
            txtexistencia.Text = 0
            txtdeposito1.Text = 0
            txtdeposito2.Text = 0
            txtdeposito3.Text = 0
            txtdeposito4.Text = 0
            txtdeposito5.Text = 0
            txtdeposito6.Text = 0
            txtdeposito7.Text = 0
            txtdeposito8.Text = 0
            txtdeposito9.Text = 0
            txtdeposito10.Text = 0
            txtcomprometido.Text = "0"
            txtenproduce.Text = "0"
            txtagotado.Text = "0"
            lblcostocopy.Text = "0"

            lblcostoponderado.Text = "0"
            lblinventinicial.Text = "0"
            lblcostoinicial.Text = "0"

            lblentradas.Text = "0"
            lblcostoentradas.Text = "0"
            lblsalidas.Text = "0"
            lblcostosalidas.Text = "0"

            lblajustado.Text = "0"
            lblcostoajustado.Text = "0"
            lblcantproduce.Text = 0
            lblcostoproduce.Text = 0
            lblcantingproduce.Text = 0
            lblcostoingproduce.Text = 0

            LbltrasladosaSuc.Text = 0
            LbltrasladosdesdeSuc.Text = 0

            lblhoysale.Text = "0"
            lblhoytotal.Text = "0"
            lblhoyentra.Text = "0"
            lblhoyentratotal.Text = "0"
            lblutimafecha.Text = ""
            chkrestringe.CheckState = CheckState.Unchecked
            chklock.CheckState = CheckState.Unchecked

            txtpzmax.Text = 0
            txtmaxdesc.Text = 0
            cmbacc.Text = "Sin Contorno"
            cmbacc1.Text = "Sin Contorno"
            cmbacc2.Text = "Sin Contorno"

            txtacc.Text = ""
            txtacc1.Text = ""
            txtacc2.Text = ""
            txtcod.Text = 0
            txtcod1.Text = 0
            txtcod2.Text = 0

            txtlitros.Text = 0
            txtgrado.Text = 0
            txtespecie.Text = ""
            txtubicaplace.Text = ""

            lblvtasalocal.Text = 0
            ChkVendeNegativo.CheckState = CheckState.Unchecked

            pbc.Image = Nothing
            pbc1.Image = Nothing
            pbc2.Image = Nothing
            txtalerta.Clear()
            ModificarYAgregarToolStripMenuItem.Enabled = False

            CalcularVmonedas()
            IEstadistica(False)
            loExplica()
            KeepCostoOriginal()
        End If
    End Sub

    ''' <summary>
    ''' Maps the tax name in cmbiva to one of the rates Iva1, Iva2 or Iva3 by comparing it with
    ''' DevTaxNameSTR(1) to DevTaxNameSTR(3). Any other text, including an empty combo, gives 0. For
    ''' example, when cmbiva shows DevTaxNameSTR(2), txteiva1 receives Iva2.
    ''' </summary>
    Sub llenarceldasIva()
        Dim viva As Double = 0

        If cmbiva.Text = DevTaxNameSTR(1) Then
            viva = Iva1
        ElseIf cmbiva.Text = DevTaxNameSTR(2) Then
            viva = Iva2
        ElseIf cmbiva.Text = DevTaxNameSTR(3) Then
            viva = Iva3
        Else
            viva = 0
        End If
        ' The Double is converted implicitly to text for the box.
        txteiva1.Text = viva

    End Sub

    ''' <summary>
    ''' Prepares the form for a new product whose code is bfind. It clears everything first,
    ''' disables the search button and box, and unlocks the fields. It then locks stock, cost and
    ''' the first two prices again unless lblcrearaqui reads 0.
    ''' </summary>
    Friend Sub crearFromCompras(bfind As String)
        Esnuevo = 1
        toton = True

        ' The clear must come first; otherwise it would wipe the code and supplier written below.
        Mi_carga(False)
        LlamalistaSTR()

        Button1.Enabled = False
        txtsearch.Enabled = False

        ' The code is stored in upper case, so "abc12" becomes "ABC12".
        txtcode.Text = bfind.ToUpper
        ' Unlocking makes every text field editable; the assignments that follow then put stock,
        ' cost and the first two prices back to read-only.
        Inv_bloqCotroles(False)
        ' The supplier id comes from the box's Tag. The name is looked up only when Val of the Tag
        ' is above 0; otherwise txtprovee keeps the blank from the clear.
        txtidprovee.Text = txtidprovee.Tag
        If Val(txtidprovee.Tag) > 0 Then txtprovee.Text = DevolverNombreProveedorSTR(Val(txtidprovee.Tag), False)
        pbpicture.Image = Nothing
        cmdprovee.Enabled = True
        txtidprovee.ReadOnly = True
        txtexistencia.ReadOnly = True
        txtdeposito1.ReadOnly = True
        txtdeposito2.ReadOnly = True
        txtdeposito3.ReadOnly = True
        txtdeposito4.ReadOnly = True
        txtdeposito5.ReadOnly = True
        txtdeposito6.ReadOnly = True
        txtdeposito7.ReadOnly = True
        txtdeposito8.ReadOnly = True
        txtdeposito9.ReadOnly = True
        txtdeposito10.ReadOnly = True
        txtprecio1.ReadOnly = True
        txtprecio2.ReadOnly = True
        txtcostfact.ReadOnly = True
        txtprcosto1.ReadOnly = True
        txtprcosto2.ReadOnly = True
        chkrestringe.Enabled = True
        txtpzmax.ReadOnly = False
        txtmaxdesc.ReadOnly = False

        txtdescribe.Focus()

        ' The label text is compared numerically with 0. Only in that case are the stock, deposit,
        ' cost and first two price boxes, plus the supplier id, reopened for entry.
        If lblcrearaqui.Text = 0 Then
            txtexistencia.ReadOnly = False
            txtdeposito1.ReadOnly = False
            txtdeposito2.ReadOnly = False
            txtdeposito3.ReadOnly = False
            txtdeposito4.ReadOnly = False
            txtdeposito5.ReadOnly = False
            txtdeposito6.ReadOnly = False
            txtdeposito7.ReadOnly = False
            txtdeposito8.ReadOnly = False
            txtdeposito9.ReadOnly = False
            txtdeposito10.ReadOnly = False

            txtcostfact.ReadOnly = False
            txtprcosto1.ReadOnly = False
            txtprcosto2.ReadOnly = False
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            cmdprovee.Enabled = True
            txtidprovee.ReadOnly = False
        End If
        ' The currency combo stays as Inv_bloqCotroles left it (enabled) unless PvpEnOtraMOneda is
        ' False.
        If PvpEnOtraMOneda = False Then cmbmonedappal.Enabled = False

    End Sub

    ''' <summary>
    ''' falsep True locks the form and False unlocks it. Text boxes get ReadOnly = falsep. The flag
    ''' is then inverted so buttons, combos and menu items get Enabled = Not falsep.
    ''' Inv_bloqCotroles(True) therefore makes the text read-only and disables the buttons, while
    ''' Inv_bloqCotroles(False) does the reverse.
    ''' </summary>
    Private Sub Inv_bloqCotroles(falsep As Boolean)
        txtdescribe.ReadOnly = falsep
        txtprovee.ReadOnly = falsep
        txtextras.ReadOnly = falsep

        txtcostfact.ReadOnly = falsep
        txtprcosto1.ReadOnly = falsep
        txtprcosto2.ReadOnly = falsep

        txtprecio1.ReadOnly = falsep
        txtprecio2.ReadOnly = falsep
        txtprecio3.ReadOnly = falsep
        txtprecio4.ReadOnly = falsep
        txtprecio5.ReadOnly = falsep


        txtagotado.ReadOnly = falsep
        txt2mas.ReadOnly = falsep
        txt3mas.ReadOnly = falsep

        txtpzmax.ReadOnly = falsep
        txtmaxdesc.ReadOnly = falsep
        txtgrado.ReadOnly = falsep
        txtlitros.ReadOnly = falsep
        txtespecie.ReadOnly = falsep

        ' The percentage, stock and deposit boxes are only ever set read-only here; a False call
        ' leaves their current state, so callers that unlock must set them explicitly, as
        ' crearFromCompras does.
        If falsep Then

            txtpr1.ReadOnly = falsep
            txtpr2.ReadOnly = falsep
            txtexistencia.ReadOnly = falsep
            txtdeposito1.ReadOnly = falsep
            txtdeposito2.ReadOnly = falsep
            txtdeposito3.ReadOnly = falsep
            txtdeposito4.ReadOnly = falsep
            txtdeposito5.ReadOnly = falsep
            txtdeposito6.ReadOnly = falsep
            txtdeposito7.ReadOnly = falsep
            txtdeposito8.ReadOnly = falsep
            txtdeposito9.ReadOnly = falsep
            txtdeposito10.ReadOnly = falsep

            ' From here on, falsep means "enabled" rather than "read-only".
            falsep = False
        Else
            falsep = True
        End If

        chkrestringe.Enabled = falsep
        cmbmonedappal.Enabled = falsep
        cmdsalvar.Enabled = falsep
        GuardarToolStripMenuItem.Enabled = falsep

        CancelarToolStripMenuItem.Enabled = falsep
        cmdcancel.Enabled = falsep


        cmddepart.Enabled = falsep
        CmdSublinea.Enabled = falsep
        cmbClasificaDish.Enabled = falsep
        cmbimpresion.Enabled = falsep
        cmdprovee.Enabled = falsep

        cmbuni.Enabled = falsep
        cmbiva.Enabled = falsep


        cmbtipoA.Enabled = falsep
        chklock.Enabled = falsep
        DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = falsep
        lnldicelo.Visible = falsep
        txtubicaplace.Enabled = falsep
        ChkVendeNegativo.Enabled = falsep

        ' And binds tighter than Or, so this reads (enabled And type 0) Or (enabled And type 1).
        ' The contour groups are enabled only when unlocking a product whose type code is 0 or 1.
        ' Because And and Or do not short-circuit, DevTipoProdINT runs both times.
        If falsep = True And DevTipoProdINT(cmbtipoA.Text) = 0 Or falsep = True And DevTipoProdINT(cmbtipoA.Text) = 1 Then
            gcont.Enabled = falsep
            gcont1.Enabled = falsep
            gcont2.Enabled = falsep

        Else
            gcont.Enabled = False
            gcont1.Enabled = False
            gcont2.Enabled = False
        End If
    End Sub
End Class
