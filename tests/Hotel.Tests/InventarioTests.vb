''' <summary>
''' Avanzados → Productos y Servicios (departments, products, purchases, orders and receptions,
''' adjustments, transfers, production, bundles, services, expenses, service orders), Costos,
''' Equipos, Mobiliario e Insumos, Proveedores, and the labels, supplier form and manual count of
''' Misceláneos; driven from their menu items with the permission prompt answered.
''' </summary>
<Collection("BaseDeDatos")>
Public Class InventarioTests
    Implements IDisposable
    ''' <summary>
    ''' Fixture for the collection, used to seed products and suppliers and to read single values
    ''' for the assertions.
    ''' </summary>
    Private ReadOnly bd As BaseDePruebas
    ''' <summary>
    ''' Remembers whether the constructor showed the main window, so that Dispose only hides a
    ''' window this instance showed.
    ''' </summary>
    Private Mostrada As Boolean = False
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own temporary root. The
    ''' backslash lets paths be built by concatenation.
    ''' </summary>
    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "hotelinv" & Guid.NewGuid.ToString("N")) & "\"

    Public Sub New(ByVal bd As BaseDePruebas)
        Me.bd = bd
        ' Files that jobs write under RutaMain, such as the managerial report's rgiAllGR.Res in
        ' EmpFolder\Data, land in the temporary root.
        RutaMain.Length = 0 : RutaMain.Append(Carpeta)
        EmpFolder = "Sede1\"
        ' Created up front so the Data and Local folders exist before any job writes into them.
        IO.Directory.CreateDirectory(Carpeta & EmpFolder & "Data")
        RutaLocal.Length = 0 : RutaLocal.Append(Carpeta & "Local\")
        IO.Directory.CreateDirectory(Carpeta & "Local")
        ' All three flags are reset to False so that values left by another test cannot change
        ' which path the jobs take.
        soy_sucursal = False : WhereIam = False : WhitoutSafe = False
        ' PRUEBAINV is the same name Clave gives to the permission prompt, so prompts raised in
        ' these tests are answered by this user.
        bd.Usuario("PRUEBAINV")
        ' Loads the settings, Iva1 among them, that the tax and label assertions below compute
        ' with.
        CargarSetupValues()
        ' Shown, as the program shows it, so the windows the jobs open inside it load and their
        ' boxes take the focus; hidden again when the test ends.
        Mostrada = MostrarMain()
        ' The cashier date label is set to today so that rows written with CURDATE() fall on the
        ' working day, and new service orders take today's date.
        Ventanas.Main.lblfecaja.Text = Today.ToString("dd/MM/yyyy")
        ' Closes child windows left by another test, so Abierta finds the window this test opens
        ' and not an older one.
        CerrarVentanas(hijas:=True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Same cleanup after each test, so open child windows do not carry over to the next test.
        CerrarVentanas(hijas:=True)
        If Mostrada Then Ventanas.Main.Hide()
    End Sub

    ''' <summary>Answers the permission prompt with the test's administrator.</summary>
    Private Function Clave(ByVal f As Form) As Boolean
        ' Returns True only when f was the prompt and was answered. Atender and Responder check it
        ' before their own handling.
        Return Gestos.Clave(f, "PRUEBAINV")
    End Function

    ''' <summary>
    ''' Clicks a menu item of the main window with the prompt answered and returns the window it
    ''' opened inside the main window.
    ''' </summary>
    Private Function Abrir(Of T As Form)(ByVal item As ToolStripMenuItem) As T
        ' The permission prompt is the only window answered here; any other window the click
        ' raises is left to Dialogos.
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() item.PerformClick())
        Return Abierta(Of T)()
    End Function

    Private Sub Escribir(ByVal caja As TextBox, ByVal texto As String)
        ' Setting Text and then sending Enter (ChrW(13)) triggers the key handling the windows use
        ' to search a code or accept a quantity.
        caja.Text = texto
        Tecla(caja, ChrW(13))
    End Sub

    ''' <summary>
    ''' Types into a box that has the focus, as a person does, and leaves it.
    ''' </summary>
    Private Sub Teclear(ByVal caja As Control, ByVal texto As String)
        caja.Focus()
        ' Focus can only be taken when the window is really shown, which is why the constructor
        ' shows the main window.
        Assert.True(caja.Focused, caja.Name & " no recibe el foco")
        caja.Text = texto
        ' Moving to the next control makes the box lose focus, so the window handles the value as
        ' it would when a person tabs out.
        caja.Parent.SelectNextControl(caja, True, True, True, True)
    End Sub

    ''' <summary>
    ''' A product of the test's own, with its stock at local stock and its invoice cost.
    ''' </summary>
    Private Sub Producto(ByVal codigo As String, ByVal existe As Double, ByVal costo As Double, Optional ByVal iva As Integer = 1)
        ' Invariant culture keeps a dot as the decimal mark in the SQL. Cost goes to both pcosto
        ' and pcostoreal, and price 1 is twice the cost: Producto("CMP-G", 5, 8) gives pexiste 5,
        ' cost 8 and pventa1 16.
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pmedida,piva,pden,pexiste,pcosto,pcostoreal,pventa1) VALUES('" & codigo & "','PRODUCTO " & codigo & "','UNI'," & iva & ",0," &
                 existe.ToString(Globalization.CultureInfo.InvariantCulture) & "," & costo.ToString(Globalization.CultureInfo.InvariantCulture) & "," &
                 costo.ToString(Globalization.CultureInfo.InvariantCulture) & "," & (costo * 2).ToString(Globalization.CultureInfo.InvariantCulture) & ")")
    End Sub

    Private Function Proveedor(ByVal rif As String) As Integer
        bd.Valor("INSERT INTO proveedores(srif,snombre) VALUES('" & rif & "','PROVEEDOR " & rif & "')")
        ' The new sproid is read back through the RIF, so each test uses a RIF of its own.
        Return CInt(bd.Valor("select sproid from proveedores where srif='" & rif & "'"))
    End Function

    Private Function Existe(ByVal codigo As String, Optional ByVal campo As String = "pexiste") As Double
        ' campo picks the column to read, by default pexiste, the local stock; other tests read
        ' deposits, costs and counters through it.
        Return CDbl(bd.Valor("select " & campo & " from productos where pcode='" & codigo & "'"))
    End Function

    ''' <summary>
    ''' Hands each modal window of the given types to its steps once, run from the window's own
    ''' message loop (so the message boxes and windows they open are answered too).
    ''' </summary>
    Private Function Atender(ByVal pasos As Dictionary(Of Type, Action(Of Form))) As Func(Of Form, Boolean)
        ' Forms already handed their steps. If the same form is offered again, the steps are not
        ' queued a second time, but True is still returned.
        Dim vistas As New HashSet(Of Form)
        Return Function(f As Form)
                   ' The permission prompt is answered first, whatever steps were given.
                   If Clave(f) Then Return True
                   Dim a As Action(Of Form) = Nothing
                   ' Forms of any other type return False and are left to Dialogos' own handling.
                   If Not pasos.TryGetValue(f.GetType(), a) Then Return False
                   ' BeginInvoke defers the steps to the modal form's own message loop, so they
                   ' run once the form is showing, as the summary says.
                   If vistas.Add(f) Then f.BeginInvoke(Sub() a(f))
                   Return True
               End Function
    End Function

    Private Function Modal(Of T As Form)(ByVal pasos As Action(Of T)) As Func(Of Form, Boolean)
        ' Wraps a typed action into the dictionary Atender takes, casting each form back to T.
        Return Atender(New Dictionary(Of Type, Action(Of Form)) From {{GetType(T), Sub(f) pasos(CType(f, T))}})
    End Function

    ''' <summary>
    ''' Steps for the product search: searches each code in turn and adds the row found.
    ''' </summary>
    Private Function Buscando(ByVal ParamArray codigos() As String) As Action(Of Form)
        ' The queue keeps the order of the searches. With Buscando("PR-F", "PR-A", "PR-B"), the
        ' first search window gets the final product and the next two get the components.
        Dim cola As New Queue(Of String)(codigos)
        Return Sub(f)
                   Dim b As Busqueda = CType(f, Busqueda)
                   Dim codigo As String = cola.Dequeue()
                   Escribir(b.TextBox1, codigo)
                   ' The row whose first cell equals the code exactly is made current. First
                   ' throws if the search did not list the code.
                   b.db1.CurrentCell = b.db1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = codigo).Cells(0)
                   Clic(b.db1)
                   b.Tladd.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub DepartamentosAgregaRenombraYListaLasLineas()
        ' Set inside the modal steps, which run while Ejecutar waits, and read once it returns.
        Dim renombrado As Boolean = False
        Dim d As New Dialogos With {.OtraVentana = Modal(Of Departamentos)(
            Sub(dep)
                dep.TxtNombre.Text = "DEPTO PRUEBA"
                dep.BtnAgregar.PerformClick()
                ' The same name a second time must be refused; the "Ya existe DEPTO PRUEBA"
                ' message is checked at the end.
                dep.TxtNombre.Text = "DEPTO PRUEBA"
                dep.BtnAgregar.PerformClick()
                ' Making the department's name cell current tells Renombrar which line to rename.
                dep.DbLineas.CurrentCell = dep.DbLineas.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "DEPTO PRUEBA").Cells(1)
                dep.TxtNombre.Text = "DEPTO RENOMBRADO"
                dep.BtnRenombrar.PerformClick()
                renombrado = dep.DbLineas.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(1).Value) = "DEPTO RENOMBRADO")
                dep.BtnCerrar.PerformClick()
            End Sub)}
        d.Ejecutar(Sub() Ventanas.Main.DepartamentosYMarcasToolStripMenuItem.PerformClick())
        Assert.True(renombrado)
        ' Exactly one department line (ltipolinea 0) carries the new name and none keeps the old
        ' one, so the line was renamed in place and not copied.
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from mlinea where ltipolinea=0 and llinea='DEPTO RENOMBRADO'")))
        Assert.Equal(0L, CLng(bd.Valor("select count(*) from mlinea where llinea='DEPTO PRUEBA'")))
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Ya existe DEPTO PRUEBA"))
    End Sub

    <Fact>
    Public Sub InventarioCreaGuardaYModificaElProducto()
        Dim inv As invent = Abrir(Of invent)(Ventanas.Main.InventariosToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        ' Searching a code that does not exist asks whether to create it. The answer fills txtcode
        ' with that code.
        d.Ejecutar(Sub() Escribir(inv.txtsearch, "INV-T1"))
        Assert.Contains(d.Mensajes, Function(m) m.Contains("¿Desea crear este producto?"))
        Assert.Equal("INV-T1", inv.txtcode.Text)
        d.Ejecutar(Sub()
                       inv.txtdescribe.Text = "producto de inventario"
                       ' Cost and price are on the second tab. Selecting it makes the boxes
                       ' visible so they can take the focus.
                       inv.TabControl1.SelectTab(1)
                       Teclear(inv.txtcostfact, "10")
                       Teclear(inv.txtprecio1, "23")
                       inv.GuardarToolStripMenuItem.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Nuevo Producto (INV-T1) Creado"))
        ' The description is stored in upper case.
        Assert.Equal("PRODUCTO DE INVENTARIO", CStr(bd.Valor("select pdescribe from productos where pcode='INV-T1'")))
        Assert.Equal(10.0, Existe("INV-T1", "pcosto"))
        Assert.Equal(23.0, Existe("INV-T1", "pventa1"))
        ' Modificar, a new price and cost, Guardar: the same row changes and the old cost is kept.
        d.Ejecutar(Sub()
                       inv.ModificarYAgregarToolStripMenuItem.PerformClick()
                       inv.TabControl1.SelectTab(1)
                       Teclear(inv.txtcostfact, "12")
                       Teclear(inv.txtprecio1, "27")
                       inv.GuardarToolStripMenuItem.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Producto (INV-T1) Modificado"))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from productos where pcode='INV-T1'")))
        Assert.Equal(27.0, Existe("INV-T1", "pventa1"))
        Assert.Equal(12.0, Existe("INV-T1", "pcosto"))
        ' After the change from 10 to 12, pchistoric holds the earlier cost of 10.
        Assert.Equal(10.0, Existe("INV-T1", "pchistoric"))
    End Sub

    <Fact>
    Public Sub CambiarElCodigoEscritoConEspaciosLlevaSusCodigosAsociados()
        Producto("CC-1", 0, 2)
        ' An associated code that points at CC-1 through pcodemain; it must follow the rename.
        bd.Valor("INSERT INTO pseudoprod(pcodeasoc,pcodemain) VALUES('CC-ASOC','CC-1')")
        Dim inv As invent = Abrir(Of invent)(Ventanas.Main.InventariosToolStripMenuItem)
        ' The answer carries a leading space. The assertions expect the stored code to be "CC-2",
        ' without it.
        Dim d As New Dialogos With {.OtraVentana = Responder(" CC-2")}
        d.Ejecutar(Sub()
                       Escribir(inv.txtsearch, "CC-1")
                       inv.ModificarCódigoDeProductoToolStripMenuItem.PerformClick()
                   End Sub)
        ' A code left with its spaces is offered as a new product; that edit is dropped.
        If inv.cmdsalvar.Enabled Then d.Ejecutar(Sub() inv.CancelarToolStripMenuItem.PerformClick())
        ' Found by description because its code has changed.
        Assert.Equal("CC-2", CStr(bd.Valor("select pcode from productos where pdescribe='PRODUCTO CC-1'")))
        Assert.Equal("CC-2", CStr(bd.Valor("select pcodemain from pseudoprod where pcodeasoc='CC-ASOC'")))
    End Sub

    <Fact>
    Public Sub CompraAplicadaSumaExistenciaCostoDeudaYLibro()
        Producto("CMP-G", 5, 8)
        ' CMP-E is exempt (iva 0) and CMP-G is taxed, so the purchase book splits into an exempt
        ' amount and a taxed base.
        Producto("CMP-E", 0, 4, 0)
        Dim idprov As Integer = Proveedor("J-300")
        Dim c As compraspro = Abrir(Of compraspro)(Ventanas.Main.ComprasToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       ' Written without the dash, yet the debt asserted below belongs to supplier
                       ' J-300, so the RIF is found either way.
                       Escribir(c.TxtRif, "J300")
                       c.TxtNumero.Text = "FC-300"
                       Escribir(c.txtsearch, "CMP-G")
                       ' This line's cost of 10 replaces the product's cost of 8 for the purchase.
                       c.txtcosto.Text = "10"
                       Escribir(c.txtcant, "3")
                       Escribir(c.txtsearch, "CMP-E")
                       ' Location index 2 sends CMP-E to deposit 2, as the pdeposito2 assertion
                       ' shows; CMP-G stays in local stock.
                       c.CmbUbica.SelectedIndex = 2
                       Escribir(c.txtcant, "4")
                       c.BtnAplicar.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("aplicada al inventario"))
        Dim nro As Integer = CInt(bd.Valor("select buy_codigo from lista_compras where buy_numerof='FC-300'"))
        Assert.Equal("Aplicada", c.LblEstado.Text)
        ' Each line enters its location, and its cost becomes the product's invoice cost.
        Assert.Equal(8.0, Existe("CMP-G"))
        ' Local stock 5 + 3 = 8 for CMP-G. The line cost 10 becomes pcostoreal, and the earlier 8
        ' moves to pchistoric.
        Assert.Equal(10.0, Existe("CMP-G", "pcostoreal"))
        Assert.Equal(8.0, Existe("CMP-G", "pchistoric"))
        ' No local stock for CMP-E: its 4 units went to deposit 2.
        Assert.Equal(0.0, Existe("CMP-E"))
        Assert.Equal(4.0, Existe("CMP-E", "pdeposito2"))
        Assert.Equal("FC-300", CStr(bd.Valor("select mdoc from moveproducts where mcode='CMP-G' and mdescribe like 'Compra de%'")))
        ' The purchases book: exempt 16, base 30 and its tax; the supplier's debt for the total.
        Assert.Equal(1.0, CDbl(bd.Valor("select buy_conforma from lista_compras where buy_codigo=" & nro)))
        ' Exempt 4 units at 4 = 16; taxed base 3 at 10 = 30.
        Assert.Equal(16.0, CDbl(bd.Valor("select buy_exento from lista_compras where buy_codigo=" & nro)))
        Assert.Equal(30.0, CDbl(bd.Valor("select buy_base from lista_compras where buy_codigo=" & nro)))
        Assert.Equal(30 * Iva1 / 100, CDbl(bd.Valor("select buy_iva from lista_compras where buy_codigo=" & nro)), 2)
        ' The debt is 16 + 30 plus the tax on 30. If Iva1 were 16, the tax would be 4.8 and the
        ' debt 50.8. Both amounts are compared to 2 decimals.
        Assert.Equal(46 + 30 * Iva1 / 100, CDbl(bd.Valor("select ltotaldeuda from deudasupplierlist where lidcliente=" & idprov & " and ldocnumber='FC-300'")), 2)
        Dim libro As DataTable = LibroComprasTabla(Today, Today)
        ' NumeroDe reads the formatted Base back as a number.
        Assert.Contains(libro.Rows.Cast(Of DataRow)(), Function(r) CStr(r("Numero")) = "FC-300" AndAlso NumeroDe(r("Base")) = 30)
        ' An applied purchase is locked, and the same document of the supplier is refused again.
        Assert.False(c.BtnAplicar.Enabled)
        d.Ejecutar(Sub()
                       c.BtnNuevo.PerformClick()
                       ' With the dashed RIF it is the same supplier and the same FC-300, so
                       ' saving is refused and a single row remains.
                       Escribir(c.TxtRif, "J-300")
                       c.TxtNumero.Text = "FC-300"
                       Escribir(c.txtsearch, "CMP-G")
                       Escribir(c.txtcant, "1")
                       c.BtnGuardar.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Ya está registrado el documento FC-300"))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from lista_compras where buy_numerof='FC-300'")))
        ' The product's history shows the purchase.
        Dim inv As invent = Abrir(Of invent)(Ventanas.Main.InventariosToolStripMenuItem)
        d.Ejecutar(Sub() Escribir(inv.txtsearch, "CMP-G"))
        ' In the history grid, column 1 holds the document and column 2 the description.
        Assert.Contains(inv.dbhistoric.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(1).Value) = "FC-300" AndAlso CStr(r.Cells(2).Value).StartsWith("Compra de"))
    End Sub

    <Fact>
    Public Sub EntradasYSalidasMuestraLaDevolucionComoEntrada()
        Producto("ES-DEV", 5, 8)
        ' Two sales rows for ES-DEV dated today with different dv_freenow, quantities and orders.
        ' The assertions expect one of them listed as "Devolución NCD".
        bd.Valor("INSERT INTO docventas(dv_code,dv_dateseals,dv_freenow,dv_qty,dv_idpedido) VALUES('ES-DEV',CURDATE(),0,2,71),('ES-DEV',CURDATE(),1,1,72)")
        Dim inv As invent = Abrir(Of invent)(Ventanas.Main.InventariosToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Escribir(inv.txtsearch, "ES-DEV"))
        ' The period is limited to today, where both rows fall.
        inv.datePeriodoDesde.Value = Today : inv.datePeriodoHasta.Value = Today
        Assert.True(inv.EntradasSalidasOnly("ES-DEV"))
        Dim dev As DataGridViewRow = inv.dbhistoric.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "Devolución NCD")
        ' The return's single unit shows as an entry in column 3 and nothing as an exit in column
        ' 4.
        Assert.Equal(1.0, CDbl(dev.Cells(3).Value))
        Assert.Equal(0.0, CDbl(dev.Cells(4).Value))
    End Sub

    ''' <summary>
    ''' Picks the row of a document number in the list of orders and receptions, as a double
    ''' click does.
    ''' </summary>
    Private Sub ElegirEnLista(ByVal lista As ListOc, ByVal nro As Integer)
        ' Val reads the number cell as a number, so its text only has to parse to nro. First
        ' throws if the list lacks the row.
        Dim fila As DataGridViewRow = lista.dbhistoric.Rows.Cast(Of DataGridViewRow)().First(Function(r) Val(CStr(r.Cells(1).Value)) = nro)
        lista.dbhistoric.CurrentCell = fila.Cells(1)
        ' A click first makes the row current as a person's would; the double click then opens it.
        Clic(lista.dbhistoric)
        DobleClic(lista.dbhistoric)
        ' When the list is not modal, DoEvents lets pending messages run before the test goes on.
        If Not lista.Modal Then Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OrdenDeCompraRecibidaYCargadaPorCompras()
        Producto("OCR-1", 2, 5)
        Proveedor("J-400")
        ' The order: 6 units at 5.
        Dim o As OrdenC = Abrir(Of OrdenC)(Ventanas.Main.OrdenesDeCompraToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Escribir(o.TxtRif, "J-400")
                       Escribir(o.txtsearch, "OCR-1")
                       Escribir(o.txtcant, "6")
                       o.BtnGuardar.PerformClick()
                   End Sub)
        ' Val gives 0 on an empty box, so the next assertion fails if the order was not saved.
        Dim orden As Integer = CInt(Val(o.Txtordensita.Text))
        Assert.True(orden > 0)
        ' Orders are otipo 0 and receptions otipo 1 in ordencyr. A saved order starts at status 0.
        Assert.Equal(0.0, CDbl(bd.Valor("select ostatus from ordencyr where otipo=0 and oidlist=" & orden)))
        ' The reception of that order: 5 of the 6 arrive, left for the purchase to load.
        Dim rc As RecepcInven = Abrir(Of RecepcInven)(Ventanas.Main.RecepciónDeMercancíaToolStripMenuItem)
        ' The list opens as a modal window; its steps pick the order just saved.
        d.OtraVentana = Modal(Of ListOc)(Sub(l) ElegirEnLista(l, orden))
        d.Ejecutar(Sub() rc.ConOrdenDeCompraToolStripMenuItem.PerformClick())
        Assert.Equal(CStr(orden), rc.lblordencompra.Text)
        ' The order's single line is loaded into the reception.
        Assert.Equal(1, rc.db1.Rows.Count)
        ' Only the permission prompt is expected from here on.
        d.OtraVentana = AddressOf Clave
        d.Ejecutar(Sub()
                       rc.txtnumfac.Text = "RC-400"
                       Escribir(rc.txtsearch, "OCR-1")
                       Escribir(rc.txtcant, "5")
                       rc.YPrepararParaCargaPorComprasToolStripMenuItem.PerformClick()
                   End Sub)
        Dim recepcion As Integer = CInt(Val(rc.lblrecepnro.Text))
        Assert.True(recepcion > 0)
        ' A reception left for the purchase to load has status 3, and local stock is still 2.
        Assert.Equal(3.0, CDbl(bd.Valor("select ostatus from ordencyr where otipo=1 and oidlist=" & recepcion)))
        Assert.Equal(2.0, Existe("OCR-1"))
        ' The purchase takes the reception's supplier, number and received quantity, and applying
        ' it enters them and marks the reception applied.
        Dim c As compraspro = Abrir(Of compraspro)(Ventanas.Main.ComprasToolStripMenuItem)
        d.Ejecutar(Sub()
                       c.BtnRecepcion.PerformClick()
                       ' Here the list is found among the open windows and picked from inside the
                       ' same Ejecutar call.
                       ElegirEnLista(Abierta(Of ListOc)(), recepcion)
                   End Sub)
        Assert.Equal("RC-400", c.TxtNumero.Text)
        Assert.Equal(1, c.DbCompra.Rows.Count)
        ' The purchase takes the 5 received, not the 6 ordered.
        Assert.Equal(5.0, NumeroDe(c.DbCompra.Item(0, 0).Value))
        d.Ejecutar(Sub() c.BtnAplicar.PerformClick())
        ' 2 + 5 = 7 once applied, and the reception moves to status 2.
        Assert.Equal(7.0, Existe("OCR-1"))
        Assert.Equal(2.0, CDbl(bd.Valor("select ostatus from ordencyr where otipo=1 and oidlist=" & recepcion)))
    End Sub

    ''' <summary>
    ''' Lists a product in the adjustment being prepared: its code, the location, entry or exit,
    ''' a reason and the quantity, then Agregar.
    ''' </summary>
    Private Sub LineaDeAjuste(ByVal a As AjustesAll, ByVal codigo As String, ByVal ubica As String, ByVal tipo As String, ByVal cantidad As String)
        Escribir(a.txtbuscarajuste, codigo)
        a.cmborigena.Text = ubica
        ' dedondeagarro is called directly once the location text is set, before the type, reason
        ' and quantity are chosen.
        a.dedondeagarro()
        a.cmbtipoajuste.Text = tipo
        a.cmbmotivo.SelectedIndex = 3
        a.txtcant.Focus()
        a.txtcant.Text = cantidad
        ' Agregar lists the line only for an acceptable quantity. With an exit of 12 from 10 in
        ' stock, the button is left disabled and nothing is listed.
        a.btnagrega.PerformClick()
    End Sub

    <Fact>
    Public Sub AjusteDeEntradaYSalidaMueveLaExistenciaYNoSacaMasDeLaQueHay()
        Producto("AJ-1", 10, 2)
        Dim a As AjustesAll = Abrir(Of AjustesAll)(Ventanas.Main.mnuajustarinv)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       a.cmdnuevo.PerformClick()
                       a.txtresponsable.Text = "RESPONSABLE"
                       ' An exit of more than the 10 in stock cannot be listed.
                       LineaDeAjuste(a, "AJ-1", "Existencia Local", "Salida", "12")
                   End Sub)
        Assert.False(a.btnagrega.Enabled)
        Assert.Equal(0, a.dbajuste.Rows.Count)
        d.Ejecutar(Sub()
                       ' An exit of 4 from local stock and an entry of 5 into deposit 1, two lines
                       ' of one adjustment.
                       LineaDeAjuste(a, "AJ-1", "Existencia Local", "Salida", "4")
                       LineaDeAjuste(a, "AJ-1", "Deposito 1", "Entrada", "5")
                   End Sub)
        Assert.Equal(2, a.dbajuste.Rows.Count)
        d.Ejecutar(Sub() a.cmdproceder.PerformClick())
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Ajuste aplicado total y satisfactoriamente 2 de 2"))
        ' Local 10 − 4 = 6, deposit 1 gains 5, and pajustadox records the 4 taken out.
        Assert.Equal(6.0, Existe("AJ-1"))
        Assert.Equal(5.0, Existe("AJ-1", "pdeposito1"))
        Assert.Equal(4.0, Existe("AJ-1", "pajustadox"))
        ' Both movements carry the adjustment's number, which its record in trajustes keeps.
        Dim nro As String = CStr(bd.Valor("select mdoc from moveproducts where mcode='AJ-1' and mlink=1"))
        Assert.Equal(nro, CStr(bd.Valor("select mdoc from moveproducts where mcode='AJ-1' and mlink=0")))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from trajustes where trasref=" & nro)))
        ' The list of adjustments shows its entries and its exits.
        Dim fila As DataGridViewRow = a.db1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = nro)
        ' Columns 4 and 5 of the adjustment list hold entries 5 and exits 4, formatted with
        ' My_Formati at decTot decimals as the grid shows them.
        Assert.Equal({My_Formati(5, decTot, 1), My_Formati(4, decTot, 1)}, {CStr(fila.Cells(4).Value), CStr(fila.Cells(5).Value)})
    End Sub

    <Fact>
    Public Sub TrasladoSaleDeAquiYSeRecibeEnElDepositoConSusCostos()
        Producto("TR-1", 10, 3)
        ' Values that differ from what Producto set, so the receipt can be checked to keep the
        ' sender's expenses, discount and cost.
        bd.Valor("UPDATE productos SET pgastos=10, pdesc1=5, pcosto=3.45 WHERE pcode='TR-1'")
        ' The branch is this same server and database, so what is sent arrives here to be received.
        bd.Valor("INSERT INTO sucursal(suc_nombre,suc_ip,suc_anun) VALUES('SUCURSAL PRUEBA','" & Ser_localHost & "',0)")
        Dim t As Traslados = Abrir(Of Traslados)(Ventanas.Main.TrasladarProductosToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       t.CmbSucursal.Text = "SUCURSAL PRUEBA"
                       ' More than the stock is not sent.
                       Escribir(t.TxtBuscartraslado, "TR-1")
                       ' 15 is more than the 10 in stock, so nothing is sent and the stock stays
                       ' at 10.
                       Escribir(t.txtcant, "15")
                       t.BtnProcesar.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("No se trasladó ningún producto"))
        Assert.Equal(10.0, Existe("TR-1"))
        d.Ejecutar(Sub()
                       ' Nuevo clears the refused transfer before the valid one is entered.
                       t.BtnNuevo.PerformClick()
                       t.CmbSucursal.Text = "SUCURSAL PRUEBA"
                       Escribir(t.TxtBuscartraslado, "TR-1")
                       Escribir(t.txtcant, "4")
                       t.BtnProcesar.PerformClick()
                   End Sub)
        Dim nro As Integer = CInt(Val(t.LblNumero.Text))
        Assert.True(nro > 0)
        ' 10 − 4 = 6 leave local stock, and one outgoing movement named after the branch is
        ' recorded.
        Assert.Equal(6.0, Existe("TR-1"))
        Assert.Equal(4.0, CDbl(bd.Valor("select trcant from traslado where trasref=" & nro & " and trcode='TR-1'")))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from moveproducts where mcode='TR-1' and mdescribe='Traslado a SUCURSAL PRUEBA' and mlink=1")))
        ' Received into deposit 2 with the sender's costs.
        Dim r As TrasladosRecibidos = Abrir(Of TrasladosRecibidos)(Ventanas.Main.RecepciónDeTrasladosToolStripMenuItem)
        ' The received row is matched by code (column 2) and by this transfer's number (column 0).
        Dim fila As Integer = r.DbRecibidos.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells(2).Value) = "TR-1" AndAlso Val(CStr(x.Cells(0).Value)) = nro).Index
        d.Ejecutar(Sub()
                       ' Destination index 2 puts the goods into deposit 2.
                       r.CmbDestino.SelectedIndex = 2
                       r.DbRecibidos.CurrentCell = r.DbRecibidos.Item(2, fila)
                       r.BtnAplicar.PerformClick()
                   End Sub)
        Assert.Equal(4.0, Existe("TR-1", "pdeposito2"))
        ' Receiving only adds to deposit 2, so local stock stays at 6.
        Assert.Equal(6.0, Existe("TR-1"))
        ' Once applied, the transfer's ts_tipotras is 1.
        Assert.Equal(1.0, CDbl(bd.Valor("select ts_tipotras from trasladomain where ts_idorder=" & nro & " and ts_code='TR-1'")))
        Assert.Equal(10.0, Existe("TR-1", "pgastos"))
        Assert.Equal(5.0, Existe("TR-1", "pdesc1"))
        Assert.Equal(3.45, Existe("TR-1", "pcosto"), 2)
    End Sub

    <Fact>
    Public Sub ProduccionUsaLaFormulaYDaSuCostoAlProductoFinal()
        Producto("PR-A", 10, 2)
        Producto("PR-B", 10, 3)
        Producto("PR-F", 0, 0)
        ' The formula of PR-F: 2 of PR-A and 1 of PR-B a unit, chosen in the product search.
        Dim p As Produce = Abrir(Of Produce)(Ventanas.Main.ProcesosDeProducciónToolStripMenuItem)
        ' Two window types are handled: each product search gets the next code in turn, and the
        ' formula window runs the steps below.
        Dim d As New Dialogos With {.OtraVentana = Atender(New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Busqueda), Buscando("PR-F", "PR-A", "PR-B")},
            {GetType(Produceformula), Sub(f)
                                          Dim pf As Produceformula = CType(f, Produceformula)
                                          ' Final opens a search that takes PR-F. Each Componente
                                          ' opens another, taking PR-A and then PR-B, and each is
                                          ' followed by its quantity.
                                          pf.BtnFinal.PerformClick()
                                          pf.BtnComponente.PerformClick()
                                          Escribir(pf.TxtCantidad, "2")
                                          pf.BtnComponente.PerformClick()
                                          Escribir(pf.TxtCantidad, "1")
                                          pf.BtnGuardar.PerformClick()
                                          pf.BtnCerrar.PerformClick()
                                      End Sub}})}
        d.Ejecutar(Sub() p.BtnFormulas.PerformClick())
        Assert.Equal(2.0, CDbl(bd.Valor("select fcantidad from formulasprod where fcodfinal='PR-F' and fcodprod='PR-A'")))
        Assert.Equal(1.0, CDbl(bd.Valor("select fcantidad from formulasprod where fcodfinal='PR-F' and fcodprod='PR-B'")))
        ' Making 6 would take 12 of PR-A: refused. Making 4 uses 8 and 4, cost 28, 7 a unit.
        d.OtraVentana = AddressOf Clave
        d.Ejecutar(Sub()
                       ' The combo lists entries that start with the code; FindIndex selects
                       ' PR-F's entry.
                       p.CmbFinal.SelectedIndex = p.CmbFinal.Items.Cast(Of String)().ToList().FindIndex(Function(s) s.StartsWith("PR-F"))
                       p.TxtCantidad.Text = "6"
                       p.BtnProducir.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("No hay existencia suficiente de PRODUCTO PR-A"))
        Assert.Equal(10.0, Existe("PR-A"))
        d.Ejecutar(Sub()
                       p.TxtCantidad.Text = "4"
                       p.BtnProducir.PerformClick()
                   End Sub)
        ' 4 units use 8 of PR-A (10 − 8 = 2) and 4 of PR-B (10 − 4 = 6). Cost 8 × 2 + 4 × 3 = 28,
        ' so 7 a unit.
        Assert.Equal(2.0, Existe("PR-A"))
        Assert.Equal(6.0, Existe("PR-B"))
        ' Nothing of PR-A is left counted in pproduce once production finishes.
        Assert.Equal(0.0, Existe("PR-A", "pproduce"))
        Assert.Equal(4.0, Existe("PR-F"))
        Assert.Equal(7.0, Existe("PR-F", "pcostoreal"))
        Assert.Equal(28.0, Existe("PR-F", "ptotinproduce"))
    End Sub

    <Fact>
    Public Sub ProducirUnCompuestoAnotaElUsoDeCadaComponenteConSuCodigo()
        Producto("CP-A", 10, 2)
        Producto("CP-B", 10, 3)
        Producto("CP-F", 0, 0)
        ' Composite rows: cporc1 holds the quantity per unit (2 and 1) and ccosto the cost of the
        ' component.
        bd.Valor("INSERT INTO combosS(ccode1,ccode2,pdepaid,ccosto,cporc1) VALUES('CP-F','CP-A',0,2,2),('CP-F','CP-B',0,3,1)")
        ' Making 3 of CP-F takes 6 of CP-A and 3 of CP-B into production, then uses them.
        Dim stk As New Stock
        ' INI and then FIN, each returning 1. Making 3 takes 3 × 2 = 6 of CP-A and 3 × 1 = 3 of
        ' CP-B.
        Assert.Equal(1, stk.Set_ComBO_ProducirINI("CP-F", 3, 0))
        Assert.Equal(1, stk.Set_ComBO_ProducirFIN("CP-F", 3, "CP-F"))
        Assert.Equal(6.0, CDbl(bd.Valor("select mcantidad from moveproducts where mcode='CP-A' and mdescribe like 'Uso en produc%'")))
        Assert.Equal(3.0, CDbl(bd.Valor("select mcantidad from moveproducts where mcode='CP-B' and mdescribe like 'Uso en produc%'")))
        ' Only the components get movements; none is recorded under CP-F itself.
        Assert.Equal(0L, CLng(bd.Valor("select count(*) from moveproducts where mcode='CP-F'")))
    End Sub

    ''' <summary>
    ''' Answers the program's text prompt (InputBox) with texto, and the permission prompt.
    ''' </summary>
    Private Function Responder(ByVal texto As String) As Func(Of Form, Boolean)
        Dim respuesta As Func(Of Form, Boolean) = Gestos.Responder(texto)
        ' The permission prompt is tried first, so one action can raise both the prompt and the
        ' text question.
        Return Function(f As Form) Clave(f) OrElse respuesta(f)
    End Function

    <Fact>
    Public Sub GastoConDeudaSeRegistraYSePagaEnPagoAProveedores()
        Dim idprov As Integer = Proveedor("J-500")
        Dim g As Gastos = Abrir(Of Gastos)(Ventanas.Main.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Escribir(g.TxtRif, "J-500")
                       g.TxtNumero.Text = "G-500"
                       g.TxtConcepto.Text = "ALQUILER"
                       g.TxtBase.Text = "100"
                       ' Tax index 1 on a base of 100 gives the total 100 + Iva1, since Iva1
                       ' percent of 100 is Iva1. If Iva1 were 16, the total would be 116.
                       g.CmbImpuesto.SelectedIndex = 1
                       g.BtnGuardar.PerformClick()
                   End Sub)
        Dim total As Double = 100 + Iva1
        ' gref links the expense to its supplier debt through lidreferencia.
        Dim ref As Integer = CInt(bd.Valor("select gref from lista_gastos where gnumerof='G-500'"))
        Assert.Equal(total, CDbl(bd.Valor("select gbtotal from lista_gastos where gref=" & ref)), 2)
        Assert.Equal(total, CDbl(bd.Valor("select ltotaldeuda from deudasupplierlist where lidcliente=" & idprov & " and lidreferencia=" & ref)), 2)
        Assert.Contains(g.DbGastos.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(3).Value) = "G-500")
        ' The same document of the supplier is not recorded twice.
        d.Ejecutar(Sub()
                       Escribir(g.TxtRif, "J-500")
                       g.TxtNumero.Text = "G-500"
                       ' A different amount does not matter: the same supplier document is
                       ' refused.
                       g.TxtBase.Text = "10"
                       g.BtnGuardar.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Ya está registrado el documento G-500"))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from lista_gastos where gnumerof='G-500'")))
        ' Paid in part from Pago a Proveedores; more than the balance is refused.
        Dim p As PagoProveedores = Abrir(Of PagoProveedores)(Ventanas.Main.PagoAProveedoresToolStripMenuItem)
        ' The row is matched through the bound DataRowView's ldocnumber field.
        Dim fila As DataGridViewRow = p.dbcuentas.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(CType(r.DataBoundItem, DataRowView)("ldocnumber")) = "G-500")
        ' Any cell of the row makes it current for Abonar.
        p.dbcuentas.CurrentCell = fila.Cells("nombre")
        d.OtraVentana = Responder("40")
        ' Abonar asks for the amount with a text prompt, answered with 40.
        d.Ejecutar(Sub() p.BtnAbonar.PerformClick())
        Assert.Equal(40.0, CDbl(bd.Valor("select ltotalpagado from deudasupplierlist where lidreferencia=" & ref)), 2)
        ' The row is looked up again after the first payment instead of reusing the earlier row
        ' object.
        fila = p.dbcuentas.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(CType(r.DataBoundItem, DataRowView)("ldocnumber")) = "G-500")
        p.dbcuentas.CurrentCell = fila.Cells("nombre")
        ' The full total is more than the balance still owed (total − 40), so the payment is
        ' refused and 40 stays paid.
        d.OtraVentana = Responder(CStr(total))
        d.Ejecutar(Sub() p.BtnAbonar.PerformClick())
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Monto no válido"))
        Assert.Equal(40.0, CDbl(bd.Valor("select ltotalpagado from deudasupplierlist where lidreferencia=" & ref)), 2)
    End Sub

    <Fact>
    Public Sub ConteoManualGuardaLoContadoQueLeeElReporteDelDia()
        Producto("CM-1", 10, 2)
        ' Three sold, as a sale takes them: set aside from local stock, then sold.
        Dim stk As New Stock
        ' Reserve 3 from local stock (location 0), then sell them at 12 on FCT-CM. Each call
        ' returns 1.
        Assert.Equal(1, stk.Set_ComprometeProducts("CM-1", 3, 0, False))
        Assert.Equal(1, stk.Set_Vender("CM-1", 3, 12, "FCT-CM", 1, 0))
        Dim c As ContarInventManual = Abrir(Of ContarInventManual)(Ventanas.Main.mnuconteoManualVendidoDiario)
        Dim fila As DataGridViewRow = c.DbConteo.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "CM-1")
        ' Column 3 shows the 3 sold and column 4 what is left: 10 − 3 = 7.
        Assert.Equal(3.0, NumeroDe(fila.Cells(3).Value))
        Assert.Equal(7.0, NumeroDe(fila.Cells(4).Value))
        ' Two were counted by hand: one less than the sales say.
        c.DbConteo.CurrentCell = fila.Cells(5)
        ' Edited through the grid's editing control and ended with EndEdit, so the window works
        ' out the difference 2 − 3 = −1 in column 6.
        c.DbConteo.BeginEdit(True)
        c.DbConteo.EditingControl.Text = "2"
        c.DbConteo.EndEdit()
        Assert.Equal(-1.0, NumeroDe(fila.Cells(6).Value))
        Dim d As New Dialogos
        d.Ejecutar(Sub() c.BtnGuardar.PerformClick())
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Conteo de 1 productos guardado"))
        ' Saving a second time keeps a single row for the code and day.
        d.Ejecutar(Sub() c.BtnGuardar.PerformClick())
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from conteomanual where cm_code='CM-1'")))
        Assert.Equal(3.0, CDbl(bd.Valor("select cm_vendido from conteomanual where cm_code='CM-1' and cm_fecha=curdate()")))
        Assert.Equal(2.0, CDbl(bd.Valor("select cm_contado from conteomanual where cm_code='CM-1' and cm_fecha=curdate()")))
        ' The day's report of manual counts shows it with its difference.
        Dim rep As New ReportsAll
        Assert.True(rep.Inf_ProductConteoManualDiario(Today.ToString("dd/MM/yyyy")))
        ' The report fills the grid of the shared Lreports window, where column 4 holds the
        ' difference.
        Dim linea As DataGridViewRow = Ventanas.Lreports.Dbh.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "CM-1")
        Assert.Equal(-1.0, NumeroDe(linea.Cells(4).Value))
    End Sub

    <Fact>
    Public Sub UnCodigoYUnLoteConApostrofoMuevenSuExistencia()
        ' The quote is doubled because Producto and Existe put the code inside SQL literals. The
        ' Stock calls below get the plain O'NEIL-1.
        Producto("O''NEIL-1", 10, 2)
        ' Sold as a sale takes it: set aside from local stock, then sold, with its movement.
        Dim stk As New Stock
        Assert.Equal(1, stk.Set_ComprometeProducts("O'NEIL-1", 3, 0, False))
        Assert.Equal(1, stk.Set_Vender("O'NEIL-1", 3, 12, "FCT-ON", 1, 0))
        Assert.Equal(7.0, Existe("O''NEIL-1"))
        Assert.Equal(7.0, stk.GET_ExistenceInUbicaTry("O'NEIL-1", 0))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from moveproducts where mcode='O''NEIL-1' and mdoc='FCT-ON'")))
        ' Its lot D'ORO is made, added to (with the lot's price) and taken from.
        Assert.True(stk.SET_Add_lotes("O'NEIL-1", "D'ORO", Today.ToString("dd/MM/yyyy"), 5, False, 0, 0))
        Assert.True(stk.SET_Add_lotes("O'NEIL-1", "D'ORO", Today.ToString("dd/MM/yyyy"), 2, True, 9, 0))
        Assert.True(stk.SET_Remover_lote("O'NEIL-1", "D'ORO", 3, 0))
        ' Lot D'ORO: 5 made, 2 added and 3 removed leave 5 + 2 − 3 = 4.
        Assert.Equal(4.0, stk.GET_TotalExisteLotes("O'NEIL-1", "D'ORO", 0))
    End Sub

    <Fact>
    Public Sub InventarioDeServiciosCreaYModificaElServicio()
        Dim s As iServicios = Abrir(Of iServicios)(Ventanas.Main.InventariosDeServiciosToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Escribir(s.txtsearch, "SRV-T1"))
        Assert.Contains(d.Mensajes, Function(m) m.Contains("¿Desea crear este producto?"))
        Assert.Equal("SRV-T1", s.txtcode.Text)
        d.Ejecutar(Sub()
                       s.txtdescribe.Text = "lavanderia"
                       ' For services, cost and price are on the first tab (index 0).
                       s.TabControl1.SelectTab(0)
                       Teclear(s.txtcostfact, "5")
                       Teclear(s.txtprecio1, "15")
                       s.GuardarToolStripMenuItem.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Nuevo Servicio (SRV-T1) Creado"))
        Assert.Equal("LAVANDERIA", CStr(bd.Valor("select sdescribe from servicios where scode='SRV-T1'")))
        Assert.Equal(15.0, CDbl(bd.Valor("select sventa1 from servicios where scode='SRV-T1'")))
        Assert.Equal(5.0, CDbl(bd.Valor("select scostoreal from servicios where scode='SRV-T1'")))
        ' The unit is stored as UNI even though it was never typed.
        Assert.Equal("UNI", CStr(bd.Valor("select smedida from servicios where scode='SRV-T1'")))
        d.Ejecutar(Sub()
                       s.ModificarYAgregarToolStripMenuItem.PerformClick()
                       s.TabControl1.SelectTab(0)
                       Teclear(s.txtprecio1, "18")
                       s.GuardarToolStripMenuItem.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Servicio (SRV-T1) Modificado"))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from servicios where scode='SRV-T1'")))
        Assert.Equal(18.0, CDbl(bd.Valor("select sventa1 from servicios where scode='SRV-T1'")))
    End Sub

    <Fact>
    Public Sub ServicioConElSegundoPrecioVacioNoSeGuardaYPideElNumero()
        Dim s As iServicios = Abrir(Of iServicios)(Ventanas.Main.InventariosDeServiciosToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Escribir(s.txtsearch, "SRV-T2")
                       s.txtdescribe.Text = "planchado"
                       s.TabControl1.SelectTab(0)
                       Teclear(s.txtprecio1, "15")
                       ' With the second price empty, saving is refused. Cancel runs in Finally so
                       ' the window leaves edit mode whatever happens.
                       s.txtprecio2.Text = ""
                       Try
                           s.GuardarToolStripMenuItem.PerformClick()
                       Finally
                           s.CancelarToolStripMenuItem.PerformClick()
                       End Try
                   End Sub)
        ' The exact text of the refusal, and no SRV-T2 row is written.
        Assert.Contains("¡Debe especificar un valor numérico válido!", d.Mensajes)
        Assert.Equal(0L, CLng(bd.Valor("select count(*) from servicios where scode='SRV-T2'")))
    End Sub

    <Fact>
    Public Sub ServicioAlBorrarElCostoDeFacturaConservaSuCostoFull()
        bd.Valor("INSERT INTO servicios(scode,sdescribe,scosto,scostoreal,sventa1,siva) VALUES('SRV-T3','PLANCHADO',10,10,15,1)")
        Dim s As iServicios = Abrir(Of iServicios)(Ventanas.Main.InventariosDeServiciosToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Escribir(s.txtsearch, "SRV-T3")
                       s.ModificarYAgregarToolStripMenuItem.PerformClick()
                       s.TabControl1.SelectTab(0)
                       ' The invoice cost is set to 0; the assertion expects scosto to keep its
                       ' 10.
                       Teclear(s.txtcostfact, "0")
                       s.GuardarToolStripMenuItem.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Servicio (SRV-T3) Modificado"))
        Assert.Equal(10.0, CDbl(bd.Valor("select scosto from servicios where scode='SRV-T3'")))
    End Sub

    <Fact>
    Public Sub ListadoDeServiciosSeImprimeConSuGarantia()
        bd.Valor("INSERT INTO servicios(scode,sdescribe,sventa1) VALUES('SRV-L1','PLANCHADO',4)")
        Dim s As iServicios = Abrir(Of iServicios)(Ventanas.Main.InventariosDeServiciosToolStripMenuItem)
        ' The print dialog is accepted, so the list goes to the printer page by page.
        Dim aceptado As Boolean = False
        Dim d As New Dialogos With {.OtraVentana = Function(f)
                                                        ' Only common dialogs, identified by their type
                                                        ' name, are handled. The Accept button is clicked
                                                        ' once the dialog's own loop is running.
                                                        If Not f.GetType().FullName.StartsWith("System.Windows.Forms.CommonDialog") Then Return False
                                                        aceptado = True
                                                        f.BeginInvoke(Sub() f.AcceptButton.PerformClick())
                                                        Return True
                                                    End Function}
        d.Ejecutar(Sub() s.ToolStripMenuItem2.PerformClick())
        Assert.True(aceptado)
        ' No message appeared while the list printed.
        Assert.Empty(d.Mensajes)
    End Sub

    ''' <summary>
    ''' Draws the pages of a document on a bitmap, as the print preview does, and counts them.
    ''' </summary>
    Friend Shared Function PaginasDibujadas(ByVal doc As Drawing.Printing.PrintDocument) As Integer
        ' DibujoDePaginas gives the document's page handler, invoked by reflection with the
        ' document as sender.
        Dim pagina As [Delegate] = DibujoDePaginas(doc)
        Dim paginas As Integer = 0
        ' 850 × 1100 is a letter page in hundredths of an inch, with margins of 100 leaving 650 ×
        ' 900 to draw in.
        Using bmp As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(bmp)
            Dim e As Drawing.Printing.PrintPageEventArgs
            Do
                ' New arguments for each page. HasMorePages starts False, so the loop ends as soon
                ' as the handler stops setting it.
                e = New Drawing.Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                pagina.DynamicInvoke(doc, e)
                paginas += 1
            Loop While e.HasMorePages
        End Using
        Return paginas
    End Function

    <Fact>
    Public Sub ElInformeGerencialSumaLasEntradasEnGramosComoKilogramos()
        ' Runs the managerial report for "GR" and reads the third field of its KILOGRAMOS line in
        ' the result file.
        Dim entradasKg = Function() As Double
                             Assert.True(ReporteGerencialInventarioAll("GR"))
                             ' Backslashes are swapped for the platform's separator so the path
                             ' resolves wherever the test runs.
                             Dim lineas() As String = IO.File.ReadAllLines((Carpeta & EmpFolder & "Data\rgiAllGR.Res").Replace("\"c, IO.Path.DirectorySeparatorChar))
                             Return CDbl(lineas.First(Function(l) l.StartsWith("KILOGRAMOS|")).Split("|"c)(2))
                         End Function
        ' Measured before and after, so products already in the database do not change the check.
        Dim antes As Double = entradasKg()
        ' 2000 grams of entries must add 2 to the kilograms, compared to 3 decimals.
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pmedida,pden,pentradasx) VALUES('GR-1','HARINA','GR',0,2000)")
        Assert.Equal(antes + 2, entradasKg(), 3)
    End Sub

    <Fact>
    Public Sub EtiquetasDeCodigoDeBarraSeImprimenTresPorFila()
        Producto("ET-1", 1, 2)
        Dim et As Etiquet = Abrir(Of Etiquet)(Ventanas.Main.mnuetiquetas22)
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       Escribir(et.txtcode, "ET-1")
                       Escribir(et.txtcant, "25")
                       ' An unknown code only raises the message; the grid keeps its single ET-1
                       ' row.
                       Escribir(et.txtcode, "NO-EXISTE")
                   End Sub)
        Assert.Equal({"¡No existe el producto NO-EXISTE!"}, d.Mensajes)
        Assert.Equal(1, et.DbEtiquetas.Rows.Count)
        ' Price 1 with its tax, in the main currency: as it is where sale prices hold the tax
        ' (hinv1, on in the shipped settings).
        Assert.Equal(My_Formati(If(YesIva, 4, 4 * (1 + Iva1 / 100)), decTot, 1), CStr(et.DbEtiquetas.Item(2, 0).Value))
        et.ChkPrecio.Checked = True
        et.BtnImprimir.PerformClick()
        ' Printing opens a preview window with the same title as the labels window.
        Dim vista As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().First(Function(f) f.Text = et.Text)
        ' The pages as the preview draws them (no printer here): 25 labels, three across and
        ' eight rows a page, make two pages.
        Assert.Equal(2, PaginasDibujadas(vista.Document))
        ' Closed so the preview does not stay open after the test.
        vista.Close()
    End Sub


    <Fact>
    Public Sub CompararListasDePreciosMarcaElMasBaratoDeCadaProducto()
        Producto("CP-1", 0, 10)
        Dim a As String = Carpeta & "ListaA.txt", b As String = Carpeta & "ListaB.csv"
        ' The first list is tab-separated with a decimal comma; its CP-X line is a code that is
        ' not in the inventory.
        IO.File.WriteAllLines(a, {"CP-1" & vbTab & "9,50", "CP-X;3"})
        IO.File.WriteAllLines(b, {"CP-1,8", "encabezado sin precio"})
        Dim c As ComparaPriceList = Abrir(Of ComparaPriceList)(Ventanas.Main.CompararListasDePreciosToolStripMenuItem)
        ' The file dialogs are answered in queue order: the first load takes ListaA and the second
        ' ListaB.
        Dim d As New Dialogos With {.OtraVentana = ElegirArchivo(New Queue(Of String)({a, b}))}
        d.Ejecutar(Sub()
                       c.BtnCargar.PerformClick()
                       c.BtnCargar.PerformClick()
                   End Sub)
        Dim fila As DataGridViewRow = c.DbComparar.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "CP-1")
        ' Columns 2, 3 and 4 show the inventory cost 10, ListaA's 9.50 and ListaB's 8.
        Assert.Equal(My_Formati(10, decTot, 1), CStr(fila.Cells(2).Value))
        Assert.Equal(My_Formati(9.5, decTot, 1), CStr(fila.Cells(3).Value))
        Assert.Equal(My_Formati(8, decTot, 1), CStr(fila.Cells(4).Value))
        ' The cheapest price in the row, ListaB's 8, is shown in light green.
        Assert.Equal(Color.LightGreen, fila.Cells(4).Style.BackColor)
        Assert.Equal("(no está en el inventario)", CStr(c.DbComparar.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "CP-X").Cells(1).Value))
        Assert.Contains("ListaB más barata en 1", c.LblTotales.Text)
    End Sub

    <Fact>
    Public Sub RecomendacionesDeCompraCubrenLasVentasHastaLaProximaEntrega()
        Dim idprov As Integer = Proveedor("J-700")
        Producto("CA-1", 8, 4)
        Producto("CA-2", 100, 4)
        Producto("CA-3", 0, 4)
        ' CA-1 and CA-2 belong to the supplier, with 20 sold and a minimum of 5. CA-3 is not
        ' linked to the supplier. CA-2's 100 in stock already cover the need, so only CA-1 is
        ' recommended.
        bd.Valor("UPDATE productos SET pproid=" & idprov & ", psalidasx=20, pagotado=5 WHERE pcode IN ('CA-1','CA-2')")
        bd.Valor("UPDATE productos SET psalidasx=20 WHERE pcode='CA-3'")
        ' The working date is kept and restored in Finally, since other tests and the constructor
        ' rely on it.
        Dim antes As String = Ventanas.Main.lblfecaja.Text
        Try
            ' The 10th of the month: 20 sold is 2 a day; 3 days of delivery and 7 between visits.
            Ventanas.Main.lblfecaja.Text = "10/03/2026"
            Dim c As ComprasAnalist = Abrir(Of ComprasAnalist)(Ventanas.Main.AnalisisDeComprasToolStripMenuItem)
            ' The supplier prompt is answered with the RIF.
            Dim d As New Dialogos With {.OtraVentana = Responder("J-700")}
            d.Ejecutar(Sub() c.BtnProveedor.PerformClick())
            Assert.Equal("PROVEEDOR J-700", c.Lblnameprovee.Text)
            ' 2 a day for 10 days, plus the minimum of 5, less the 8 in stock: 17 to buy.
            Assert.Equal(1, c.DbAnalisis.Rows.Count)
            Assert.Equal("CA-1", CStr(c.DbAnalisis.Item(0, 0).Value))
            Assert.Equal(17.0, NumeroDe(c.DbAnalisis.Item(7, 0).Value))
            ' 17 to buy at cost 4 make 68.
            Assert.Equal(My_Formati(68, decTot, 1), CStr(c.DbAnalisis.Item(9, 0).Value))
        Finally
            Ventanas.Main.lblfecaja.Text = antes
        End Try
    End Sub

    <Fact>
    Public Sub FormularioDeProveedorListaLoPedidoConCostoYExistencia()
        Proveedor("J-800")
        Producto("FP-1", 3, 6)
        ' 2 in deposit 4 plus the 3 in local stock give the 5 listed as existence.
        bd.Valor("UPDATE productos SET pdeposito4=2 WHERE pcode='FP-1'")
        Dim f As FrmProveedor = Abrir(Of FrmProveedor)(Ventanas.Main.FormularioDeProveedorToolStripMenuItem)
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       Escribir(f.TxtRif, "J-800")
                       Escribir(f.TxtbuscarProducto, "FP-1")
                       Escribir(f.Txtcant, "12")
                       f.BtnImprimir.PerformClick()
                   End Sub)
        Assert.Equal("PROVEEDOR J-800", f.TxtProveedor.Text)
        ' The list shown is found by its title: window name, supplier name and RIF, two spaces,
        ' then the working date.
        Dim t As DataTable = ListadoMostrado("Formulario de Proveedor PROVEEDOR J-800 J-800  " & Ventanas.Main.lblfecaja.Text)
        Assert.Equal("FP-1", CStr(t.Rows(0)(0)))
        ' Columns 3, 4 and 5 hold the 12 ordered, the cost 6 and the existence 5.
        Assert.Equal("12", CStr(t.Rows(0)(3)))
        Assert.Equal(My_Formati(6, decTot, 1), CStr(t.Rows(0)(4)))
        Assert.Equal("5", CStr(t.Rows(0)(5)))
    End Sub

    ''' <summary>
    ''' Adds a row to a master window's grid with its Nuevo and types the given column, value pairs
    ''' into it.
    ''' </summary>
    Private Sub FilaNueva(ByVal t As TablaMaestra, ByVal ParamArray valores() As String)
        t.tlnuevo.PerformClick()
        ' valores holds pairs of column name and value, so the loop steps by 2.
        For i As Integer = 0 To valores.Length - 1 Step 2
            Gestos.Escribir(t.dbtabla, valores(i), valores(i + 1))
        Next
    End Sub

    <Fact>
    Public Sub VentanasDeDatosMaestrosGuardanLoEscrito()
        ' One Dialogos is used for all five windows; only the permission prompt is answered.
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        ' Proveedores.
        Dim p As proveedor = Abrir(Of proveedor)(Ventanas.Main.ProveedoresToolStripMenuItem)
        d.Ejecutar(Sub()
                       FilaNueva(p, "srif", "J-900", "snombre", "PROVEEDOR MAESTRO")
                       p.tlguardar.PerformClick()
                   End Sub)
        Assert.Equal("PROVEEDOR MAESTRO", CStr(bd.Valor("select snombre from proveedores where srif='J-900'")))
        ' Equipos y mobiliario: saving asks permission 89.
        Dim m As muebles = Abrir(Of muebles)(Ventanas.Main.InventarioDeEquiposYMobiliarioToolStripMenuItem)
        d.Ejecutar(Sub()
                       FilaNueva(m, "mcode", "EQ-1", "mdescribe", "NEVERA", "mcantidad", "2")
                       m.tlguardar.PerformClick()
                   End Sub)
        Assert.Equal(2.0, CDbl(bd.Valor("select mcantidad from muebles where mcode='EQ-1'")))
        ' Insumos.
        Dim i As InsumosInv = Abrir(Of InsumosInv)(Ventanas.Main.MnuInsumos)
        d.Ejecutar(Sub()
                       FilaNueva(i, "icode", "IN-1", "idescribe", "SERVILLETAS", "iexiste", "40")
                       i.tlguardar.PerformClick()
                   End Sub)
        Assert.Equal(40.0, CDbl(bd.Valor("select iexiste from insumos where icode='IN-1'")))
        ' Costos fijos.
        Dim c As CostosFijos = Abrir(Of CostosFijos)(Ventanas.Main.mnuCososFijos)
        d.Ejecutar(Sub()
                       FilaNueva(c, "cdescribe", "ALQUILER LOCAL", "cmonto", "500")
                       c.tlguardar.PerformClick()
                   End Sub)
        Assert.Equal(500.0, CDbl(bd.Valor("select cmonto from costosfijos where cdescribe='ALQUILER LOCAL'")))
        ' Ordenes de servicio: a new order starts pending on the working day.
        Dim o As OrderServices = Abrir(Of OrderServices)(Ventanas.Main.OrdenesDeServicioToolStripMenuItem)
        d.Ejecutar(Sub()
                       FilaNueva(o, "oscliente", "CLIENTE ORDEN", "osdescribe", "REPARAR AIRE")
                       o.tlguardar.PerformClick()
                   End Sub)
        ' A new service order has osestado 0 and today's date, taken from the working day set in
        ' the constructor.
        Assert.Equal(0.0, CDbl(bd.Valor("select osestado from ordenservicio where oscliente='CLIENTE ORDEN'")))
        Assert.Equal(Today, CDate(bd.Valor("select osfecha from ordenservicio where oscliente='CLIENTE ORDEN'")))
    End Sub

    <Fact>
    Public Sub PaquetesYCombosGuardaLosProductosDelPaquete()
        Producto("PQ-1", 5, 1)
        ' The bundles window opens as a modal window from the menu; its steps fill one row, save
        ' it and close the window.
        Dim d As New Dialogos With {.OtraVentana = Modal(Of PaqueteProd)(
            Sub(pq)
                FilaNueva(pq, "pqnombre", "COMBO PRUEBA", "pqcode", "PQ-1", "pqcant", "3")
                pq.tlguardar.PerformClick()
                ' Closing ends the modal window, so Ejecutar can return.
                pq.Close()
            End Sub)}
        d.Ejecutar(Sub() Ventanas.Main.PaquetesYCombosToolStripMenuItem.PerformClick())
        Assert.Equal(3.0, CDbl(bd.Valor("select pqcant from paquetes where pqnombre='COMBO PRUEBA' and pqcode='PQ-1'")))
    End Sub

    <Fact>
    Public Sub ProductoCompuestoGuardaSusComponentesYSuCosto()
        Producto("CB-A", 5, 2)
        Producto("CB-B", 5, 3)
        Producto("CB-F", 0, 0)
        ' pden 1 marks CB-F as a composite, and pgastos gives it 10% of direct costs.
        bd.Valor("UPDATE productos SET pden=1, pgastos=10 WHERE pcode='CB-F'")
        bd.Valor("UPDATE productos SET pcosto=2 WHERE pcode='CB-A'")
        bd.Valor("UPDATE productos SET pcosto=3 WHERE pcode='CB-B'")
        Dim inv As invent = Abrir(Of invent)(Ventanas.Main.InventariosToolStripMenuItem)
        ' ToolStripButton3 of the inventory opens the composite window as a modal window.
        Dim d As New Dialogos With {.OtraVentana = Modal(Of frmcombo)(
            Sub(c)
                ' A composite cannot hold itself.
                Escribir(c.TxtCodigo, "CB-F")
                Escribir(c.TxtCodigo, "CB-A")
                Escribir(c.txtcant, "2")
                Escribir(c.TxtCodigo, "CB-B")
                Escribir(c.txtcant, "1")
                c.BtnGuardar.PerformClick()
            End Sub)}
        d.Ejecutar(Sub()
                       Escribir(inv.txtsearch, "CB-F")
                       inv.ToolStripButton3.PerformClick()
                   End Sub)
        Assert.Contains(d.Mensajes, Function(m) m.Contains("No puede agregar un producto compuesto dentro de un compuesto"))
        ' The quantity 2 of CB-A goes to cporc1, and CB-B's unit cost 3 goes to ccosto.
        Assert.Equal(2.0, CDbl(bd.Valor("select cporc1 from combosS where ccode1='CB-F' and ccode2='CB-A'")))
        Assert.Equal(3.0, CDbl(bd.Valor("select ccosto from combosS where ccode1='CB-F' and ccode2='CB-B'")))
        ' 2 of CB-A at 2 and 1 of CB-B at 3 cost 7, plus its 10% of direct costs.
        Assert.Equal(7.0, Existe("CB-F", "pcostoreal"))
        ' 7 plus 10% is 7.7, compared to 2 decimals.
        Assert.Equal(7.7, Existe("CB-F", "pcosto"), 2)
    End Sub

    <Fact>
    Public Sub RecepcionAplicadaSumaLoRecibidoEnSuUbicacion()
        Producto("RA-1", 1, 5)
        Producto("RA-X", 1, 5)
        Proveedor("J-410")
        Dim o As OrdenC = Abrir(Of OrdenC)(Ventanas.Main.OrdenesDeCompraToolStripMenuItem)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Escribir(o.TxtRif, "J-410")
                       Escribir(o.txtsearch, "RA-1")
                       Escribir(o.txtcant, "10")
                       o.BtnGuardar.PerformClick()
                   End Sub)
        Dim orden As Integer = CInt(Val(o.Txtordensita.Text))
        Dim rc As RecepcInven = Abrir(Of RecepcInven)(Ventanas.Main.RecepciónDeMercancíaToolStripMenuItem)
        d.OtraVentana = Modal(Of ListOc)(Sub(l) ElegirEnLista(l, orden))
        d.Ejecutar(Sub() rc.ConOrdenDeCompraToolStripMenuItem.PerformClick())
        d.OtraVentana = AddressOf Clave
        ' A code not in the order is not received; 8 of the 10 arrive at deposit 3.
        d.Ejecutar(Sub()
                       Escribir(rc.txtsearch, "RA-X")
                       Escribir(rc.txtsearch, "RA-1")
                       ' The received goods go to deposit 3.
                       rc.Cmborigena.Text = "Deposito 3"
                       Escribir(rc.txtcant, "8")
                       rc.AplicarExistenciasAlInventarioToolStripMenuItem.PerformClick()
                   End Sub)
        Dim recepcion As Integer = CInt(Val(rc.lblrecepnro.Text))
        Assert.Equal(8.0, Existe("RA-1", "pdeposito3"))
        ' Local stock keeps its 1.
        Assert.Equal(1.0, Existe("RA-1"))
        Assert.Equal(2.0, CDbl(bd.Valor("select ostatus from ordencyr where otipo=1 and oidlist=" & recepcion)))
        ' Applying the reception finishes it with status 2, and the message names that status.
        Assert.Contains(d.Mensajes, Function(m) m.Contains("Terminada (" & LoStatusOrdenCompraSTR(2) & ")"))
        ' The finished reception is shown again as it was stored.
        Assert.Equal("PROVEEDOR J-410", rc.txtprov.Text)
        Assert.Equal(LoStatusOrdenCompraSTR(2), rc.lblstatusret.Text)
        ' The code that was not in the order brought its own warning.
        Assert.Contains(d.Mensajes, Function(m) m.Contains("encontrado en el Inventario mas no en la Orden de compra"))
    End Sub
    <Fact>
    Public Sub ListaDeRecepcionesMuestraSuStatusYLaAbreEnSuMoneda()
        ' A reception stored directly: otipo 1, number 9701, currency '0' and status 2.
        bd.Valor("INSERT INTO ordencyr(otipo,oidlist,odate,onombreprov,omoneda,ostatus) VALUES(1,'9701','2024-01-02','PROVEEDOR LR','0',2)")
        Dim rc As RecepcInven = Abrir(Of RecepcInven)(Ventanas.Main.RecepciónDeMercancíaToolStripMenuItem)
        Dim fila As DataGridViewRow = rc.dbhistoric.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "9701")
        ' The Status column is found by its header text and must be visible.
        Dim status As DataGridViewColumn = rc.dbhistoric.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.HeaderText = "Status")
        Assert.True(status.Visible)
        Assert.Equal("2", CStr(fila.Cells(status.Index).Value))
        ' Opened from the list, the reception takes its own currency (its file is not there).
        rc.dbhistoric.CurrentCell = fila.Cells(1)
        ' Cleared so the assertion proves that opening the reception filled it in.
        rc.LblMonedaOrden.Text = ""
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       Clic(rc.dbhistoric)
                       DobleClic(rc.dbhistoric)
                   End Sub)
        ' The label ends up equal to Mone as text.
        Assert.Equal(Mone.ToString, rc.LblMonedaOrden.Text)
    End Sub

    <Fact>
    Public Sub EnviarProductosALasBalanzasAbreSuListaConLosModelosQueAtiende()
        ' hCodiBool is a shared global, so it is saved here and restored in Finally.
        Dim antes As Boolean = hCodiBool
        Try
            hCodiBool = True
            Quien_es = "25"
            Dim modelos As New List(Of String)
            Dim aviso As String = ""
            Dim d As New Dialogos With {.OtraVentana = Function(f)
                                                            ' Only the scales window is handled. The handler
                                                            ' records its models, picks the file labeler, reads
                                                            ' the notice and closes it.
                                                            Dim b As BalStreCon = TryCast(f, BalStreCon)
                                                            If b Is Nothing Then Return False
                                                            modelos.AddRange(b.cmbbalanzanumber.Items.Cast(Of Object)().Select(Function(x) CStr(x)))
                                                            b.cmbbalanzanumber.Text = "Etiquetadora por Archivo"
                                                            aviso = b.lblinforme.Text
                                                            b.Close()
                                                            Return True
                                                        End Function}
            d.Ejecutar(Sub() Ventanas.Main.mnuenviarabalanzas.PerformClick())
            ' Exactly these three models, in this order.
            Assert.Equal({"Ninguna", "Etiquetadora en Red", "Etiquetadora por Archivo"}, modelos)
            Assert.Contains("archivo", aviso)
            ' Without a scale set up the job is refused.
            hCodiBool = False
            Dim d2 As New Dialogos
            d2.Ejecutar(Sub() Ventanas.Main.mnuenviarabalanzas.PerformClick())
            ' Single requires that exactly one message was raised.
            Assert.Contains("Balanza, No esta establecida", d2.Mensajes.Single())
        Finally
            hCodiBool = antes
        End Try
    End Sub

    <Fact>
    Public Sub LasBalanzasCarganLosAccesosDirectosDeLaListaBaseYLaConservan()
        Dim antes As Boolean = hCodiBool
        Dim base As String = Carpeta & EmpFolder & "Servicios\Balhotkey1.cfg"
        IO.Directory.CreateDirectory(Carpeta & EmpFolder & "Servicios")
        ' Two shortcut lines, each a code and a name separated by tabs.
        IO.File.WriteAllLines(base, {"1001" & vbTab & "QUESO" & vbTab, "1002" & vbTab & "JAMON" & vbTab})
        Dim teclas As Integer = -1
        Try
            hCodiBool = True
            Quien_es = "25"
            ' Cleared so that opening creates a new window, which loads the shortcut file.
            Ventanas.BalStreCon = Nothing
            Dim d As New Dialogos With {.OtraVentana = Function(f)
                                                            Dim b As BalStreCon = TryCast(f, BalStreCon)
                                                            If b Is Nothing Then Return False
                                                            ' Captured inside the handler and checked after the
                                                            ' globals are restored.
                                                            teclas = b.Dbhotkey.RowCount
                                                            b.Close()
                                                            Return True
                                                        End Function}
            d.Ejecutar(Sub() Ventanas.Main.mnuenviarabalanzas.PerformClick())
        Finally
            hCodiBool = antes
            Ventanas.BalStreCon = Nothing
        End Try
        Assert.Equal(2, teclas)
        ' The base list is still on disk after the window has loaded it.
        Assert.True(IO.File.Exists(base))
    End Sub
End Class
