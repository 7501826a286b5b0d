Imports MySql.Data.MySqlClient

''' <summary>
''' Events of the sales screen: opening and closing the place, the keypad, the item grid, the
''' accounts of a table, the quick-access tables and the actions of its menus and tool strips.
''' </summary>
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ' Set when the order was stored on purpose, so closing does not ask for it again.
    Private PedidoGuardado As Boolean = False

#Region "Abrir y cerrar el puesto"

    Private Sub ventas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ELocal_inicia prepares the grid only while it has fewer than 26 columns, so a form shown
        ' again for another place keeps the columns it already has. The rest of this class reads
        ' the cells by index, from 0 up to 26.
        If dbcuenta.ColumnCount < 26 Then ELocal_inicia(dbcuenta)
        LocalIniciaConf()
        ' A currency name already placed in lblmoneda before loading is kept; only an empty label
        ' gets the default currency Mone.
        If lblmoneda.Text = "" Then lblmoneda.Text = Mone.ToString
        Label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        ' The quantity and price boxes are usable only while their option menus are checked.
        ' EscogerCantidadToolStripMenuItem_Click and MnuEscogerPrecios_Click apply the same rule
        ' when those menus are toggled.
        txtcant.Enabled = (EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked)
        TxtPrecio.Enabled = (MnuEscogerPrecios.CheckState = CheckState.Checked)
        mnumoneda1.Text = Mone.ToString : mnuConsult1.Text = Mone.ToString : EnMonedaActualToolStripMenuItem.Text = "En " & Mone.ToString
        mnumoneda2.Text = Monex1.ToString : MnuConsult2.Text = Monex1.ToString : EnMonedaAToolStripMenuItem.Text = "En " & Monex1.ToString
        mnumoneda3.Text = Monex2.ToString : MnuConsult3.Text = Monex2.ToString : EnMonedaBToolStripMenuItem.Text = "En " & Monex2.ToString
        ' The second and third currencies are offered only when OtraMonedaFac is on and the
        ' currency has a non-empty name.
        mnumoneda2.Visible = OtraMonedaFac And Monex1.ToString <> ""
        mnumoneda3.Visible = OtraMonedaFac And Monex2.ToString <> ""
        ParkingControlToolStripMenuItem.Visible = ParkCrlMdl
        Me.Text = "Ventas - " & lblTipoPlace.Text & " " & lblNroPlace.Text

        ' Only tables and bars are split into accounts; the other places always use account 1.
        lblcuenta.Text = 1
        ' The account list, the transfer tool and the first/next account buttons depend on
        ' PuestoConCuentas, which is true only for place types 0 and 1.
        Dim conCuentas As Boolean = PuestoConCuentas()
        tllistcuenta.Enabled = conCuentas : tltransfiere.Enabled = conCuentas
        tlfirst.Enabled = conCuentas : tlnext.Enabled = conCuentas
        ' A delivery already billed waits for the dispatch to be confirmed (GetDataNPlaces marks it).
        Isdelivery = (CStr(lblncliente.Tag) = "BL-FCT-DEL")
        ' Delivery data can be opened only from a place of type 3.
        tldelivery.Enabled = (DevTiposPuestosINT(lblTipoPlace.Text) = 3)
        Areservar = 0
        ' Areservar starts at 0 for every place. It becomes 1 only when this place's npide row has
        ' ncuenta 3, the same number GuardarEstadoPuesto sends for a reserved place. When there is
        ' no row, the place stays unreserved.
        Dim cab As DataTable = ConsultaParam("select ncuenta from npide where nmesa=@n and ntipoi=@t;", "@n", CInt(Val(lblNroPlace.Text)), "@t", DevTiposPuestosINT(lblTipoPlace.Text))
        ' A reserved place has no order to reload its name from, so it is read from its own row.
        If cab.Rows.Count > 0 AndAlso Val(cab.Rows(0)("ncuenta").ToString) = 3 Then Areservar = 1 : GetDataNPlaces(DevTiposPuestosINT(lblTipoPlace.Text), CInt(Val(lblNroPlace.Text)))
        ' While this station has the place open, other stations find it locked (CheckTableOn).
        BloquearODesbloquearPuestos(DevTiposPuestosINT(lblTipoPlace.Text), CInt(Val(lblNroPlace.Text)), True)

        ' The quick-access tables are rebuilt from their files on every load, and their titles are
        ' reset in case the last place left them in edit mode. The account totals are refreshed
        ' before the input controls are cleared.
        lbltablecontrolA.Text = "Acceso Rápido A" : lbltablecontrolB.Text = "Acceso Rápido B"
        CrearTablaAcceso(tl1, BotonA, CantLineasA, CantColumnasA, "A")
        CrearTablaAcceso(tl2, BotonB, CantLineasB, CantColumnasB, "B")
        ActualizarCuentasActivas()
        Limpiarctrls()
    End Sub

    Private Sub ventas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtsearch.Focus()
        ' A place that has been open with items for too long raises the fraud alert.
        If dbcuenta.RowCount > 0 And LblFechaInicia.Text <> "" Then AnalizarMesa()
    End Sub

    ''' <summary>
    ''' Closing runs in a fixed order. First the unsaved quick sale can still cancel the close. Then
    ''' pending table edits are saved and the place's state is written. Only then are the per-place
    ''' labels and flags reset for the next place.
    ''' </summary>
    Private Sub ventas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A quick sale left without billing is kept only with the supervisor's consent.
        If lblTipoPlace.Text = "QuickSale" And Not PedidoGuardado And dbcuenta.RowCount > 0 Then
            ' When SalvarQuickSales returns False, the close is cancelled before anything is saved
            ' or reset, so the place stays open, locked and unchanged.
            If Not SalvarQuickSales() Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Closing while the quick-access tables are being configured stores them, as a second
        ' click on the configure menu would, so the edits are not lost.
        If inEdit Then
            GuardarTablaAcceso(BotonA, "A")
            GuardarTablaAcceso(BotonB, "B")
            inEdit = False
        End If
        If FormIsOpenYet("Htabla") Then Htabla.Close()
        ' False is passed so the place is not locked again: the window is going away, and other
        ' stations may open the place.
        GuardarEstadoPuesto(False)
        LocalSaveConf()
        ' The window is shown again for the next place, so what belongs to this one is reset.
        LblMesname.Text = ""
        LimpiarClientes()
        LblDespachador.Text = ""
        PorIrme = 0
        Areservar = 0
        Isdelivery = False
        lblncliente.Tag = ""
        EditandoPrecioN = False
        ' PedidoGuardado goes back to False so the next quick sale on this reused window is asked
        ' about again when it closes.
        PedidoGuardado = False
        lblcuenta.Text = 1
        ModoBalanzaToolStripMenuItem.Checked = False
        ComoBuscoAqui = 0
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Writes the state of the place in npide (EN_UsoAll): with items it stays busy (1), printed
    ''' pre-invoice (2) or billed delivery (5); without items it is reserved (3) or freed (0).
    ''' EN_UsoAll leaves the place unlocked, so while the window stays open it is locked again.
    ''' </summary>
    Friend Sub GuardarEstadoPuesto(Optional sigueAbierto As Boolean = True)
        ' Nothing is written while the place has no type or a number of 0 or less.
        If lblTipoPlace.Text = "" Or Val(lblNroPlace.Text) <= 0 Then Exit Sub
        Dim tipo As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        ' Items take priority over a reservation. Example: with items, PorIrme 1 and Isdelivery
        ' True, the state goes 1, then 2, then 5, so the delivery wins. With no items and
        ' Areservar 1 it is 3; otherwise it stays 0.
        Dim estado As Short = 0
        If PuestoConItems(CInt(Val(lblNroPlace.Text)), tipo) Then
            estado = 1
            If PorIrme = 1 Then estado = 2
            If Isdelivery Then estado = 5
        ElseIf Areservar = 1 Then
            estado = 3
        End If
        ' A place that has no start date or hour yet takes the cash-day date and the current hour
        ' shown on Main.
        Dim fecha As String = LblFechaInicia.Text
        If fecha = "" Then fecha = Main.lblfecaja.Text
        Dim hora As String = LblHoraInicia.Text
        If hora = "" Then hora = Main.LblHora.Text
        ' The type is passed as the first letter of lblTipoPlace (for example "QuickSale" gives
        ' "Q"). The percentage and amount labels go through NumeroDe, and the customer id and
        ' order number through Val.
        EN_UsoAll(CChar(Strings.Left(lblTipoPlace.Text, 1)), CInt(Val(lblNroPlace.Text)), estado, fecha, hora, LblMesname.Text, CInt(Val(LblIdCl.Text)),
                  LblRifCL.Text, lblncliente.Text, LblDirCL.Text, LblTelCL.Text, NumeroDe(lblmidesc.Text), NumeroDe(LblDesc1.Text),
                  NumeroDe(lblmiserv.Text), NumeroDe(lblserv1.Text), LblDespachador.Text, CInt(Val(LblPedido.Text)), LblEmailCL.Text)
        ' Relocking right after the write keeps other stations out while this window stays on the
        ' place.
        If sigueAbierto Then BloquearODesbloquearPuestos(tipo, CInt(Val(lblNroPlace.Text)), True)
    End Sub

    ''' <summary>
    ''' True when place nro of type tipo holds items in npedido, in any of its accounts.
    ''' </summary>
    Private Function PuestoConItems(ByVal nro As Integer, ByVal tipo As Integer) As Boolean
        ' There is no lcuenta filter, so the count covers every account of the place. An empty
        ' result or a count of 0 gives False.
        Dim items As DataTable = ConsultaParam("select count(*) as n from npedido where lmesa=@n and ltipoi=@t;", "@n", nro, "@t", tipo)
        Return items.Rows.Count > 0 AndAlso Val(items.Rows(0)("n").ToString) > 0
    End Function

    ''' <summary>
    ''' The service and discount percentages of the sale travel with its items (nserv1, ndesc1),
    ''' which is where AbrirCuentaPLace reads them back.
    ''' </summary>
    Friend Sub GuardarServicioYDescuento()
        ' Only the rows of the current account, mapped through DevNumeroCuentaAjustadoInt, are
        ' updated, so other accounts keep their own percentages. An account with no items stores
        ' nothing.
        EjecutaParam("update npedido set nserv1=@s, ndesc1=@d where lmesa=@n and ltipoi=@t and lcuenta=@c;",
                     "@s", NumeroDe(lblmiserv.Text), "@d", NumeroDe(lblmidesc.Text), "@n", CInt(Val(lblNroPlace.Text)),
                     "@t", DevTiposPuestosINT(lblTipoPlace.Text), "@c", DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text))))
    End Sub

    ''' <summary>
    ''' A discount or service percentage (into lblmidesc or lblmiserv) given on a payment window: the
    ''' sale is summed again and the percentages are stored with its items.
    ''' </summary>
    Friend Sub PonerPorcentaje(ByVal etiqueta As Label, ByVal porc As Double)
        ' The label is set first so AutoSumaFac recomputes the totals with the new percentage. The
        ' percentages are then stored with the items.
        etiqueta.Text = porc
        AutoSumaFac()
        GuardarServicioYDescuento()
    End Sub

    ''' <summary>
    ''' The blinking stops by itself once LblCode is emptied. The colour is restored to black so the
    ''' description does not stay red.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' While an item is located and waits for its quantity, its description blinks.
        If LblCode.Text = "" Then
            Timer1.Enabled = False
            lblfind.ForeColor = Color.Black
            Exit Sub
        End If
        ' Each tick swaps the colour between DarkRed and Black.
        If lblfind.ForeColor = Color.DarkRed Then lblfind.ForeColor = Color.Black Else lblfind.ForeColor = Color.DarkRed
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' One-shot notice after a lookup: the discount of the located product, or back to the
        ' search box after a code that was not found.
        Timer2.Enabled = False
        ' lbladd.Tag "A" marks a located product that has a discount. It is cleared first so the
        ' 3000 ms notice shows only once per lookup.
        If CStr(lbladd.Tag) = "A" Then
            lbladd.Tag = ""
            MensajeEmergenteTopText("Producto con descuento de " & NumeroDe(lbldcto_prod.Text) & "%", lblfind, 3000)
        ElseIf LblCode.Text = "" Then
            txtsearch.Focus()
        End If
    End Sub

