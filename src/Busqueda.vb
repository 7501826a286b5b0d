''' <summary>
''' Searches the productos table by a chosen mode, optionally narrowed by a stock filter, and lists
''' the hits in db1 with prices converted to a chosen display currency. It then hands the picked
''' product code to the form named in lblllamada. On load, MiLocalConfig builds the fixed grid
''' columns, and Local_inicia then restores saved widths, hidden columns and a default search mode
''' from B1S1LI.DAT; Local_Cierra rewrites that file when the form closes. Menu items set eswich,
''' and shwichear maps it to the mode text in lblopcionbuscar; the filter and currency menus change
''' lblfiltro or lblmoneda and rerun the search through Rebuscar. Selecc records the chosen row in
''' slrow and its code in lblsel, and the double-click, Enter and add-button paths pass lblsel to
''' SerieOpcionesBUsqueda. The mode, filter and caller texts are compared literally, so they must
''' match exactly across methods.
''' </summary>
Public Class Busqueda
    ''' <summary>
    ''' Index of the row last recorded by Selecc. SerieOpcionesBUsqueda and TlSeeSucursal_Click read
    ''' cells from it, and it keeps its old value after the grid is refilled until Selecc runs
    ''' again.
    ''' </summary>
    Private slrow As Integer
    ''' <summary>
    ''' Search-mode index that shwichear turns into a label text, from 0 (Codigo) to 10 (Sub
    ''' Departamento). The load handler sets the label directly, so this starting value only matters
    ''' once the cycling menu is used.
    ''' </summary>
    Private eswich As Integer = 4
    ''' <summary>
    ''' Text of the default search mode, or empty when none is set. Local_Cierra writes it after the
    ''' "#|" marker and Local_inicia reads it back.
    ''' </summary>
    Private soplin As String = ""
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Closing raises FormClosing, which saves the grid layout before the form is disposed.
        Me.Close()
    End Sub

    Private Sub Busqueda_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is read from db1's columns, so it has to be saved before Dispose releases the
        ' grid.
        Local_Cierra()
        Me.Dispose()
    End Sub
    Private Sub busqueda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label14.BackColor = MyColorDordaBex
        Panel3.BackColor = MyColorDordaBex
        lblopcionbuscar.Text = "Que contenga"
        ' The branch-query button is shown when either counter is positive, but it stays disabled
        ' until Selecc enables it for a chosen row.
        If SucurYes > 0 Or FilialEYes > 0 Then
            TlSeeSucursal.Visible = True
        End If
        ' The columns must exist before Local_inicia runs, because it sizes its width array from
        ' db1.Columns.Count and applies saved widths by column index.
        MiLocalConfig()
        ' This may replace the "Que contenga" text set above with the saved default mode.
        Local_inicia()
        Me.Location = New Point(5, 6)
        ' lblmoneda holds the currency currently shown in the grid and starts as the main
        ' currency; the three buttons switch it.
        tlmonea.Text = Mone.ToString
        lblmoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        ' A secondary currency button is hidden when its name is empty or its collection rate is
        ' zero, so that currency cannot be picked for display.
        If Monex1.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0 Then tlmoneb.Visible = False
        If Monex2.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0 Then tlmonec.Visible = False
        lblfiltro.Text = "No Filtrar"
        ' When PvpEnOtraMOneda is False, the currency selector is disabled and prices stay in the
        ' main currency.
        If PvpEnOtraMOneda = False Then
            tlmonsel.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds 24 columns in a fixed order: code 0, description 1, department 2, stock 3, prices
    ''' 4-5, tax 6, measure 7, extras 8, deposits 9-18, product type 19, cost 20, shelf 21, currency
    ''' 22, sub-department 23. The value order in db1.Rows.Add, the indices read in
    ''' SerieOpcionesBUsqueda and imprimirtodos, and the line order of B1S1LI.DAT all depend on this
    ''' order.
    ''' </summary>
    Private Sub MiLocalConfig()
        db1.Columns.Clear()
        ' numcol starts at 0 and is passed as the column name, so each column is named by its own
        ' index ("0", "1", ...).
        Dim numcol As Integer
        db1.Columns.Add(numcol, "Código")
        numcol += 1
        db1.Columns.Add(numcol, "Descripción")
        numcol += 1
        db1.Columns.Add(numcol, "Departamento")
        numcol += 1
        db1.Columns.Add(numcol, "Existencia")
        numcol += 1
        ' After the increment, numcol - 1 points at the column just added; here that is Existencia
        ' at index 3.
        db1.Columns(numcol - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(numcol, "Precio 1 " + Mone.ToString)
        numcol += 1
        db1.Columns(numcol - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(numcol, "Precio 2 " + Mone.ToString)
        numcol += 1
        db1.Columns(numcol - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The tax column is headed with the country's tax name held in IVApais.
        db1.Columns.Add(numcol, IVApais.ToString)
        numcol += 1
        db1.Columns.Add(numcol, "Medida")
        numcol += 1
        db1.Columns.Add(numcol, "Extras")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 1")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 2")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 3")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 4")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 5")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 6")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 7")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 8")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 9")
        numcol += 1
        db1.Columns.Add(numcol, "Dep. 10")
        numcol += 1
        db1.Columns.Add(numcol, "Producto")
        numcol += 1
        db1.Columns.Add(numcol, "Costo")
        numcol += 1
        ' Costo (index 20) is hidden unless the form's Tag is "28". Local_inicia and Prepararlas
        ' apply the same rule again because they reset visibility.
        If Me.Tag <> "28" Then db1.Columns(numcol - 1).Visible = False
        db1.Columns.Add(numcol, "Estantería")
        numcol += 1
        db1.Columns.Add(numcol, "Moneda")
        numcol += 1
        db1.Columns.Add(numcol, "Sub Departamento")
        numcol += 1
    End Sub
    Private Sub BuscaporBusqueda(ByVal bfind As String, ByVal todos As Integer)
        ' If the connection fails, the method returns without touching the grid.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        ' The search text is sent as parameters rather than spliced into the SQL. For "ab",
        ' @inicio is "ab%" (prefix match) and @contiene is "%ab%" (substring match); both are
        ' added whatever the mode.
        MyCommand.Parameters.AddWithValue("@inicio", bfind & "%")
        MyCommand.Parameters.AddWithValue("@contiene", "%" & bfind & "%")
        Dim mysql As String = "select pcode, pdescribe, pdepartamento,psublinea, pextras, pcosto, pventa1, pventa2, pden, pmedida, piva, pexiste, pdeposito1, pdeposito2, pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10, pcomprometido, pmoneydif,ptasac,plock,pubicaplace FROM productos"
        Dim wh As String = ""
        If lblfiltro.Text = "Solo Existencia" Then wh = " and pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 > 0"
        ' Rows count as sold out when their total stock is at or below their own pagotado
        ' threshold; rows with pden = 1 are excluded.
        If lblfiltro.Text = "Solo Agotados" Then wh = " and pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 <= pagotado and pden <> 1"
        If lblfiltro.Text = "Solo Comprometidos" Then wh = " and pcomprometido > 0"
        ' Each mode is picked by its exact label text, which has to match the strings set by
        ' shwichear or restored by Local_inicia.
        If todos = 1 Then
            If lblopcionbuscar.Text = "Codigo" Then
                MyCommand.CommandText = mysql + " where pcode like @inicio" + wh + " order by pcode asc;"
            ElseIf lblopcionbuscar.Text = "Departamento" Then
                MyCommand.CommandText = mysql + " where pdepartamento like @inicio" + wh + " order by pdepartamento asc;"
            ElseIf lblopcionbuscar.Text = "Descripción" Then
                MyCommand.CommandText = mysql + " where pdescribe like @inicio" + wh + " order by pdescribe asc;"
            ElseIf lblopcionbuscar.Text = "Extras" Then
                MyCommand.CommandText = mysql + " where pextras like @inicio" + wh + " order by pextras asc;"
            ElseIf lblopcionbuscar.Text = "Tipo de Producto" Then
                ' Prefix match on the raw pden value, with results ordered by department.
                MyCommand.CommandText = mysql + " where pden like @inicio" + wh + " order by pdepartamento asc;"
            ElseIf lblopcionbuscar.Text = "Que contenga" Then
                MyCommand.CommandText = mysql + " where pdescribe like @contiene" + wh + " order by pdescribe asc;"
            ElseIf lblopcionbuscar.Text = "Proveedor" Then
                MyCommand.CommandText = mysql + " where pproveedor like @contiene" + wh + " order by pdepartamento asc;"
            ElseIf lblopcionbuscar.Text = "Estantería" Then
                MyCommand.CommandText = mysql + " where pubicaplace like @contiene" + wh + " order by pubicaplace asc;"
            ElseIf lblopcionbuscar.Text = "Extensiva" Or lblopcionbuscar.Text = "Extendida" Then
                ' "+" counts as a space, and every non-empty word becomes its own substring
                ' condition on pdescribe, joined with AND. For "tornillo+ 3" the split gives
                ' "tornillo", "", "3". The empty word is skipped, giving "pdescribe like @p0 and
                ' pdescribe like @p2" with "%tornillo%" and "%3%". Parameter names follow the word
                ' position, so they stay unique even with gaps.
                Dim slo() As String = Split(Trim(Replace(bfind, "+", " ")), " ")
                Dim slx As Integer
                Dim wh1 As String = ""
                For slx = 0 To UBound(slo)
                    If slo(slx) <> "" Then
                        If slx = 0 Then
                            wh1 = " where pdescribe like @p" & slx
                        Else
                            wh1 = wh1 + " and pdescribe like @p" & slx
                        End If
                        MyCommand.Parameters.AddWithValue("@p" & slx, "%" & slo(slx) & "%")
                    End If
                Next
                MyCommand.CommandText = mysql + wh1 + wh + " order by pdescribe asc;"
            ElseIf lblopcionbuscar.Text = "Combinada" Then
                ' Words are matched by position: the first against pdescribe, the second against
                ' pdepartamento, and the third and later ones against pextras. For "perno acero
                ' zinc", @p0 is "%perno%", @p1 is "%acero%" and @p2 is "%zinc%".
                Dim slz() As String = Split(Trim(Replace(bfind, "+", " ")), " ")
                Dim slx As Integer
                Dim wh1 As String = ""
                For slx = 0 To UBound(slz)
                    If slz(slx) <> "" Then
                        If slx = 0 Then
                            wh1 = " where pdescribe like @p" & slx
                        ElseIf slx = 1 Then
                            wh1 = wh1 + " and pdepartamento like @p" & slx
                        Else
                            wh1 = wh1 + " and pextras like @p" & slx
                        End If
                        MyCommand.Parameters.AddWithValue("@p" & slx, "%" & slz(slx) & "%")
                    End If
                Next
                MyCommand.CommandText = mysql + wh1 + wh + " order by pdescribe asc;"
            ElseIf lblopcionbuscar.Text = "Estantería" Then
                MyCommand.CommandText = mysql + " where pubicaplace like @contiene" + wh + " order by pubicaplace asc;"
            ElseIf lblopcionbuscar.Text = "Sub Departamento" Then
                MyCommand.CommandText = mysql + " where psublinea like @inicio" + wh + " order by psublinea asc;"
            End If
        Else
            ' In list-all mode the search text is ignored, and the filter becomes the only
            ' condition, so it is rewritten with " where". The committed-stock filter rounds to 3
            ' decimals here, so a residue such as 0.0004 is not counted.
            If lblfiltro.Text = "Solo Existencia" Then wh = " where pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 > 0"
            If lblfiltro.Text = "Solo Agotados" Then wh = " where pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 <= pagotado and pden <> 1"
            If lblfiltro.Text = "Solo Comprometidos" Then wh = " where round(pcomprometido,3) > 0"
            MyCommand.CommandText = mysql + wh + " order by pdepartamento asc;"
        End If

        ' Fill runs before the grid is cleared, so if the query fails the previous rows stay on
        ' screen and the connection is closed in the Catch.
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' The old selection is cleared and the branch button disabled, because slrow and
            ' lblsel would no longer match the new rows.
            db1.Rows.Clear()
            lblsel.Text = ""
            TlSeeSucursal.Enabled = False
            lblrightb.Visible = False
            ' The price headers follow the display currency chosen in lblmoneda.
            db1.Columns(4).HeaderText = "Precio 1 " + lblmoneda.Text
            db1.Columns(5).HeaderText = "Precio 2 " + lblmoneda.Text
            Me.Label2.Text = ""
            Dim i As Integer
            For i = 0 To MyData.Rows.Count - 1
                ' The product type text from pden decides the row colour, whether the row is
                ' shown, and the value of column 19.
                Dim mytiv As String = DevTipoProdSTR(Val(MyData.Rows(i).Item("pden").ToString))
                Dim agregar As Boolean = False
                Dim mycolor As Color = Color.White
                Dim mensaje As String = ""
                ' Prices are stored in the product's own currency (pmoneydif). They are first
                ' converted up with that currency's internal rate, or with the product's ptasac
                ' when SiTasaCambioxprod is on and ptasac is positive. If another display currency
                ' is chosen, they are then converted down with its collection rate. Price 2 is
                ' converted only when it is positive, so a zero stays zero.
                Dim mypr1 As Double = Reemplazardecimales(MyData.Rows(i).Item("pventa1").ToString)
                Dim mypr2 As Double = Reemplazardecimales(MyData.Rows(i).Item("pventa2").ToString)
                Dim mymoneda As Integer = Val(MyData.Rows(i).Item("pmoneydif").ToString)
                Dim MyMonedaTasa As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(mymoneda))
                Dim mytasac As Double = Reemplazardecimales(MyData.Rows(i).Item("ptasac").ToString)
                If SiTasaCambioxprod = True And mytasac > 0 Then MyMonedaTasa = mytasac
                mypr1 = PriceInDifMoneyUPS(mypr1, MyMonedaTasa)
                If mypr2 > 0 Then mypr2 = PriceInDifMoneyUPS(mypr2, MyMonedaTasa)
                If lblmoneda.Text <> Mone.ToString Then
                    ' The currency index is 1 or 2 when lblmoneda matches the Monex1 or Monex2
                    ' name; otherwise it stays 0.
                    Dim mymcall As Integer = 0
                    If lblmoneda.Text = Monex1.ToString Then mymcall = 1
                    If lblmoneda.Text = Monex2.ToString Then mymcall = 2
                    MyMonedaTasa = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(mymcall))
                    mypr1 = PriceInDifMoneyDownS(mypr1, MyMonedaTasa)
                    If mypr2 > 0 Then mypr2 = PriceInDifMoneyDownS(mypr2, MyMonedaTasa)
                End If
                ' Without activation (Ltrue False), data rows from index 6 onward, the seventh row
                ' fetched, are shown in red with zero prices and a notice appended to the
                ' description. i counts fetched rows, including rows skipped below.
                If Ltrue = False And i > 5 Then
                    mycolor = Color.Red
                    mensaje = "DEMO - Debe activar el Producto"
                    mypr1 = 0
                    mypr2 = 0
                End If
                ' With Tag "28", every product type is listed and coloured. With any other Tag,
                ' "Materia Prima" rows are left out.
                If Me.Tag = "28" Then
                    If mytiv = "Compuesto" Then
                        mycolor = Color.LightBlue
                    ElseIf mytiv = "Materia Prima" Then
                        mycolor = Color.LightYellow
                    ElseIf mytiv = "Contorno" Then
                        mycolor = Color.LightGreen
                    Else
                        mycolor = Color.White
                    End If
                    agregar = True
                Else
                    If mytiv <> "Materia Prima" Then
                        If mytiv = "Compuesto" Then
                            mycolor = Color.LightBlue
                        ElseIf mytiv = "Materia Prima" Then
                            mycolor = Color.LightYellow
                        ElseIf mytiv = "Contorno" Then
                            mycolor = Color.LightGreen
                        Else
                            mycolor = Color.White
                        End If
                        agregar = True
                    End If
                End If
                ' Locked products (plock = 1) are hidden when the search was opened from Ventas or
                ' Presupuestos.
                If lblllamada.Text = "Ventas" And Val(MyData.Rows(i).Item("plock").ToString) = 1 Then
                    agregar = False ''si esta bloqueado no lo muestra
                End If
                If lblllamada.Text = "Presupuestos" And Val(MyData.Rows(i).Item("plock").ToString) = 1 Then
                    agregar = False ''si esta bloqueado no lo muestra
                End If
                If agregar = True Then
                    ' The measure unit sets the decimal places of stock and deposit values through
                    ' DevFormatoUnidadINT, while prices use decTot. The values are listed in the
                    ' same order as the columns built in MiLocalConfig.
                    Dim mymedid As String = MyData.Rows(i).Item("pmedida").ToString
                    db1.Rows.Add(MyData.Rows(i).Item("pcode").ToString, MyData.Rows(i).Item("pdescribe").ToString + mensaje,
                            MyData.Rows(i).Item("pdepartamento").ToString, Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pexiste").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            My_Formati(mypr1, decTot, 1), My_Formati(mypr2, decTot, 1),
                            DevTaxNameSTR(Val(MyData.Rows(i).Item("piva").ToString)),
                            mymedid,
                            MyData.Rows(i).Item("pextras").ToString,
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito1").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito2").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito3").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito4").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito5").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito6").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito7").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito8").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito9").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            Reemplazardecimales(My_Formati(MyData.Rows(i).Item("pdeposito10").ToString, CType(DevFormatoUnidadINT(mymedid), Short), 0)),
                            mytiv,
                            Reemplazardecimales(MyData.Rows(i).Item("pcosto").ToString),
                            MyData.Rows(i).Item("pubicaplace").ToString,
                            DevMonedaSTR(mymoneda),
                            MyData.Rows(i).Item("psublinea").ToString)
                    ' Only the code cell of the new row takes the type colour.
                    db1.Item(0, db1.RowCount - 1).Style.BackColor = mycolor
                    ' lblrightb becomes visible once at least one row has been added.
                    lblrightb.Visible = True
                End If
            Next i
            CN_Close(CoN)
            ' The match count and the grid focus are set only when something was added; otherwise
            ' Label2 stays empty.
            If db1.Rows.Count > 0 Then
                Me.Label2.Text = db1.Rows.Count & " Coincidencias encontradas"
                db1.Focus()
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Passes the selected code to the form named in lblllamada by writing that form's controls and
    ''' calling its search method. Afterwards this form closes, except for "Scrip" and "Balanzas",
    ''' which stay open so several products can be added. Nothing happens while Tladd is disabled or
    ''' the code is empty, so Tladd also gates the double-click and Enter paths.
    ''' </summary>
    Private Sub SerieOpcionesBUsqueda(ByVal abuscar As String)
        If Tladd.Enabled = False Then Exit Sub
        If abuscar = "" Then Exit Sub
        Select Case lblllamada.Text
            Case "Inventario"
                invent.FindProduct(abuscar)
                invent.txtsearch.Text = abuscar
            Case "Compras"
                compraspro.txtsearch.Text = abuscar
                compraspro.Buscar_producto_enCompras(abuscar, 0)
            Case "Traslados"
                ' Traslados and Ajustes read lblsel directly; every caller passes lblsel, so this
                ' is the same value as abuscar. A code already in their list only triggers a
                ' warning, and the search still runs.
                Dim ubica As String = lblsel.Text
                If Traslados.ComprobarCodigoEnLista(ubica) = True Then
                    MsgBox("¡Ya existe este codigo en el listado a Trasladar!", vbExclamation, "Traslados")
                End If
                Traslados.TxtBuscartraslado.Text = ubica
                Traslados.Buscar_ProdTraslados(ubica)
            Case "Ajustes"
                Dim ubica As String = lblsel.Text
                If AjustesAll.ComprobarElCodigoinList(ubica, AjustesAll.cmbtipoajuste.Text, AjustesAll.dbajuste) = True Then
                    MsgBox("¡Ya existe este codigo en el listado!", vbExclamation, "Traslados")
                End If
                AjustesAll.txtbuscarajuste.Text = ubica
                AjustesAll.Buscar_ProdAjustes(ubica)
            Case "Ventas"
                ventas.txtsearch.Text = abuscar
                ventas.BuscaPorProductos(abuscar)
                ventas.txtcant.Focus()
            Case "Combos"
                ' Column 19 holds the product type; a composite product cannot be a component of
                ' another composite. The check reads the row saved in slrow.
                If db1.Item(19, slrow).Value = "Compuesto" Then
                    MsgBox("¡No puede agregar un producto compuesto dentro de un compuesto!", vbExclamation, "Producto no permitido")
                    Exit Sub
                End If
                frmcombo.BuscarProductos(abuscar)
                frmcombo.txtcant.Focus()
            Case "Presupuestos"
                Presupuestos.BuscarPorProductos(abuscar)
                Presupuestos.txtsearch.Text = abuscar
                Presupuestos.txtcant.Focus()
            Case "OrdenC"
                ' The purchase-order form gets the code from column 0 of the recorded row.
                OrdenC.txtsearch.Text = db1.Item(0, slrow).Value
                OrdenC.BuscarPorProductosOC(OrdenC.txtsearch.Text)
            Case "Tablas A"
                ' The table link stores the description in Text and the product code in Tag.
                ventas.lbltablecontrolA.Text = db1.Item(1, slrow).Value
                ventas.lbltablecontrolA.Tag = abuscar
            Case "Tablas B"
                ventas.lbltablecontrolB.Text = db1.Item(1, slrow).Value
                ventas.lbltablecontrolB.Tag = abuscar
            Case "Etiquetas"
                Etiquet.txtcode.Text = abuscar
                Etiquet.BuscaEnProductos(abuscar)
                Etiquet.txtcant.Focus()
            Case "Balanzas"
                ' Scale codes must be numeric and at most 6 characters; "1234567" and "A12" are
                ' both rejected.
                If CStr(db1.Item(0, slrow).Value).Length > 6 Or Not IsNumeric(db1.Item(0, slrow).Value) Then
                    MsgBox("¡Ningún producto con codigo No Numérico o cuyo Código supere los 6 digitos sera incluido en el listado!", vbExclamation, "Solo Códigos numericos soportados")
                    Exit Sub
                End If
                Dim myres As Boolean = BalStreCon.BuscarProductoAqui(abuscar)
                If myres = True Then MsgBox("¡Agregado el Producto " & db1.Item(1, slrow).Value & "!", vbInformation, "Vinculación Satisfactoria")
            Case "HTablas"
                Htabla.lbltablecontrol.Text = db1.Item(1, slrow).Value.ToString
                Htabla.lbltablecontrol.Tag = abuscar
            Case "Scrip"
                ' The script row takes code, department, stock, measure and tax (columns 0, 2, 3,
                ' 7, 6), followed by two zero values.
                sripfile.DbScrpit.Rows.Add(db1.Item(0, slrow).Value, db1.Item(2, slrow).Value, db1.Item(3, slrow).Value, db1.Item(7, slrow).Value, db1.Item(6, slrow).Value, 0, 0)
                sripfile.Informar(db1.Item(2, slrow).Value)
            Case "Listado de Formulas"
                ' A composite product cannot be chosen as the final product of a formula.
                If db1.Item(19, slrow).Value = "Compuesto" Then
                    MsgBox("¡No puede escoger un producto compuesto!", vbExclamation, "Producto final incorrecto")
                    Exit Sub
                End If
                Produceformula.lblcodfinal.Text = abuscar
                Produceformula.GetDataProdMain(abuscar)
            Case "Producto en Formulas"
                ' A composite product cannot be an ingredient; the accepted row fills the formula
                ' form's code, description, unit and type labels.
                If db1.Item(19, slrow).Value = "Compuesto" Then
                    MsgBox("¡No puede agregar un producto compuesto como parte de formula para un producto final!", vbExclamation, "Producto no permitido")
                    Exit Sub
                End If
                Produceformula.lblcodprod.Text = abuscar
                Produceformula.lbldescribe.Text = db1.Item(1, slrow).Value
                Produceformula.lbltipounidad.Text = db1.Item(7, slrow).Value
                Produceformula.lblinterno.Text = db1.Item(19, slrow).Value
            Case "FormularioProvee"
                FrmProveedor.TxtbuscarProducto.Text = abuscar
                FrmProveedor.FindProductoEspecifico(abuscar)
                FrmProveedor.Txtcant.Focus()
            Case "hist1"
                ' This only stores the code in a field of Reportes; no search is started.
                Reportes.yumanyitemp = abuscar
        End Select
        ' Close raises FormClosing, which saves the layout and disposes the form before this
        ' Dispose call.
        If lblllamada.Text <> "Scrip" And lblllamada.Text <> "Balanzas" Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Enter runs the search in the current mode. An empty box is ignored, and list-all mode is
    ''' started from its menu item because it disables the box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If TextBox1.Text = "" Then Exit Sub
        If e.KeyChar = Chr(13) Then
            BuscaporBusqueda(TextBox1.Text, 1)
        End If
    End Sub
    ''' <summary>
    ''' Records the current row index and its code, which every hand-off and the branch query read
    ''' later. It is called on key-up as well as on click, so keyboard navigation keeps the
    ''' selection current.
    ''' </summary>
    Public Sub Selecc()
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        lblsel.Text = db1.Item(0, slrow).Value
        If SucurYes > 0 Or FilialEYes > 0 Then
            TlSeeSucursal.Enabled = True
        End If
    End Sub
    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        Selecc()
    End Sub
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        Selecc()
    End Sub
    ''' <summary>
    ''' lblsel is empty until a row is selected after each refill, so a double-click before that
    ''' does nothing.
    ''' </summary>
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If lblsel.Text = "" Then Exit Sub
        SerieOpcionesBUsqueda(lblsel.Text)
    End Sub
    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        ' Enter on the grid hands over the selection in the same way as a double-click.
        If e.KeyChar = Chr(13) Then
            If lblsel.Text = "" Then Exit Sub
            SerieOpcionesBUsqueda(lblsel.Text)
        End If
    End Sub

    Private Sub Busqueda_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Label2.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub ExportarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Seguro asks for confirmation and sets HRespA; the export continues only when HRespA is
        ' True.
        HRespA = False
        Seguro(15, "")
        If HRespA = False Then Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.Title = "Exportar Listado de Busqueda"
        sfd.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Both file types are written with a tab delimiter. Any failure is shown to the
                ' user.
                ExportarReporteS(db1, "Lista de Productos, Discriminados por " & lblopcionbuscar.Text, sfd.FileName, "", vbTab, True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Exportar Listado de Busqueda")
        End Try
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Layout 0 is the only one defined; True prints directly, while the preview menu passes
        ' False.
        imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Builds parallel 10-entry arrays and passes them to OpcionPrint.MadeReportPrinted. a lists
    ''' the grid columns in print order: code, description, department, both prices, tax, measure,
    ''' Dep. 2, stock and Dep. 1. b, c and d hold one value for each of those columns. Any i other
    ''' than 0 prints nothing.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim a() As Integer
        Dim b() As Integer
        Dim c() As Integer
        Dim d() As Integer
        Dim iFormat As Boolean = False
        Dim dd() As String ''titulos Grupos
        Dim dde() As Integer
        Dim pobjPrint As New OpcionPrint
        If i = 0 Then
            a = New Integer() {0, 1, 2, 4, 5, 6, 7, 10, 3, 9}
            b = New Integer() {80, 250, 120, 110, 110, 60, 60, 60, 80, 80}
            c = New Integer() {0, 80, 255, 125, 115, 115, 60, 60, 60, 85}
            d = New Integer() {0, 0, 0, 1, 1, 0, 0, 0, 1, 1}
            dd = New String() {"", "", "", "", "", "", "", "", "", ""}
            dde = New Integer(9) {}
            Dim mipres As String = lblfiltro.Text
            ' db1.RowCount - 1 is passed as the last row index, and the subtitle combines the
            ' search mode with the stock filter.
            pobjPrint.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "LISTADO DE PRODUCTOS", "Discriminado por " & lblopcionbuscar.Text & " " & mipres, 6, 7, False, a, b, c, d, dd, dde, 0, True)

        End If
    End Sub
    ''' <summary>
    ''' Reads the layout file: one width per column in column order (marked ".*", though unmarked
    ''' numbers are also accepted), then a "#|" line with the CheckState digit and the default mode
    ''' text. A width of 0 hides a column. Without the file, the columns keep the defaults from
    ''' MiLocalConfig.
    ''' </summary>
    Sub Local_inicia()
        If My.Computer.FileSystem.FileExists(RutaLocal.ToString + "B1S1LI.DAT") = False Then Exit Sub
        Try
            Dim Ncolum As Integer = db1.Columns.Count
            ' The array has one slot more than there are columns, to make room for the final "#|"
            ' line. A file with more lines than that raises an index error and falls back to
            ' Prepararlas.
            Dim L() As String = New String(Ncolum) {}
            Dim c As Integer
            ' File number 1 is also used by Local_Cierra; the two never overlap because one runs
            ' at load and the other at close.
            FileOpen(1, RutaLocal.ToString + "B1S1LI.DAT", OpenMode.Input)
            Dim Datos As String
            soplin = ""
            Do While Not EOF(1)
                Datos = LineInput(1)
                If Microsoft.VisualBasic.Left(Datos, 2) = ".*" Then
                    L(c) = Val(Microsoft.VisualBasic.Mid(Datos, 3))
                ElseIf Microsoft.VisualBasic.Left(Datos, 2) = "#|" Then
                    ' The digit is the saved CheckState value, where 1 means Checked. The default
                    ' mode is restored only for 1 with non-empty text.
                    Dim myhwich As Integer = Val(Microsoft.VisualBasic.Mid(Datos, 3, 1))
                    If myhwich = 1 And Microsoft.VisualBasic.Mid(Datos, 4) <> "" Then
                        DejarPredefinidaLaBusquedaPorToolStripMenuItem.CheckState = (CheckState.Checked)
                        soplin = Microsoft.VisualBasic.Mid(Datos, 4)
                        lblopcionbuscar.Text = soplin
                    Else
                        DejarPredefinidaLaBusquedaPorToolStripMenuItem.CheckState = (CheckState.Unchecked)
                        soplin = ""
                    End If
                Else
                    L(c) = Val(Datos)
                End If
                c += 1
            Loop
            Dim cVar As Integer
            Dim ir As Integer
            cVar = 0
            ir = 0
            For cVar = 0 To db1.Columns.Count - 1
                ' A width of 0, or text that Val reads as 0, hides the column.
                If Val(L(cVar)) = 0 Then
                    db1.Columns(cVar).Visible = False
                    ir += 1
                Else
                    db1.Columns(cVar).Visible = True
                    db1.Columns(cVar).Width = Val(L(cVar))
                End If
                ' Costo is hidden whatever the file says unless the Tag is "28".
                If Me.Tag <> "28" Then
                    If db1.Columns(cVar).HeaderText = "Costo" Then
                        db1.Columns(cVar).Visible = False
                    End If
                End If
            Next
            FileClose(1)
            ' After the loop cVar equals the column count, so this holds when every column came
            ' out hidden. For 24 zero widths, ir is 24, and Prepararlas restores a visible layout
            ' instead of an empty grid.
            If ir = cVar Then
                Prepararlas()
            End If
        Catch ex As Exception
            ' Any read or parse error resets the layout and the default mode before the file is
            ' closed.
            Prepararlas()
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Fallback layout: every column is 100 wide and visible (Costo only for Tag "28"), and the default search mode is
    ''' cleared.
    ''' </summary>
    Public Sub Prepararlas()
        Try
            Dim cVar As Integer
            cVar = 0
            For cVar = 0 To db1.Columns.Count - 1
                db1.Columns(cVar).Width = 100
                db1.Columns(cVar).Visible = Not (Me.Tag <> "28" And db1.Columns(cVar).HeaderText = "Costo")
            Next
            DejarPredefinidaLaBusquedaPorToolStripMenuItem.CheckState = (CheckState.Unchecked)
            soplin = ""
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the layout file on every close, in the format Local_inicia reads.
    ''' </summary>
    Private Sub Local_Cierra()
        Try
            FileOpen(1, RutaLocal.ToString + "B1S1LI.DAT", OpenMode.Output)
            Dim cVar As Integer
            For cVar = 0 To db1.Columns.Count - 1
                Dim cWidth As Integer = Val(db1.Columns(cVar).Width)
                ' Hidden columns are saved with width 0 so they reload hidden.
                If db1.Columns(cVar).Visible = False Then
                    cWidth = 0
                End If
                ' With Tag "28", Costo's real width is written even when it is hidden.
                If Me.Tag = "28" Then
                    If db1.Columns(cVar).HeaderText = "Costo" Then
                        cWidth = Val(db1.Columns(cVar).Width)
                    End If
                End If
                PrintLine(1, ".*" & cWidth)
            Next
            ' CStr on the enum writes its number. For example, "#|1Extras" when checked with mode
            ' Extras, and "#|0" when unchecked with soplin empty.
            PrintLine(1, "#|" & CStr(DejarPredefinidaLaBusquedaPorToolStripMenuItem.CheckState) & soplin)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    Private Sub VerImagenDeProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerImagenDeProductoToolStripMenuItem.Click
        ' The product image is looked up as the code plus ".jpg" in the company's Data folder
        ' under RutaMain.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Data\" + lblsel.Text + ".jpg") = True Then
            invImagenB.pb1.Image = Returnimage(lblsel.Text, RutaMain.ToString + EmpFolder + "Data\", ".jpg")

            invImagenB.Text = UCase(lblsel.Text)
            invImagenB.Show()
        Else
            MsgBox("¡No existe ninguna imagen asociada a este producto!", MsgBoxStyle.Exclamation, "Sin imagen asociada")
        End If
    End Sub

    Private Sub db1_MouseClick(sender As Object, e As MouseEventArgs) Handles db1.MouseClick
        ' The right-click context menu opens only when the Tag is "28".
        If e.Button = Windows.Forms.MouseButtons.Right And Me.Tag = "28" Then cmstr.Show(DirectCast(sender, Control), e.Location)
    End Sub
    Private Sub VistaPreviaDeImpresiónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreviaDeImpresiónToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        imprimirtodos(0, False)
    End Sub
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' The toolbar exit reuses the menu handler, so closing follows the same path.
        SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tladd.Click
        If lblsel.Text = "" Then Exit Sub
        SerieOpcionesBUsqueda(lblsel.Text)
    End Sub
    Private Sub EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Click
        ' Sets the stock filter to "No Filtrar" and reruns the search; BuscaporBusqueda compares
        ' this exact label text.
        lblfiltro.Text = "No Filtrar"
        Rebuscar()
    End Sub
    Private Sub EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Click
        ' Sets the filter to stock greater than zero and reruns the search.
        lblfiltro.Text = "Solo Existencia"
        Rebuscar()
    End Sub

    Private Sub EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Click
        ' Sets the filter to the sold-out rule (total stock at or below pagotado) and reruns the
        ' search.
        lblfiltro.Text = "Solo Agotados"
        Rebuscar()
    End Sub
    Private Sub MostrarSoloProductosComprometidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarSoloProductosComprometidosToolStripMenuItem.Click
        ' Sets the filter to products with committed stock and reruns the search.
        lblfiltro.Text = "Solo Comprometidos"
        Rebuscar()
    End Sub

    Private Sub tlmoneb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmoneb.Click
        ' Switches the display currency and reruns the search so prices and headers are converted
        ' again.
        lblmoneda.Text = tlmoneb.Text
        Rebuscar()
    End Sub
    ''' <summary>
    ''' List-all mode reloads every product. The other modes rerun only when there is search text,
    ''' so with an empty box a new filter or currency is just stored until the next search.
    ''' </summary>
    Private Sub Rebuscar()
        If lblopcionbuscar.Text = "Todos" Then
            BuscaporBusqueda(TextBox1.Text, 0)
        Else
            If TextBox1.Text <> "" Then BuscaporBusqueda(TextBox1.Text, 1)
        End If
    End Sub

    Private Sub tlmonea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmonea.Click
        ' Switches the display currency back to the main currency and reruns the search.
        lblmoneda.Text = tlmonea.Text
        Rebuscar()
    End Sub

    Private Sub tlmonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmonec.Click
        ' Switches the display currency to the second extra currency and reruns the search.
        lblmoneda.Text = tlmonec.Text
        Rebuscar()
    End Sub
    ''' <summary>
    ''' Clears the search box, grid and selection, re-enables the box that list-all mode disables,
    ''' and maps eswich to a mode text. Values 0-10 have their own mode, and any other value falls
    ''' back to "Que contenga".
    ''' </summary>
    Private Sub shwichear()
        TextBox1.Enabled = True
        Label2.Text = ""
        db1.Rows.Clear()
        lblsel.Text = ""
        TlSeeSucursal.Enabled = False
        TextBox1.Clear()
        TextBox1.Focus()
        If eswich = 0 Then
            lblopcionbuscar.Text = "Codigo"
        ElseIf eswich = 1 Then
            lblopcionbuscar.Text = "Departamento"
        ElseIf eswich = 10 Then
            lblopcionbuscar.Text = "Sub Departamento"
        ElseIf eswich = 2 Then
            lblopcionbuscar.Text = "Descripción"
        ElseIf eswich = 3 Then
            lblopcionbuscar.Text = "Que contenga"
        ElseIf eswich = 4 Then
            lblopcionbuscar.Text = "Extras"
        ElseIf eswich = 5 Then
            lblopcionbuscar.Text = "Proveedor"
        ElseIf eswich = 6 Then
            lblopcionbuscar.Text = "Tipo de Producto"
        ElseIf eswich = 7 Then
            lblopcionbuscar.Text = "Extendida"
        ElseIf eswich = 8 Then
            lblopcionbuscar.Text = "Combinada"
        ElseIf eswich = 9 Then
            lblopcionbuscar.Text = "Estantería"
        Else
            lblopcionbuscar.Text = "Que contenga"
        End If
    End Sub
    Private Sub MostrarTodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarTodosToolStripMenuItem.Click
        ' List-all mode disables the search box so Enter cannot start a filtered search; choosing
        ' another mode through shwichear enables it again.
        lblopcionbuscar.Text = "Todos"
        Label2.Text = ""
        TextBox1.Clear()
        TextBox1.Enabled = False
        BuscaporBusqueda(TextBox1.Text, 0)
    End Sub
    Private Sub CódigoF2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CódigoF2ToolStripMenuItem.Click
        eswich = 0
        shwichear()
    End Sub
    Private Sub DepartamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartamentoToolStripMenuItem.Click
        eswich = 1
        shwichear()
    End Sub

    Private Sub DescripciónToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescripciónToolStripMenuItem1.Click
        eswich = 2
        shwichear()
    End Sub
    Private Sub QueContengaLaPalabraToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueContengaLaPalabraToolStripMenuItem1.Click
        eswich = 3
        shwichear()
    End Sub

    Private Sub ExtrasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtrasToolStripMenuItem1.Click
        eswich = 4
        shwichear()
    End Sub

    Private Sub ProveedorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProveedorToolStripMenuItem1.Click
        eswich = 5
        shwichear()
    End Sub
    Private Sub TipoDeProductoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoDeProductoToolStripMenuItem1.Click
        eswich = 6
        shwichear()
    End Sub

    Private Sub BuscarPorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPorToolStripMenuItem.Click
        ' Cycles through modes 0 to 10: 9 goes to 10 (Sub Departamento), and 10 wraps to 0
        ' (Codigo).
        If eswich > 9 Then
            eswich = 0
        Else
            eswich += 1
        End If
        shwichear()
    End Sub

    Private Sub DejarPredefinidaLaBusquedaPorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DejarPredefinidaLaBusquedaPorToolStripMenuItem.Click
        ' Toggles the default search mode. On activation the current mode text is stored in
        ' soplin, and Local_Cierra saves it at close.
        If DejarPredefinidaLaBusquedaPorToolStripMenuItem.CheckState = (CheckState.Checked) Then
            MsgBox("¡Se ha Desactivado la Busqueda predefinida por " + lblopcionbuscar.Text, vbInformation, "Desactivar predefinida")
            DejarPredefinidaLaBusquedaPorToolStripMenuItem.CheckState = (CheckState.Unchecked)
            soplin = ""
        Else
            MsgBox("¡Se activó la Busqueda predefinida por " + lblopcionbuscar.Text, vbInformation, "Activar predefinida")
            soplin = lblopcionbuscar.Text
            DejarPredefinidaLaBusquedaPorToolStripMenuItem.CheckState = (CheckState.Checked)
        End If
    End Sub

    Private Sub OcultarColumnasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OcultarColumnasToolStripMenuItem1.Click
        ' Opens the column settings dialog modally.
        ConfBusqueda.ShowDialog()
    End Sub

    Private Sub mnuseerep1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuseerep1.Click
        Dim noex As Boolean = False
        ' Loads the selected code into the inventory form and asks for its movements report; a
        ' False result is reported as missing product information.
        invent.FindProduct(lblsel.Text)
        invent.lblTipoReporte.Text = "Movimientos"
        noex = invent.PulsaBotonTlprt1("Movimientos", False)
        If noex = False Then MsgBox("¡No se encuentra el archivo con la Información del producto!", MsgBoxStyle.Exclamation, "Documento no encontrado")
    End Sub

    Private Sub mnuseerep2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuseerep2.Click
        Dim noex As Boolean = False
        ' Runs the same movements report for the selected code as the menu item above.
        invent.FindProduct(lblsel.Text)
        invent.lblTipoReporte.Text = "Movimientos"
        noex = invent.PulsaBotonTlprt1("Movimientos", False)
        If noex = False Then MsgBox("¡No se encuentra el archivo con la Información del producto!", MsgBoxStyle.Exclamation, "Documento no encontrado")
    End Sub

    ''' <summary>
    ''' For Existencia and Dep. 1 to Dep. 3, numeric cells are compared as numbers. If either cell
    ''' is not numeric, the event is left unhandled by this method.
    ''' </summary>
    Private Sub Db1_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles db1.SortCompare
        If e.Column.HeaderText = "Existencia" Or e.Column.HeaderText = "Dep. 1" Or e.Column.HeaderText = "Dep. 2" Or e.Column.HeaderText = "Dep. 3" Then
            If Not IsNumeric(e.CellValue1) Then Exit Sub
            If Not IsNumeric(e.CellValue2) Then Exit Sub
            Try
                If Double.Parse(CStr(e.CellValue1)) > Double.Parse(CStr(e.CellValue2)) Then
                    e.SortResult = 1
                ElseIf Double.Parse(CStr(e.CellValue1)) < Double.Parse(CStr(e.CellValue2)) Then
                    e.SortResult = -1
                Else
                    e.SortResult = 0
                End If
                e.Handled = True
            Catch ex As Exception
            End Try
        Else

        End If
    End Sub
    ''' <summary>
    ''' This handler is attached to the same SortCompare event for every column. If either cell
    ''' value is Nothing, ToString throws and the event is left unhandled here.
    ''' </summary>
    Private Sub Grid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles db1.SortCompare
        Try
            e.SortResult = CompareEx(e.CellValue1.ToString(), e.CellValue2.ToString())
            e.Handled = True
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Orders equal texts as 0, compares two numeric texts as Double, puts numeric texts before
    ''' non-numeric ones, and compares two non-numeric texts with String.Compare. For example, "9"
    ''' sorts before "10" (9 &lt; 10), and "5" sorts before "abc" (-1). Any failure gives 0.
    ''' </summary>
    Private Function CompareEx(s1 As Object, s2 As Object) As Integer
        Dim retorno As Integer
        Try
            Dim n1 As String = CStr(s1)
            Dim n2 As String = CStr(s2)
            ' Both arguments are strings here, so this is a plain text equality test.
            If s1 = s2 Then
                retorno = 0
            Else
                Dim ismyFirstStringnum As Boolean = IsNumeric(n1)
                Dim ismySecondStringnum As Boolean = IsNumeric(n2)
                If ismyFirstStringnum And ismySecondStringnum Then
                    If (Double.Parse(CStr(s1)) > Double.Parse(CStr(s2))) Then
                        retorno = 1
                    ElseIf (Double.Parse(CStr(s1)) < Double.Parse(CStr(s2))) Then
                        retorno = -1
                    Else : retorno = 0
                    End If
                ElseIf ismyFirstStringnum And Not ismySecondStringnum Then
                    retorno = -1
                ElseIf Not ismyFirstStringnum And ismySecondStringnum Then
                    retorno = 1

                Else
                    retorno = [String].Compare(CStr(s1), CStr(s2))
                End If

            End If

        Catch
            retorno = 0
        End Try
        Return retorno
    End Function

    Private Sub BusquedaExtensivaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusquedaExtensivaToolStripMenuItem.Click
        ' Selects the multi-word description mode ("Extendida").
        eswich = 7
        shwichear()
    End Sub

    Private Sub DepSubdepDescToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepSubdepDescToolStripMenuItem.Click
        ' Selects the combined description, department and extras mode.
        eswich = 8
        shwichear()
    End Sub

    Private Sub EstanteríaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstanteríaToolStripMenuItem.Click
        ' Selects the shelf-location mode.
        eswich = 9
        shwichear()
    End Sub

    Private Sub SubDepartamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubDepartamentoToolStripMenuItem.Click
        ' Selects the sub-department mode, the highest value in the cycle.
        eswich = 10
        shwichear()
    End Sub

    ''' <summary>
    ''' Sends the description cut to 40 characters, the code in Tag, and the current filter and
    ''' currency to the branch query dialog. It reads the row in slrow, and the button is enabled
    ''' only once Selecc has recorded a row.
    ''' </summary>
    Private Sub TlSeeSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlSeeSucursal.Click
        SucFilialConsult.LblProductoConsulta.Text = Microsoft.VisualBasic.Left(db1.Item(1, slrow).Value, 40)
        SucFilialConsult.LblProductoConsulta.Tag = db1.Item(0, slrow).Value
        SucFilialConsult.LblFiltro.Text = lblfiltro.Text
        SucFilialConsult.LblMoneda.Text = lblmoneda.Text
        SucFilialConsult.ShowDialog()
    End Sub
End Class