#End Region

#Region "Campos de entrada y teclado"

    Private Sub txtsearch_LostFocus(sender As Object, e As EventArgs) Handles txtsearch.LostFocus
        ' ModoBalanza and the itemised ticket keep their own colour on the search box.
        If ComoBuscoAqui = 0 Then txtsearch.BackColor = Color.White
    End Sub

    Private Sub txtcant_LostFocus(sender As Object, e As EventArgs) Handles txtcant.LostFocus
        txtcant.BackColor = Color.White
    End Sub

    Private Sub TxtPrecio_GotFocus(sender As Object, e As EventArgs) Handles TxtPrecio.GotFocus
        ' elan 1 tells Teclado that the keypad now writes into the price box. The whole price is
        ' selected so the first key typed replaces it.
        elan = 1
        If TxtPrecio.Text <> "" Then
            TxtPrecio.SelectionStart = 0
            TxtPrecio.SelectionLength = Len(TxtPrecio.Text)
        End If
        If TxtPrecio.Enabled Then TxtPrecio.BackColor = Color.LightGreen
    End Sub

    Private Sub TxtPrecio_LostFocus(sender As Object, e As EventArgs) Handles TxtPrecio.LostFocus
        TxtPrecio.BackColor = Color.White
        ' On leaving, a numeric price is rewritten with decTot decimals; text that is not numeric
        ' is left as typed.
        If IsNumeric(TxtPrecio.Text) Then TxtPrecio.Text = My_Formati(CDbl(TxtPrecio.Text), decTot, 1)
    End Sub

    Private Sub TxtPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrecio.KeyPress
        ' A price takes digits and the decimal separator, as the quantity box does.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        ' Any key other than a digit, Backspace, a separator or Enter is swallowed.
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Or e.KeyChar = "." Or e.KeyChar = ChrW(Keys.Enter) Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then PrecioListo()
    End Sub

    ''' <summary>
    ''' After the price the quantity is asked, or the item goes in with quantity 1 when the
    ''' quantity box is not used.
    ''' </summary>
    Private Sub PrecioListo()
        ' txtcant.Text is set to 1 before EmularQuanty, so with the quantity box disabled every
        ' priced item enters as one unit.
        If txtcant.Enabled Then
            txtcant.Focus()
        Else
            txtcant.Text = 1
            EmularQuanty()
        End If
    End Sub

    ''' <summary>
    ''' The keypad writes into the box that had the focus (elan: 0 search, 1 price, 2 quantity);
    ''' "&lt;" empties it and Enter does what Enter does in that box.
    ''' </summary>
    Private Sub Teclado(tecla As String)
        ' Any elan other than 1 or 2 writes to the search box. Example: elan 2 targets txtcant.
        ' When the target box is disabled, every key is ignored, including Enter.
        Dim destino As Control = txtsearch
        If elan = 1 Then destino = TxtPrecio
        If elan = 2 Then destino = txtcant
        If Not destino.Enabled Then Exit Sub
        If tecla = "<" Then
            destino.Text = ""
        ElseIf tecla = "." Then
            ' The "." key appends the separator that Cambiadecimales returns, matching what
            ' TxtPrecio_KeyPress does with a typed point.
            destino.Text += Chr(Cambiadecimales("."))
        ElseIf tecla = vbCr Then
            ' Enter acts by box: elan 0 runs the search, 1 runs PrecioListo, and anything else
            ' runs ProMaked(False). It then returns without taking the focus back, leaving it
            ' wherever those steps put it.
            If elan = 0 Then
                EjecutarTxtSearckProcess()
            ElseIf elan = 1 Then
                PrecioListo()
            Else
                ProMaked(False)
            End If
            Exit Sub
        Else
            destino.Text += tecla
        End If
        destino.Focus()
        ' The caret goes to the end so the next keypad digit is appended, not inserted.
        If TypeOf destino Is TextBox Then CType(destino, TextBox).SelectionStart = destino.Text.Length
    End Sub

    ''' <summary>
    ''' The keypad buttons map to keys by position, not by their numbers: Button1 is 7, Button26 is
    ''' 1, Button34 is 0, Button35 the separator, Button36 clear and Button37 Enter.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Teclado("7")
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Teclado("8")
    End Sub
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Teclado("9")
    End Sub
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Teclado("4")
    End Sub
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Teclado("5")
    End Sub
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Teclado("6")
    End Sub
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Teclado("1")
    End Sub
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Teclado("2")
    End Sub
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        Teclado("3")
    End Sub
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        Teclado("0")
    End Sub
    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        Teclado(".")
    End Sub
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        Teclado("<")
    End Sub
    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        Teclado(vbCr)
    End Sub

#End Region

#Region "Renglones de la cuenta"

    Private Sub dbcuenta_Click(sender As Object, e As EventArgs) Handles dbcuenta.Click
        SeleccionarRenglon()
    End Sub

    Private Sub dbcuenta_KeyUp(sender As Object, e As KeyEventArgs) Handles dbcuenta.KeyUp
        SeleccionarRenglon()
    End Sub

    ''' <summary>
    ''' slrow keeps the last chosen row for the menus. Clicks and key releases (arrow navigation)
    ''' both update it, and an empty grid leaves it as it was.
    ''' </summary>
    Private Sub SeleccionarRenglon()
        If dbcuenta.RowCount = 0 OrElse dbcuenta.CurrentRow Is Nothing Then Exit Sub
        slrow = dbcuenta.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' A stale slrow, left over after rows were reloaded, falls back to the first row instead of
    ''' failing. Example: slrow 5 on a 3-row grid becomes 0. Only an empty grid returns False.
    ''' </summary>
    Private Function RenglonValido() As Boolean
        If dbcuenta.RowCount = 0 Then Return False
        If slrow < 0 Or slrow >= dbcuenta.RowCount Then slrow = 0
        Return True
    End Function

    Private Sub tlquitar1_Click(sender As Object, e As EventArgs) Handles tlquitar1.Click
        QuitarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub QuitarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitarToolStripMenuItem.Click
        ' Removal is blocked while the quick-access tables are being edited, and also while a
        ' billed delivery waits for its dispatch confirmation.
        If inEdit Then Exit Sub
        If Isdelivery Then
            MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega")
            Exit Sub
        End If
        If Not RenglonValido() Then Exit Sub
        ' Column 0 holds the quantity, column 1 the code and column 2 the description.
        Dim total As Double = NumeroDe(dbcuenta.Item(0, slrow).Value)
        Dim cant As Double = total
        ' Example: with quantity 3, an answer of 2 removes 2 and QuitarRenglon leaves 1. An answer
        ' of 0, a negative one or 4 is refused, and an empty answer (Cancel) stops. A quantity of
        ' 1 or less, such as 0.5, is removed whole after a yes/no question.
        If total > 1 Then
            Dim resp As String = InputBox("¿Cuántos desea quitar de " & CStr(dbcuenta.Item(2, slrow).Value) & "?", "Quitar Producto", CStr(total))
            If resp = "" Then Exit Sub
            cant = NumeroDe(resp)
            If cant <= 0 Or cant > total Then
                MsgBox("¡Cantidad Incorrecta!", MsgBoxStyle.Exclamation, "Quitar Producto")
                Exit Sub
            End If
        ElseIf MsgBox("¿Desea quitar " & CStr(dbcuenta.Item(2, slrow).Value) & " de la cuenta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Quitar Producto") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' When DevItemsYes is above 0, removal needs authorisation through Seguro(42). HRespA is
        ' cleared first so a True left by an earlier authorisation cannot let this one through.
        If DevItemsYes > 0 Then
            HRespA = False
            Seguro(42, "Quitar Producto (" & cant & " x " & CStr(dbcuenta.Item(1, slrow).Value) & " - " & CStr(dbcuenta.Item(2, slrow).Value) & ")")
            If Not HRespA Then Exit Sub
        End If
        ' The grid is reloaded only when the row was really given back.
        If QuitarRenglon(slrow, cant) Then RecargarPuestos()
        txtsearch.Focus()
    End Sub

    Private Sub QuitarTodosLosProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitarTodosLosProductosToolStripMenuItem.Click
        If inEdit Then Exit Sub
        If Isdelivery Then
            MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega")
            Exit Sub
        End If
        If dbcuenta.RowCount = 0 Then Exit Sub
        If MsgBox("¿Desea quitar todos los productos de la cuenta actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Quitar Todos Los Productos") = MsgBoxResult.No Then Exit Sub
        If DevItemsYes > 0 Then
            HRespA = False
            Seguro(42, "Quitar Todos los Productos (" & lblTipoPlace.Text & " " & lblNroPlace.Text & " Cuenta " & lblcuenta.Text & ")")
            If Not HRespA Then Exit Sub
        End If
        ' Items already sent to the kitchen get one cancellation ticket for the whole account.
        If GetCmdsAnularOrders(0, 0, True) Then EstructurarComandasdeAnulacion(False, CInt(Val(LblPedido.Text)))
        ' Each row is removed with its whole quantity and anularComanda False, because the single
        ' cancellation above already covers the kitchen. A row that QuitarRenglon refuses is
        ' skipped and the loop goes on.
        For fila As Integer = dbcuenta.RowCount - 1 To 0 Step -1
            QuitarRenglon(fila, NumeroDe(dbcuenta.Item(0, fila).Value), False)
        Next
        RecargarPuestos()
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Gives back cant units of the item in the row: its committed stock and side items return,
    ''' a cancellation goes to the kitchen when it was already sent, the return is recorded in
    ''' itemsremove and the row is reduced or deleted in npedido.
    ''' </summary>
    Private Function QuitarRenglon(fila As Integer, cant As Double, Optional anularComanda As Boolean = True) As Boolean
        ' Cell columns read here: 1 code, 2 description, 8 kind (den), 0 quantity, 3 price, 6
        ' passed on to the return record, 10 and 11 kitchen status, 12 to 14 side items, and 26
        ' the item id in npedido.
        Dim codigo As String = CStr(dbcuenta.Item(1, fila).Value)
        Dim describe As String = CStr(dbcuenta.Item(2, fila).Value)
        Dim den As Integer = CInt(Val(dbcuenta.Item(8, fila).Value))
        Dim total As Double = NumeroDe(dbcuenta.Item(0, fila).Value)
        Dim precio As Double = NumeroDe(dbcuenta.Item(3, fila).Value)
        Dim resultado As Integer = 1
        ' resultado starts at 1, so kinds 4 and 5 skip the stock step and pass. Kind 1 goes
        ' through pro.Des_Combos_Compromete, and every other kind through
        ' pro.Des_ComprometeProducts.
        If den = 1 Then
            resultado = pro.Des_Combos_Compromete(codigo, cant, 0)
        ElseIf den <> 4 And den <> 5 Then
            resultado = pro.Des_ComprometeProducts(codigo, cant, 0)
        End If
        ' A result other than 1 stops the removal before the side items, the kitchen or npedido
        ' are touched.
        If resultado <> 1 Then
            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
            Return False
        End If
        ' Each side item named in columns 12 to 14 is given back with the same quantity removed
        ' from the dish.
        For col As Integer = 12 To 14
            If CStr(dbcuenta.Item(col, fila).Value) <> "" Then devolvercont(CStr(dbcuenta.Item(col, fila).Value), cant)
        Next
        ' A cancellation ticket goes out only when column 10 is above 0 and column 11 is "i", the
        ' mark tlmsgkit also treats as already printed.
        If anularComanda And Val(dbcuenta.Item(10, fila).Value) > 0 And CStr(dbcuenta.Item(11, fila).Value) = "i" Then
            If GetCmdsAnularOrders(fila, cant, False) Then EstructurarComandasdeAnulacion(False, CInt(Val(LblPedido.Text)))
        End If
        Dim tipo As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        Dim cuenta As Integer = DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text)))
        ' The return is recorded in itemsremove before the row changes, with the cash-day date,
        ' the current hour and this station's cash box.
        InforMarDevolucionesFromVentasAdd(CInt(Val(LblPedido.Text)), tipo, CInt(Val(lblNroPlace.Text)), cuenta, Main.lblfecaja.Text, Main.LblHora.Text, cant, codigo, describe, precio,
                                          CStr(dbcuenta.Item(6, fila).Value), den, LblMesname.Text, 0, GetIdNombreCaja(EstacionDiarioTurno))
        Dim iditem As String = CStr(dbcuenta.Item(26, fila).Value)
        ' Example: with quantity 3, removing 3 or more deletes the row by its id; removing 2
        ' rewrites it as 1 unit at the same price.
        If cant >= total Then
            BorrarItemEspecifico(iditem, CInt(Val(lblNroPlace.Text)), tipo, cuenta)
        Else
            ModificarExisteItemUpDown(iditem, total - cant, precio, CInt(Val(lblNroPlace.Text)), tipo, cuenta)
        End If
        TrazasLogs("Devolución de Item|Pedido: " & LblPedido.Text & "|" & cant & " x " & codigo & " " & describe & " x " & My_Formati(precio, decTot, 1))
        Return True
    End Function

    Private Sub tlmsgkit_Click(sender As Object, e As EventArgs) Handles tlmsgkit.Click
        If Not RenglonValido() Then Exit Sub
        ' A note cannot be changed once the kitchen order was printed.
        If CStr(dbcuenta.Item(11, slrow).Value) = "i" Then
            MsgBox("¡Ya fué impresa la orden de Cocina (comanda)!", MsgBoxStyle.Information, "No puede editar una orden ya impresa")
            Exit Sub
        End If
        ' The current note from column 15 is offered as the default. An empty answer cancels, so a
        ' note cannot be erased here, and a longer one is cut to 100 characters.
        Dim nota As String = InputBox("Mensaje para la cocina sobre " & CStr(dbcuenta.Item(2, slrow).Value), "Mensaje a Cocina", CStr(dbcuenta.Item(15, slrow).Value))
        If nota = "" Then Exit Sub
        IncluirComentarioItem(CStr(dbcuenta.Item(26, slrow).Value), Strings.Left(nota, 100), CInt(Val(lblNroPlace.Text)), DevTiposPuestosINT(lblTipoPlace.Text), DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text))))
        RecargarPuestos()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        tlmsgkit.PerformClick()
    End Sub

    Private Sub tlcontorno_Click(sender As Object, e As EventArgs) Handles tlcontorno.Click
        ' The side items of the selected dish are chosen again from its product's settings.
        If Not RenglonValido() Then Exit Sub
        If lblfind.Text <> "" Then
            MsgBox("¡No puede cambiar contornos mientras tenga un producto ubicado!", MsgBoxStyle.Information, "Contornos")
            Exit Sub
        End If
        If CStr(dbcuenta.Item(11, slrow).Value) = "i" Then
            MsgBox("¡Ya fué impresa la orden de Cocina (comanda)!", MsgBoxStyle.Information, "No puede editar una orden ya impresa")
            Exit Sub
        End If
        Dim prod As DataTable = ConsultaParam("select pncombo,pcont1,pncombo1,pcont2,pncombo2,pcont3 from productos where pcode=@c;", "@c", CStr(dbcuenta.Item(1, slrow).Value))
        ' A product that is missing from productos, or whose pcont1, pcont2 and pcont3 are all 0,
        ' has no side items to choose.
        If prod.Rows.Count = 0 OrElse (Val(prod.Rows(0)("pcont1").ToString) = 0 And Val(prod.Rows(0)("pcont2").ToString) = 0 And Val(prod.Rows(0)("pcont3").ToString) = 0) Then
            MsgBox("¡Este producto no tiene contornos!", MsgBoxStyle.Information, "Contornos")
            Exit Sub
        End If
        ' The row's current side items are given back first, at its quantity, so ContornearHere
        ' can commit the new choice for the same quantity without counting any twice.
        Dim cant As Double = NumeroDe(dbcuenta.Item(0, slrow).Value)
        For col As Integer = 12 To 14
            If CStr(dbcuenta.Item(col, slrow).Value) <> "" Then devolvercont(CStr(dbcuenta.Item(col, slrow).Value), cant)
        Next
        ' Each pncombo name goes into a Text and the matching pcont value into a Tag, in three
        ' pairs, before the row id is handed to ContornearHere.
        ct1.Text = prod.Rows(0)("pncombo").ToString : ct1.Tag = Val(prod.Rows(0)("pcont1").ToString)
        ct2.Text = prod.Rows(0)("pncombo1").ToString : ct2.Tag = Val(prod.Rows(0)("pcont2").ToString)
        ct3.Text = prod.Rows(0)("pncombo2").ToString : ct3.Tag = Val(prod.Rows(0)("pcont3").ToString)
        txtcant.Text = cant
        ContornearHere(CStr(dbcuenta.Item(26, slrow).Value))
        Limpiarctrls()
        RecargarPuestos()
    End Sub

#End Region

#Region "Cuentas del puesto"

    Private Function PuestoConCuentas() As Boolean
        Dim tipo As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        Return tipo = 0 Or tipo = 1
    End Function

    ''' <summary>
    ''' Shows account n (1 to 10) of the table or bar.
    ''' </summary>
    Private Sub CambiarCuenta(n As Integer)
        If Not PuestoConCuentas() Then Exit Sub
        If lblfind.Text <> "" Then
            MsgBox("¡No puede cambiar de cuenta mientras tenga un producto ubicado!", MsgBoxStyle.Information, "Cuentas")
            Exit Sub
        End If
        ' An out-of-range number falls back to account 1, and a located product blocks the change
        ' until it is added or cleared.
        If n < 1 Or n > 10 Then n = 1
        lblcuenta.Text = n
        RecargarPuestos()
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Totals of every account of the place (cuentasAct), how many hold items and their sum.
    ''' </summary>
    Private Sub ActualizarCuentasActivas()
        ' Every slot is zeroed first so an account emptied since the last call shows 0 instead of
        ' its old total.
        For i As Integer = 0 To cuentasAct.Length - 1
            cuentasAct(i) = 0
        Next
        ' Each account is totalled as the sum of lcant times lprecio. Example: account 1 with 2 x
        ' 5 and account 2 with 1 x 5 give 10 and 5, two active accounts and 15 in all.
        Dim t As DataTable = ConsultaParam("select lcuenta, sum(lcant*lprecio) as total from npedido where lmesa=@n and ltipoi=@t group by lcuenta;",
                                           "@n", CInt(Val(lblNroPlace.Text)), "@t", DevTiposPuestosINT(lblTipoPlace.Text))
        Dim activas As Integer = 0
        Dim suma As Double = 0
        For Each r As DataRow In t.Rows
            Dim c As Integer = CInt(Val(r("lcuenta").ToString))
            ' A total is stored only when lcuenta is a valid index of cuentasAct, yet every
            ' returned account still counts as active and adds to the sum.
            If c >= 0 And c < cuentasAct.Length Then cuentasAct(c) = NumeroDe(r("total"))
            activas += 1
            suma += NumeroDe(r("total"))
        Next
        ' Only the menu matching lblcuenta is checked; a value outside 1 to 10 leaves all ten
        ' unchecked.
        Dim menus() As ToolStripMenuItem = {tlct1, tlct2, tlct3, tlct4, tlct5, tlct6, tlct7, tlct8, tlct9, tlct10}
        For i As Integer = 0 To menus.Length - 1
            menus(i).Checked = (i + 1 = Val(lblcuenta.Text))
        Next
        lblactivectas.Text = "Cuentas activas: " & activas
        LblSumaTodasCuentas.Text = My_Formati(suma, decTot, 1)
    End Sub

    Private Sub tlfirst_Click(sender As Object, e As EventArgs) Handles tlfirst.Click
        CambiarCuenta(1)
    End Sub

    Private Sub tlnext_Click(sender As Object, e As EventArgs) Handles tlnext.Click
        ' The accounts cycle: account 3 goes to 4, and account 10 gives 10 Mod 10 + 1, which is 1.
        CambiarCuenta(CInt(Val(lblcuenta.Text)) Mod 10 + 1)
    End Sub

    Private Sub tlct1_Click(sender As Object, e As EventArgs) Handles tlct1.Click
        CambiarCuenta(1)
    End Sub
    Private Sub tlct2_Click(sender As Object, e As EventArgs) Handles tlct2.Click
        CambiarCuenta(2)
    End Sub
    Private Sub tlct3_Click(sender As Object, e As EventArgs) Handles tlct3.Click
        CambiarCuenta(3)
    End Sub
    Private Sub tlct4_Click(sender As Object, e As EventArgs) Handles tlct4.Click
        CambiarCuenta(4)
    End Sub
    Private Sub tlct5_Click(sender As Object, e As EventArgs) Handles tlct5.Click
        CambiarCuenta(5)
    End Sub
    Private Sub tlct6_Click(sender As Object, e As EventArgs) Handles tlct6.Click
        CambiarCuenta(6)
    End Sub
    Private Sub tlct7_Click(sender As Object, e As EventArgs) Handles tlct7.Click
        CambiarCuenta(7)
    End Sub
    Private Sub tlct8_Click(sender As Object, e As EventArgs) Handles tlct8.Click
        CambiarCuenta(8)
    End Sub
    Private Sub tlct9_Click(sender As Object, e As EventArgs) Handles tlct9.Click
        CambiarCuenta(9)
    End Sub
    Private Sub tlct10_Click(sender As Object, e As EventArgs) Handles tlct10.Click
        CambiarCuenta(10)
    End Sub

    ''' <summary>
    ''' Moves the selected item to account n of the same table or bar.
    ''' </summary>
    Private Sub TransferirACuenta(n As Integer)
        If Not PuestoConCuentas() Then Exit Sub
        If Not RenglonValido() Then Exit Sub
        ' Moving an item to the account it is already in does nothing.
        If n = Val(lblcuenta.Text) Then Exit Sub
        If MsgBox("¿Desea transferir " & CStr(dbcuenta.Item(2, slrow).Value) & " a la Cuenta " & n & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Transferir a Cuenta") = MsgBoxResult.No Then Exit Sub
        ' The update matches the item id, the place, the type and the original account, so a row
        ' that has since left that account is not touched. Both account numbers go through
        ' DevNumeroCuentaAjustadoInt, as GuardarServicioYDescuento does.
        If EjecutaParam("update npedido set lcuenta=@dest where niditem=@id and lmesa=@n and ltipoi=@t and lcuenta=@orig;",
                        "@dest", DevNumeroCuentaAjustadoInt(n), "@id", CStr(dbcuenta.Item(26, slrow).Value), "@n", CInt(Val(lblNroPlace.Text)),
                        "@t", DevTiposPuestosINT(lblTipoPlace.Text), "@orig", DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text)))) Then
            TrazasLogs("Transferencia de Item|Pedido: " & LblPedido.Text & "|" & CStr(dbcuenta.Item(1, slrow).Value) & " de Cuenta " & lblcuenta.Text & " a Cuenta " & n)
            ' Selecting the same account again reloads its rows without the moved item.
            CambiarCuenta(CInt(Val(lblcuenta.Text)))
        End If
    End Sub

    Private Sub tlmov1_Click(sender As Object, e As EventArgs) Handles tlmov1.Click
        TransferirACuenta(1)
    End Sub
    Private Sub tlmov2_Click(sender As Object, e As EventArgs) Handles tlmov2.Click
        TransferirACuenta(2)
    End Sub
    Private Sub tlmov3_Click(sender As Object, e As EventArgs) Handles tlmov3.Click
        TransferirACuenta(3)
    End Sub
    Private Sub tlmov4_Click(sender As Object, e As EventArgs) Handles tlmov4.Click
        TransferirACuenta(4)
    End Sub
    Private Sub tlmov5_Click(sender As Object, e As EventArgs) Handles tlmov5.Click
        TransferirACuenta(5)
    End Sub
    Private Sub tlmov6_Click(sender As Object, e As EventArgs) Handles tlmov6.Click
        TransferirACuenta(6)
    End Sub
    Private Sub tlmov7_Click(sender As Object, e As EventArgs) Handles tlmov7.Click
        TransferirACuenta(7)
    End Sub
    Private Sub tlmov8_Click(sender As Object, e As EventArgs) Handles tlmov8.Click
        TransferirACuenta(8)
    End Sub
    Private Sub tlmov9_Click(sender As Object, e As EventArgs) Handles tlmov9.Click
        TransferirACuenta(9)
    End Sub
    Private Sub tlmov10_Click(sender As Object, e As EventArgs) Handles tlmov10.Click
        TransferirACuenta(10)
    End Sub

#End Region

#Region "Facturar, guardar y pre-facturar"

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ProcesarVentaFacturarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Hands the sale to the payment window (PagoNew, called from ventas: lblllamada 0), as
    ''' Facturador does for the hotel bills.
    ''' </summary>
    Private Sub ProcesarVentaFacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProcesarVentaFacturarToolStripMenuItem.Click
        ' Billing is refused during table editing, for a delivery already billed, and for an empty
        ' grid or a total of 0 or less.
        If inEdit Then Exit Sub
        If Isdelivery Then
            MsgBox("¡Ya fue Facturado,  Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega")
            Exit Sub
        End If
        If dbcuenta.RowCount = 0 OrElse NumeroDe(lbltotalVenta.Text) <= 0 Then
            MsgBox("¡No hay nada que Facturar!", MsgBoxStyle.Exclamation, "Cuenta Vacia")
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        If Pfiscal Then
            ' As Facturador does: the printer hands the next invoice number (NFacturaGeneral) and
            ' its date must be the day's, once more after starting it.
            PFNerror = False
            Dim pf As New Fiscales
            pf.Get_FuncionesPF(ImpFact.ToString, 0)
            If Not pf.Get_fechayhoraPF(ImpFact.ToString) Then
                pf.Set_IniciaPF(ImpFact.ToString)
                If Not pf.Get_fechayhoraPF(ImpFact.ToString) Then
                    MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                    Exit Sub
                End If
            End If
            ' PFNerror is checked after the date check, since the printer calls above are what may
            ' set it.
            If PFNerror Then
                MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        End If
        ' These steps run before anything is copied into PagoNew: the order number is checked, the
        ' state is stored, and the totals are recomputed so the labels read below are current.
        ValidarNumerodePedido()
        GuardarEstadoPuesto()
        AutoSumaFac()
        PagoNew.LblPedidoE.Text = "Pedido # " & LblPedido.Text
        PagoNew.LblPedidoE.Tag = LblPedido.Text
        PagoNew.lblsub.Text = My_Formati(NumeroDe(lblsubTotal.Text), decTot, 1)
        PagoNew.LblFinal.Text = My_Formati(NumeroDe(lbltotalVenta.Text), decTot, 1)
        PagoNew.LblPredefinirPagos.Text = If(PredefinirPagosMultiplesToolStripMenuItem.Checked, 1, 0)
        PagoNew.lblprd.Text = NumeroDe(Lblprd.Text)
        PagoNew.lbldesc1.Text = NumeroDe(LblDesc1.Text)
        PagoNew.lblrper.Text = My_Formati(NumeroDe(lblporser.Text), decTot, 1)
        PagoNew.lblrecar.Text = My_Formati(NumeroDe(lblserv1.Text), decTot, 1)
        ' The tips and the previous payment are zeroed on every call, because the same PagoNew
        ' instance is filled again for each sale.
        PagoNew.LblPropinaA.Text = 0
        PagoNew.LblPropinaB.Text = 0
        PagoNew.LblPropinaMain.Text = 0
        PagoNew.lblpayprev.Tag = ""
        PagoNew.lblpayprev.Text = 0
        PagoNew.lbliva.Text = My_Formati(NumeroDe(LblTotalImpuestos.Text), decTot, 1)
        PagoNew.lblidcl.Text = Val(LblIdCl.Text)
        ' Customer data is copied only for a customer without an id who has a RIF, named in upper
        ' case.
        If Val(LblIdCl.Text) = 0 And LblRifCL.Text <> "" Then
            PagoNew.LblNcliente.Text = UCase(LblNombreCL.Text)
            PagoNew.TxtRif.Text = UCase(LblRifCL.Text)
            PagoNew.TxtDirv.Text = LblDirCL.Text
            PagoNew.TxtTelV.Text = LblTelCL.Text
            PagoNew.LblEmail.Text = LblEmailCL.Text
        End If
        PagoNew.Tag = ""
        PagoNew.lblllamada.Text = 0
        PagoNew.lbldetcuenta.Text = lblTipoPlace.Text & " " & lblNroPlace.Text & " Cuenta " & lblcuenta.Text
        PagoNew.lbltotalarticulos.Text = lbltotalarticulos.Text
        PagoNew.lbltotalreal.Text = lbltotalVenta.Text
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & lbltotalVenta.Text)
        EscribeInVisorPublicity(True, lblncliente.Text, lbltotalVenta.Text, lbltotalarticulos.Text)
        ' The payment window is modal; once it closes, the account totals are refreshed because
        ' the sale may have been billed.
        PagoNew.ShowDialog()
        ActualizarCuentasActivas()
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Stores the order of the place as it is (its items are already in npedido), sends what is
    ''' pending to the kitchen and leaves the screen.
    ''' </summary>
    Private Sub tlsavepedido_Click(sender As Object, e As EventArgs) Handles tlsavepedido.Click
        If inEdit Then Exit Sub
        If dbcuenta.RowCount = 0 Then
            MsgBox("¡No hay nada que Guardar!", MsgBoxStyle.Exclamation, "Cuenta Vacia")
            Exit Sub
        End If
        ' A quick sale is stored through SalvarQuickSales. Another place needs authorisation
        ' through Seguro(86) only when YesSavePedid is on.
        If lblTipoPlace.Text = "QuickSale" Then
            If Not SalvarQuickSales() Then Exit Sub
        ElseIf YesSavePedid Then
            HRespA = False
            Seguro(86, "Guardar Pedido " & lblTipoPlace.Text & " " & lblNroPlace.Text & " por " & Mone.ToString & " " & lbltotalVenta.Text)
            If Not HRespA Then Exit Sub
        End If
        ValidarNumerodePedido()
        ' The percentages and the state are stored before the kitchen tickets are built. Tickets
        ' go out here only when ComandasSoloAlfacturar is off.
        GuardarServicioYDescuento()
        GuardarEstadoPuesto()
        If Not ComandasSoloAlfacturar Then EstructurarComandas(False, CInt(Val(LblPedido.Text)))
        TrazasLogs("Pedido Guardado|Pedido: " & LblPedido.Text & "|" & lblTipoPlace.Text & " " & lblNroPlace.Text & " x " & lbltotalVenta.Text)
        ' Setting PedidoGuardado before closing keeps FormClosing from asking about the quick sale
        ' again.
        PedidoGuardado = True
        MsgBox("¡Pedido Nro. " & LblPedido.Text & " Guardado!", MsgBoxStyle.Information, "Guardar Pedido")
        Me.Close()
    End Sub

    Private Sub tlprefac_Click(sender As Object, e As EventArgs) Handles tlprefac.Click
        PrefacturaToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Prints the pre-invoice (account cut) of the current account and marks the place as about
    ''' to leave; printing it again may ask for a password (ClaveParaPrefactura).
    ''' </summary>
    Private Sub PrefacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrefacturaToolStripMenuItem.Click
        If inEdit Then Exit Sub
        If dbcuenta.RowCount = 0 Then
            MsgBox("¡No hay consumo en esta cuenta!", MsgBoxStyle.Exclamation, "Pre-Facturación")
            Exit Sub
        End If
        ' Only a reprint, once PorIrme is already 1, asks for authorisation, and only when
        ' ClaveParaPrefactura is on.
        If PorIrme = 1 And ClaveParaPrefactura Then
            HRespA = False
            Seguro(51, "Re-Imprimir Pre-Factura " & lblTipoPlace.Text & " " & lblNroPlace.Text)
            If Not HRespA Then Exit Sub
        End If
        AutoSumaFac()
        ' With a fiscal printer, the cut goes through Fiscales.Set_Pedidos. Otherwise
        ' Facturacion.PreFactura prints it, and that route needs ImpPreFactura to be set.
        If Pfiscal Then
            Dim fiscal As New Fiscales
            If Not fiscal.Set_Pedidos(ImpFact.ToString, lblNroPlace.Text, dbcuenta, LblRifCL.Text, lblncliente.Text, LblMesname.Text, LblDirCL.Text, LblTelCL.Text,
                                      NumeroDe(Lblprd.Text), NumeroDe(LblDesc1.Text), NumeroDe(lblporser.Text), NumeroDe(lblserv1.Text), NumeroDe(lblsubTotal.Text),
                                      NumeroDe(lbltotalVenta.Text), NumeroDe(lblb1.Text), NumeroDe(lblb2.Text), NumeroDe(lblb3.Text), NumeroDe(lblexento.Text),
                                      NumeroDe(lbli1.Text), NumeroDe(lbli2.Text), NumeroDe(lbli3.Text)) Then
                MsgBox("¡No se pudo realizar la Impresión!", MsgBoxStyle.Exclamation, "Pre-Facturación")
                Exit Sub
            End If
        Else
            ' For country code 862, the cut without fiscal equipment is refused.
            If MyCodeCountry = 862 Then
                MsgBox("¡Función no permitida por regulaciones fiscales del País!", MsgBoxStyle.Exclamation, "No permitir Corte de Cuenta sin equipo fiscal")
                Exit Sub
            End If
            If ImpPreFactura.ToString = "" Then
                MsgBox("¡No se ha detectado impresora para Pre-Facturas!", MsgBoxStyle.Critical, "Pre-Facturación")
                Exit Sub
            End If
            Dim doc As New Facturacion
            If Not doc.PreFactura(ImpFact.ToString, ImpPreFactura.ToString, lblTipoPlace.Text & " " & lblNroPlace.Text, LblMesname.Text, dbcuenta,
                                  NumeroDe(lblsubTotal.Text), NumeroDe(lblexento.Text), NumeroDe(lblb1.Text), NumeroDe(lblb2.Text), NumeroDe(lblb3.Text), NumeroDe(lblb4.Text),
                                  NumeroDe(lbli1.Text), NumeroDe(lbli2.Text), NumeroDe(lbli3.Text), NumeroDe(lbltotalVenta.Text), NumeroDe(lblporser.Text),
                                  NumeroDe(lblserv1.Text), NumeroDe(Lblprd.Text), NumeroDe(LblDesc1.Text), Main.lblfecaja.Text, False, False) Then
                MsgBox("¡No se pudo imprimir la Pre-Factura!", MsgBoxStyle.Exclamation, "Pre-Facturación")
                Exit Sub
            End If
        End If
        ' PorIrme 1 makes GuardarEstadoPuesto store state 2 while the place still has items, and
        ' it is what asks for the password on the next print.
        MarcarCortedeCuentaImpreso(Main.lblfecaja.Text, NumeroDe(lbltotalVenta.Text))
        PorIrme = 1
        GuardarEstadoPuesto()
        TrazasLogs("Pre-Factura|Pedido: " & LblPedido.Text & "|" & lblTipoPlace.Text & " " & lblNroPlace.Text & " x " & lbltotalVenta.Text)
    End Sub

    Private Sub tlvincular_Click(sender As Object, e As EventArgs) Handles tlvincular.Click
        VincularToolStripMenuItem.PerformClick()
    End Sub

    Private Sub tldelivery_Click(sender As Object, e As EventArgs) Handles tldelivery.Click
        ' A billed delivery opens locked, ready to confirm the dispatch; otherwise its data can be
        ' edited.
        Dim modo As Short = 0
        ' modo 1 opens the delivery window for a billed delivery (Isdelivery); otherwise modo is
        ' 0.
        If Isdelivery Then modo = 1
        Delivery.Hacer(modo, CInt(Val(LblIdCl.Text)), LblNombreCL.Text, LblRifCL.Text, LblDirCL.Text, LblTelCL.Text, LblDespachador.Text)
        Delivery.ShowDialog()
        ' After the dialog, the shown customer name is taken again from LblNombreCL, which the
        ' delivery window may have changed.
        lblncliente.Text = LblNombreCL.Text
    End Sub

#End Region

#Region "Lugar, mesonero y reservas"

    ''' <summary>
    ''' Asks the number of another place of the same kind, once this place may be moved
    ''' (PuedeMoverPuesto); 0 when it may not, or when cancelled or out of range.
    ''' </summary>
    Private Function PedirPuestoDestino(titulo As String) As Integer
        If Not PuedeMoverPuesto(titulo) Then Return 0
        ' Every rejection returns 0. Example: a blank answer, a negative number or the current
        ' place's own number all give 0.
        Dim destino As Integer = CInt(Val(InputBox("Número de " & lblTipoPlace.Text & " destino", titulo)))
        If destino <= 0 Or destino = Val(lblNroPlace.Text) Then Return 0
        Dim tipo As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        ' Tables are capped by MaxMesas and bars by MaxBarras; type 2 has no upper limit here.
        If (tipo = 0 And destino > MaxMesas) Or (tipo = 1 And destino > MaxBarras) Then
            MsgBox("¡No existe " & lblTipoPlace.Text & " " & destino & "!", MsgBoxStyle.Exclamation, titulo)
            Return 0
        End If
        Return destino
    End Function

    Private Function PuedeMoverPuesto(titulo As String) As Boolean
        ' Both edit mode and a billed delivery refuse without a message.
        If inEdit Or Isdelivery Then Return False
        Dim tipo As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        If tipo <> 0 And tipo <> 1 And tipo <> 2 Then
            MsgBox("¡Solo se pueden mover Mesas, Barras o Rápidas!", MsgBoxStyle.Information, titulo)
            Return False
        End If
        ' The move is refused only when the current account is empty and the total of all accounts
        ' is 0 as well.
        If dbcuenta.RowCount = 0 And NumeroDe(LblSumaTodasCuentas.Text) = 0 Then
            MsgBox("¡No hay nada que mover!", MsgBoxStyle.Exclamation, titulo)
            Return False
        End If
        ' PertToMOvePlaces adds an authorisation step through Seguro(44), after HRespA is cleared.
        If PertToMOvePlaces Then
            HRespA = False
            Seguro(44, titulo & " " & lblTipoPlace.Text & " " & lblNroPlace.Text)
            If Not HRespA Then Return False
        End If
        Return True
    End Function

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        CambiarLugarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Moves the whole place, with all its accounts, to a free place of the same kind.
    ''' </summary>
    Private Sub CambiarLugarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarLugarToolStripMenuItem.Click
        Dim destino As Integer = PedirPuestoDestino("Cambiar Lugar")
        If destino = 0 Then Exit Sub
        Dim tipo As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        ' The destination must have no npide row (SiExiste) and no items in npedido.
        If SiExiste(destino, tipo) OrElse PuestoConItems(destino, tipo) Then
            MsgBox("¡El Puesto (" & lblTipoPlace.Text & " " & destino & ") esta ocupado!", MsgBoxStyle.Exclamation, "Cambiar Lugar")
            Exit Sub
        End If
        Dim origen As Integer = CInt(Val(lblNroPlace.Text))
        ' Both the items and the place's row move to the new number, keeping the type and every
        ' account.
        EjecutaParam("update npedido set lmesa=@d where lmesa=@o and ltipoi=@t;", "@d", destino, "@o", origen, "@t", tipo)
        EjecutaParam("update npide set nmesa=@d where nmesa=@o and ntipoi=@t;", "@d", destino, "@o", origen, "@t", tipo)
        TrazasLogs("Cambio de Lugar|Pedido: " & LblPedido.Text & "|" & lblTipoPlace.Text & " " & origen & " a " & destino)
        ' The number is changed before GuardarEstadoPuesto so the state is written and the lock
        ' taken for the new place.
        lblNroPlace.Text = destino
        Me.Text = "Ventas - " & lblTipoPlace.Text & " " & lblNroPlace.Text
        GuardarEstadoPuesto()
        MsgBox("¡Cambiado a " & lblTipoPlace.Text & " " & destino & "!", MsgBoxStyle.Information, "Cambiar Lugar")
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        UnirOFusionarAOtraMesaBarraToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Joins every account of this place to the same accounts of another open place of the same
    ''' kind; this place is left free.
    ''' </summary>
    Private Sub UnirOFusionarAOtraMesaBarraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnirOFusionarAOtraMesaBarraToolStripMenuItem.Click
        Dim destino As Integer = PedirPuestoDestino("Unir o Fusionar")
        If destino = 0 Then Exit Sub
        Dim tipo As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        ' Unlike a change of place, the destination must already be open and must not be held by
        ' another station (CheckTableOn).
        If Not SiExiste(destino, tipo) Then
            MsgBox("¡El Puesto (" & lblTipoPlace.Text & " " & destino & ") No esta abierto!", MsgBoxStyle.Exclamation, "Unir o Fusionar")
            Exit Sub
        End If
        If CheckTableOn(lblTipoPlace.Text, destino) Then
            MsgBox("¡El Puesto (" & lblTipoPlace.Text & " " & destino & ") esta abierto por Otro Equipo!", MsgBoxStyle.Exclamation, "Unir o Fusionar")
            Exit Sub
        End If
        If MsgBox("¿Confirme unir " & lblTipoPlace.Text & " " & lblNroPlace.Text & " con " & lblTipoPlace.Text & " " & destino & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Unir o Fusionar") = MsgBoxResult.No Then Exit Sub
        Dim origen As Integer = CInt(Val(lblNroPlace.Text))
        ' Only npedido rows move, and each keeps its lcuenta, so account 2 here joins account 2
        ' there.
        If EjecutaParam("update npedido set lmesa=@d where lmesa=@o and ltipoi=@t;", "@d", destino, "@o", origen, "@t", tipo) Then
            TrazasLogs("Fusión de Puestos|Pedido: " & LblPedido.Text & "|" & lblTipoPlace.Text & " " & origen & " a " & destino)
            ' The grid is cleared and PorIrme and Areservar reset. Closing then runs
            ' GuardarEstadoPuesto, which finds no items and no reservation, so it frees this place
            ' with state 0.
            dbcuenta.Rows.Clear()
            PorIrme = 0
            Areservar = 0
            AutoSumaFac()
            MsgBox("¡Unido a " & lblTipoPlace.Text & " " & destino & "!", MsgBoxStyle.Information, "Unir o Fusionar")
            Me.Close()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        CambiarMesoneroToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Hands the place to another waiter, identified by the code of his card (mesoneros.vcode),
    ''' named "vid-name" as FinalIngresarPlace names him.
    ''' </summary>
    Private Sub CambiarMesoneroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarMesoneroToolStripMenuItem.Click
        ' Authorisation through Seguro(35) comes before the waiter's code is asked.
        HRespA = False
        Seguro(35, "Cambiar " & MesoneroName.ToString & " de " & lblTipoPlace.Text & " " & lblNroPlace.Text)
        If Not HRespA Then Exit Sub
        Dim clave As String = InputBox("Código del " & MesoneroName.ToString & " que atenderá " & lblTipoPlace.Text & " " & lblNroPlace.Text, "Cambiar " & MesoneroName.ToString)
        If clave = "" Then Exit Sub
        Dim m As DataTable = ConsultaParam("select vid, vnombre from mesoneros where vcode=@c;", "@c", clave)
        If m.Rows.Count = 0 Then
            MsgBox("¡Código de " & MesoneroName.ToString & " No registrado!", MsgBoxStyle.Exclamation, "Cambiar " & MesoneroName.ToString)
            Exit Sub
        End If
        Dim anterior As String = LblMesname.Text
        ' The name is cut to 25 characters. Example: vid 7 and vnombre "ANA" give "7-ANA".
        LblMesname.Text = Strings.Left(m.Rows(0)("vid").ToString & "-" & m.Rows(0)("vnombre").ToString, 25)
        EjecutaParam("update npide set nmeso=@m where nmesa=@n and ntipoi=@t;", "@m", LblMesname.Text, "@n", CInt(Val(lblNroPlace.Text)), "@t", DevTiposPuestosINT(lblTipoPlace.Text))
        TrazasLogs("Cambio de " & MesoneroName.ToString & "|Pedido: " & LblPedido.Text & "|" & anterior & " a " & LblMesname.Text)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ReservarLugarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Reserves the free place in someone's name, or lifts the reservation it has.
    ''' </summary>
    Private Sub ReservarLugarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReservarLugarToolStripMenuItem.Click
        If Not PuestoConCuentas() Then
            MsgBox("¡Solo se pueden reservar Mesas o Barras!", MsgBoxStyle.Information, "Reservar Lugar")
            Exit Sub
        End If
        ' On a reserved place, the same option lifts the reservation. GuardarEstadoPuesto then
        ' stores 0 while the place has no items.
        If Areservar = 1 Then
            If MsgBox("¿Desea anular la reservación de " & lblTipoPlace.Text & " " & lblNroPlace.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reservar Lugar") = MsgBoxResult.Yes Then
                Areservar = 0
                GuardarEstadoPuesto()
            End If
            Exit Sub
        End If
        ' A place with items in any account cannot be reserved.
        If dbcuenta.RowCount > 0 Or NumeroDe(LblSumaTodasCuentas.Text) > 0 Then
            MsgBox("¡No se puede reservar un puesto con consumo!", MsgBoxStyle.Exclamation, "Reservar Lugar")
            Exit Sub
        End If
        Dim nombre As String = InputBox("A nombre de quién se reserva " & lblTipoPlace.Text & " " & lblNroPlace.Text, "Reservar Lugar")
        If nombre = "" Then Exit Sub
        ' The name is stored in upper case and cut to 150 characters. With Areservar 1 and no
        ' items, GuardarEstadoPuesto stores state 3.
        LblNombreCL.Text = Strings.Left(nombre.ToUpper, 150)
        lblncliente.Text = LblNombreCL.Text
        Areservar = 1
        GuardarEstadoPuesto()
        MsgBox("¡" & lblTipoPlace.Text & " " & lblNroPlace.Text & " Reservada!", MsgBoxStyle.Information, "Reservar Lugar")
        Me.Close()
    End Sub

    Private Sub ParkingControlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParkingControlToolStripMenuItem.Click
        If ParkCrlMdl = False Then
            MsgBox("¡Módulo de Estacionamiento No Activado!", MsgBoxStyle.Exclamation, "Modulos Especiales")
            Exit Sub
        End If
        If FormIsOpenYet("ParkMdlFrm") Then Exit Sub
        ParkMdlFrm.Text = "Cobro de Estacionamiento"
        ParkMdlFrm.ShowDialog()
    End Sub

#End Region

#Region "Búsquedas y opciones"

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        mnubuscarlista.PerformClick()
    End Sub

    Private Sub mnubuscarlista_Click(sender As Object, e As EventArgs) Handles mnubuscarlista.Click
        If inEdit Then Exit Sub
        ' lblllamada "Ventas" tells Busqueda which screen called it.
        Busqueda.lblllamada.Text = "Ventas"
        Busqueda.Tladd.Enabled = True
        Busqueda.ShowDialog()
    End Sub

    Private Sub btndeparta_Click(sender As Object, e As EventArgs) Handles btndeparta.Click
        mnubuscardeparta.PerformClick()
    End Sub

    Private Sub mnubuscardeparta_Click(sender As Object, e As EventArgs) Handles mnubuscardeparta.Click
        If inEdit Then Exit Sub
        MOstrarSoloDepart()
        txtsearch.Focus()
    End Sub

    Private Sub btntabla_Click(sender As Object, e As EventArgs) Handles btntabla.Click
        MostrarHiperTablaDeProductosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub MostrarHiperTablaDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarHiperTablaDeProductosToolStripMenuItem.Click
        ' Only one Htabla window is kept: when it is already open it is brought forward.
        If FormIsOpenYet("Htabla") Then
            Htabla.BringToFront()
            Exit Sub
        End If
        btntabla.Text = "HTable (abierta)"
        Htabla.Show()
    End Sub

    Private Sub ProductoExtraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProductoExtraToolStripMenuItem.Click
        AgregarProductoGenericoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Alternates the search between products and services (lbltipe1).
    ''' </summary>
    Private Sub CambiarDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarDeProductosToolStripMenuItem.Click
        ' The type of data cannot change while a product is located, because the located item
        ' belongs to the current type.
        If lblfind.Text <> "" Then
            MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", MsgBoxStyle.Information, "Alternar Tipos")
            Exit Sub
        End If
        If lbltipe1.Text = "Productos" Then lbltipe1.Text = "Servicios" Else lbltipe1.Text = "Productos"
        txtsearch.Clear()
        txtsearch.Focus()
    End Sub

    Private Sub ModoBalanzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModoBalanzaToolStripMenuItem.Click
        ' Checked is read as the state after the click. When a precondition fails, the menu is
        ' unchecked again and the mode stays off.
        If ModoBalanzaToolStripMenuItem.Checked Then
            If Not hCodiBool Then
                MsgBox("¡La configuración Actual de Balanza, No esta establecida!", MsgBoxStyle.Exclamation, "Modo Balanza")
                ModoBalanzaToolStripMenuItem.Checked = False
                Exit Sub
            End If
            If mnuticketdes.CheckState = CheckState.Checked Then
                MsgBox("¡No puede leer la Balanza mientras este esperando un Ticket Desglosado!", MsgBoxStyle.Exclamation, "Modo Balanza")
                ModoBalanzaToolStripMenuItem.Checked = False
                Exit Sub
            End If
            ' ComoBuscoAqui 1 reads the next code as a scale label (ActuaLaBalanza).
            ComoBuscoAqui = 1
            txtsearch.BackColor = Color.LightYellow
            Label29.Text = "Esperando lectura de etiqueta de Balanza"
        Else
            ComoBuscoAqui = 0
            txtsearch.BackColor = Color.White
            Label29.Text = ""
        End If
        txtsearch.Focus()
    End Sub

    Private Sub EscogerCantidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EscogerCantidadToolStripMenuItem.Click
        txtcant.Enabled = EscogerCantidadToolStripMenuItem.Checked
        LocalSaveConf()
    End Sub

    Private Sub PredefinirPagosMultiplesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PredefinirPagosMultiplesToolStripMenuItem.Click
        LocalSaveConf()
    End Sub

    Private Sub MnuEscogerPrecios_Click(sender As Object, e As EventArgs) Handles MnuEscogerPrecios.Click
        ' With direct prices the price of the located product is picked in the price box.
        TxtPrecio.Enabled = MnuEscogerPrecios.Checked Or EditandoPrecioN
        LocalSaveConf()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' The options menu shows as available only what the current sale allows.
        Dim ubicado As Boolean = (LblCode.Text <> "")
        EditarPrecioManualmenteToolStripMenuItem.Enabled = ubicado
        mnuConsult1.Enabled = Not ubicado : MnuConsult2.Enabled = Not ubicado : MnuConsult3.Enabled = Not ubicado
        AgregarProductoGenericoToolStripMenuItem.Enabled = Not ubicado And Not DesactivarCTRS
        AgregarProductoGenericoGravadoToolStripMenuItem.Enabled = Not ubicado And Not DesactivarCTRS
        ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Enabled = (dbcuenta.RowCount > 0)
    End Sub

#End Region

#Region "Tablas de acceso rápido"

    Private Function ArchivoTablaAcceso(letra As String) As String
        ' Example: letter "A" gives the file Data\TableACCs.baq under RutaMain and EmpFolder.
        Return RutaMain.ToString & EmpFolder & "Data\Table" & letra & "CCs.baq"
    End Function

    ''' <summary>
    ''' Fills the quick-access area with one button per slot; each keeps "code|name" in its Tag,
    ''' read from its file (one "g1" TAB "code|name" line per slot, as Htabla stores its table).
    ''' </summary>
    Private Sub CrearTablaAcceso(tabla As TableLayoutPanel, botones() As Button, filas As Integer, columnas As Integer, letra As String)
        ' A table with 0 or fewer rows or columns is left empty, and its buttons array is not
        ' refilled.
        tabla.Controls.Clear()
        tabla.RowStyles.Clear()
        tabla.ColumnStyles.Clear()
        If filas <= 0 Or columnas <= 0 Then Exit Sub
        tabla.ColumnCount = columnas
        tabla.RowCount = filas
        ' Rows and columns share the space in equal percentages. Example: 4 columns get 25 each.
        For c As Integer = 1 To columnas
            tabla.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, CSng(100 / columnas)))
        Next
        For r As Integer = 1 To filas
            tabla.RowStyles.Add(New RowStyle(SizeType.Percent, CSng(100 / filas)))
        Next
        Dim lineas As New List(Of String)
        Try
            If My.Computer.FileSystem.FileExists(ArchivoTablaAcceso(letra)) Then
                For Each linea As String In IO.File.ReadAllLines(ArchivoTablaAcceso(letra))
                    Dim partes() As String = Split(linea, vbTab)
                    ' A line that is not a g1 entry still takes its slot as empty, so the slots
                    ' stay in file order.
                    If partes(0) = "g1" And partes.Length > 1 Then lineas.Add(partes(1)) Else lineas.Add("")
                Next
            End If
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Leyendo tabla de acceso rápido " & letra)
        End Try
        Dim fuente As New Font("Arial", 7, FontStyle.Bold)
        ' Slot 0 of the buttons array is unused. Button n takes line n-1, and buttons past the end
        ' of the file are left empty.
        For n As Integer = 1 To botones.Length - 1
            Dim b As New Button
            b.Name = letra & n
            b.Dock = DockStyle.Fill
            b.Margin = New Padding(1)
            b.FlatStyle = FlatStyle.Popup
            b.Font = fuente
            b.ForeColor = Color.DarkRed
            b.Tag = If(n <= lineas.Count, lineas(n - 1), "")
            b.Text = NombreEnTabla(CStr(b.Tag))
            AddHandler b.Click, AddressOf BotonAcceso_Click
            botones(n) = b
            tabla.Controls.Add(b)
        Next
    End Sub

    ''' <summary>
    ''' Example: "P01|COFFEE" gives "COFFEE". Text without a "|" is returned whole.
    ''' </summary>
    Private Function NombreEnTabla(dato As String) As String
        Dim partes() As String = Split(dato, "|")
        If partes.Length > 1 Then Return partes(1)
        Return partes(0)
    End Function

    ''' <summary>
    ''' One g1 line is written per slot, with an empty entry for a missing button, so
    ''' CrearTablaAcceso reads the same positions back.
    ''' </summary>
    Private Sub GuardarTablaAcceso(botones() As Button, letra As String)
        Try
            Dim lineas As New List(Of String)
            For n As Integer = 1 To botones.Length - 1
                Dim dato As String = ""
                If botones(n) IsNot Nothing Then dato = CStr(botones(n).Tag)
                lineas.Add("g1" & vbTab & dato)
            Next
            IO.File.WriteAllLines(ArchivoTablaAcceso(letra), lineas)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando tabla de acceso rápido " & letra)
        End Try
    End Sub

    ''' <summary>
    ''' While the tables are being configured, a button takes the product picked in Busqueda
    ''' ("Tablas A"/"Tablas B" leave it in lbltablecontrolA/B); otherwise it sells its product.
    ''' </summary>
    Private Sub BotonAcceso_Click(sender As Object, e As EventArgs)
        Dim b As Button = CType(sender, Button)
        ' The table letter is the first character of the button name given in CrearTablaAcceso.
        Dim letra As String = Strings.Left(b.Name, 1)
        If inEdit Then
            Dim etiqueta As Label = lbltablecontrolA
            If letra = "B" Then etiqueta = lbltablecontrolB
            etiqueta.Text = ""
            etiqueta.Tag = ""
            Busqueda.lblllamada.Text = "Tablas " & letra
            Busqueda.Tladd.Enabled = True
            Busqueda.ShowDialog()
            ' A button changes only when Busqueda left a name in the label. The code is taken from
            ' the label's Tag and stored in the button's Tag as "code|name".
            If etiqueta.Text <> "" Then
                b.Tag = CStr(etiqueta.Tag) & "|" & etiqueta.Text
                b.Text = etiqueta.Text
            End If
            etiqueta.Text = "Acceso Rápido " & letra & " (editando)"
            Exit Sub
        End If
        Dim partes() As String = Split(CStr(b.Tag), "|")
        ' An empty slot does nothing, and a billed delivery blocks selling from the tables.
        If partes(0) = "" Then Exit Sub
        If Isdelivery Then
            MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega")
            Exit Sub
        End If
        txtsearch.Text = partes(0)
        ' The item's code is placed in the search box. When BuscaPorProductos finds it, the
        ' quantity starts at 1 and is asked only when the quantity box is enabled.
        If BuscaPorProductos(partes(0)) Then
            txtcant.Text = 1
            If txtcant.Enabled Then
                txtcant.Focus()
            Else
                EmularQuanty()
            End If
        End If
    End Sub

    ''' <summary>
    ''' First click: after authorisation, each quick-access button can be given a product.
    ''' Second click: the tables are stored.
    ''' </summary>
    Private Sub ConfigurarTablaDeAccesoRapidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Click
        ' The second click stores both tables and leaves edit mode; FormClosing does the same when
        ' the window closes during editing.
        If inEdit Then
            GuardarTablaAcceso(BotonA, "A")
            GuardarTablaAcceso(BotonB, "B")
            inEdit = False
            lbltablecontrolA.Text = "Acceso Rápido A" : lbltablecontrolB.Text = "Acceso Rápido B"
            ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Checked = False
            MsgBox("¡Configuración de la Tabla de Acceso Rapido, almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Cambios Guardados")
            Exit Sub
        End If
        ' Editing may start only when the current total and the sum of all accounts are both 0.
        If NumeroDe(lbltotalVenta.Text) > 0 Or NumeroDe(LblSumaTodasCuentas.Text) > 0 Then
            MsgBox("¡Para Configurar las Tablas de Acceso Rápido, No pueden haber ventas en proceso!", MsgBoxStyle.Exclamation, "Venta en proceso")
            Exit Sub
        End If
        Seguro(13, "")
        If HRespA = False Then Exit Sub
        inEdit = True
        ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Checked = True
        lbltablecontrolA.Text = "Acceso Rápido A (editando)" : lbltablecontrolB.Text = "Acceso Rápido B (editando)"
        MsgBox("¡Pulse sobre cada Boton para Agregar el Producto!" & vbCrLf & "Pulse de nuevo esta opción para guardar.", vbInformation, "Editar Tabla de Acceso Rapido")
    End Sub

#End Region

End Class
