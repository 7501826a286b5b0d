''' <summary>
''' Purchase orders: the header of each order is its ordencyr row (otipo 0) and its lines are in
''' the order's file (OrdCom folder), in the grid layout the receptions and purchases share, so a
''' reception or a purchase can take an order's lines. The list of orders (ListOc, Tag "12") opens
''' one through AbrirOrdensitas; the product search (lblllamada "OrdenC") hands a code to
''' BuscarPorProductosOC.
''' </summary>
Public Class OrdenC
    ''' <summary>
    ''' Holds the ostatus of the order shown. 0 is a new or pending order, and any other value locks
    ''' the form through Bloquear and makes BuscarPorProductosOC refuse products. BtnAnular writes
    ''' 4.
    ''' </summary>
    Private Status As Integer = 0

    Private Sub OrdenC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dev_Moneda_ListAdd(CmbMoneda)
        CmbMoneda.Text = Mone.ToString
        ' The grid columns are built for the currency shown before Nueva clears the rows and
        ' Totales reads them.
        ColumnasDocCompra(DbOrden, CmbMoneda.Text)
        Nueva()
    End Sub

    Private Sub Nueva()
        Txtordensita.Text = "0"
        Status = 0
        LblStatus.Text = LoStatusOrdenCompraSTR(0)
        ' The cash day's date from Main is taken only when it parses as a date; otherwise the
        ' picker keeps its value.
        If IsDate(Main.lblfecaja.Text) Then DtFecha.Value = CDate(Main.lblfecaja.Text)
        TxtRif.Text = "" : TxtProveedor.Text = "" : LblIdProv.Text = "0" : TxtObserva.Text = ""
        DbOrden.Rows.Clear()
        LimpiarProducto()
        ' Nueva unlocks editing and resets Status to 0, so every new order starts pending.
        Bloquear(False)
        Totales()
    End Sub

    Private Sub Bloquear(ByVal si As Boolean)
        TxtRif.ReadOnly = si : TxtObserva.ReadOnly = si : txtsearch.ReadOnly = si
        CmbMoneda.Enabled = Not si : DtFecha.Enabled = Not si
        BtnBuscar.Enabled = Not si : BtnAgregarLinea.Enabled = Not si : BtnQuitar.Enabled = Not si : BtnGuardar.Enabled = Not si
    End Sub

    Private Sub LimpiarProducto()
        LblProducto.Text = "" : LblProducto.Tag = Nothing
        txtsearch.Text = "" : txtcant.Text = "" : txtcosto.Text = ""
    End Sub

    Private Sub Totales()
        ' TotalesDocCompra returns subtotal, tax and total at indexes 0, 1 and 2; each goes to its
        ' label with decTot decimals.
        Dim t() As Double = TotalesDocCompra(DbOrden)
        LblSubTotal.Text = "Sub Total " & My_Formati(t(0), decTot, 1) & " " & CmbMoneda.Text
        LblImpuesto.Text = IVApais.ToString & " " & My_Formati(t(1), decTot, 1)
        LblTotal.Text = "Total " & My_Formati(t(2), decTot, 1) & " " & CmbMoneda.Text
    End Sub

    ''' <summary>
    ''' Takes the product of the code as the one to add, with its invoice cost; a composite
    ''' product is refused. False when there is no such product.
    ''' </summary>
    Friend Function BuscarPorProductosOC(ByVal bfind As String) As Boolean
        ' An order that is no longer pending takes no products, so a code from the search is
        ' refused with False.
        If Status <> 0 Then Return False
        Dim r As DataRow = ProductoParaDocCompra(bfind, "una Orden de Compra", Text)
        If r Is Nothing Then Return False
        LblProducto.Text = r("pdescribe").ToString.ToUpper
        LblProducto.Tag = r("pcode").ToString
        ' The cost field is prefilled from pcostoreal and may be edited before AgregarLinea reads
        ' it.
        txtcosto.Text = My_Formati(NumeroDe(r("pcostoreal")), decTot, 0)
        txtcant.Focus()
        Return True
    End Function

    Private Sub AgregarLinea()
        ' Tag is set only by BuscarPorProductosOC; without it focus returns to the search and no
        ' line is added.
        If LblProducto.Tag Is Nothing Then txtsearch.Focus() : Exit Sub
        Dim cantidad As Double = NumeroDe(txtcant.Text)
        If cantidad <= 0 Then txtcant.Focus() : Exit Sub
        ' The product is read again by its code; if it is gone, nothing is added and the fields
        ' stay as typed.
        Dim r As DataRow = ProductoLeer(CStr(LblProducto.Tag))
        If r Is Nothing Then Exit Sub
        AgregarLineaDocCompra(DbOrden, r, cantidad, NumeroDe(txtcosto.Text), "")
        LimpiarProducto()
        Totales()
        txtsearch.Focus()
    End Sub

    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) AndAlso Trim(txtsearch.Text) <> "" Then
            e.Handled = True
            BuscarPorProductosOC(Trim(txtsearch.Text))
        End If
    End Sub

    ''' <summary>
    ''' Enter in either the quantity or the cost field adds the line.
    ''' </summary>
    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress, txtcosto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : AgregarLinea()
    End Sub

    Private Sub BtnAgregarLinea_Click(sender As Object, e As EventArgs) Handles BtnAgregarLinea.Click
        AgregarLinea()
    End Sub

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        BusquedaParaLlamada("OrdenC", False)
    End Sub

    Private Sub TxtRif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRif.KeyPress
        ' A locked order ignores Enter here; focus moves to the products only when the supplier is
        ' found.
        If e.KeyChar <> ChrW(Keys.Enter) Or TxtRif.ReadOnly Then Exit Sub
        e.Handled = True
        If ProveedorMostrar(TxtRif, TxtProveedor, LblIdProv, Text) Then txtsearch.Focus()
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbOrden.CurrentRow Is Nothing Then Exit Sub
        DbOrden.Rows.Remove(DbOrden.CurrentRow)
        Totales()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If Val(LblIdProv.Text) = 0 Then
            MsgBox("¡Indique el proveedor de la orden!", MsgBoxStyle.Exclamation, Text) : TxtRif.Focus() : Exit Sub
        End If
        If DbOrden.Rows.Count = 0 Then
            MsgBox("¡La orden no tiene productos!", MsgBoxStyle.Exclamation, Text) : txtsearch.Focus() : Exit Sub
        End If
        Dim nro As Integer = CInt(Val(Txtordensita.Text))
        Dim fecha As String = DtFecha.Value.ToString("dd/MM/yyyy")
        ' A new number is the highest oidlist among type-0 rows plus one: with 41 it becomes 42.
        ' With no orders, max gives an empty value, Val gives 0 and the first order is 1.
        If nro = 0 Then
            Dim t As DataTable = ConsultaParam("select max(oidlist) as id from ordencyr where otipo=0")
            If t.Rows.Count > 0 Then nro = CInt(Val(t.Rows(0)("id").ToString))
            nro += 1
            ' The ordencyr header is created first; if that fails, no lines are written.
            If Not CrearOrdenesOCandMore(0, nro, fecha, CInt(Val(LblIdProv.Text)), TxtRif.Text, TxtProveedor.Text, DevMonedaID(CmbMoneda.Text), 0, 0) Then Exit Sub
        Else
            ' Editing a saved order goes through Seguro(120, ...), whose answer is read from
            ' HRespA; a False answer stops before any change.
            Seguro(120, "Editar Orden de Compra #" & nro)
            If HRespA = False Then Exit Sub
            EjecutaParam("UPDATE ordencyr SET odate=@f,oidprov=@i,orifprov=@r,onombreprov=@nom,omoneda=@m WHERE otipo=0 AND oidlist=@n",
                         "@f", FechaFormatedYMD(fecha), "@i", CInt(Val(LblIdProv.Text)), "@r", TxtRif.Text, "@nom", Strings.Left(TxtProveedor.Text, 70),
                         "@m", DevMonedaID(CmbMoneda.Text), "@n", nro)
        End If
        ' Header fields in the positions the receptions use: number, date, supplier id, tax id,
        ' name, remarks, 13 status and 14 order number.
        Dim cabecera As String = nro & "^" & fecha & "^" & Val(LblIdProv.Text) & "^" & TxtRif.Text & "^" & TxtProveedor.Text & "^" & Replace(TxtObserva.Text, "^", " ") &
                                 "^^^^^^^^" & Status & "^" & nro
        ' Only on success does the form take the number, so the next Guardar of the same order
        ' goes to the update branch instead of creating another.
        If GuardaOrdenCompraoRecepction(0, DbOrden, nro, cabecera, "", "", "") Then
            Txtordensita.Text = nro
            Text = "Orden de Compra # " & nro
            MsgBox("¡Orden de Compra " & nro & " guardada!", MsgBoxStyle.Information, Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens order number nro: its header from ordencyr and its lines from its file. An order
    ''' that is no longer pending is shown locked.
    ''' </summary>
    Friend Sub AbrirOrdensitas(ByVal nro As Integer)
        ' The header is read with type 0, the type used for purchase orders in ordencyr.
        Dim o As DataRow = OrdenCompraLeer(0, nro)
        If o Is Nothing Then
            MsgBox("¡No existe la Orden de Compra " & nro & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        ' The currency list is filled here when empty, so the stored currency can be matched as
        ' text before Load has filled it.
        If CmbMoneda.Items.Count = 0 Then Dev_Moneda_ListAdd(CmbMoneda)
        Txtordensita.Text = nro
        Status = CInt(Val(o("ostatus").ToString))
        LblStatus.Text = LoStatusOrdenCompraSTR(Status)
        If IsDate(o("odate").ToString) Then DtFecha.Value = CDate(o("odate"))
        LblIdProv.Text = o("oidprov").ToString
        TxtRif.Text = o("orifprov").ToString
        TxtProveedor.Text = o("onombreprov").ToString.ToUpper
        CmbMoneda.Text = DevMonedaSTR(CInt(Val(o("omoneda").ToString)))
        ' The columns are rebuilt for the order's currency before its lines are added.
        ColumnasDocCompra(DbOrden, CmbMoneda.Text)
        Dim cabecera() As String = Nothing
        ' LeerDocCompra fills cabecera by reference. Index 5 holds the remarks, in the same
        ' position the save writes (0 number, 1 date, 2 supplier id, 3 tax id, 4 name, 5 remarks).
        Dim lineas As List(Of String()) = LeerDocCompra(0, nro, cabecera)
        TxtObserva.Text = If(cabecera(5), "")
        If lineas IsNot Nothing Then
            For Each l As String() In lineas
                ' Only the first 16 fields of each stored line go into the grid, one per column.
                DbOrden.Rows.Add(l.Take(16).Cast(Of Object).ToArray)
            Next
        End If
        LimpiarProducto()
        Bloquear(Status <> 0)
        Totales()
        Text = "Orden de Compra # " & nro
    End Sub

    Private Sub BtnAbrir_Click(sender As Object, e As EventArgs) Handles BtnAbrir.Click
        ' The list is tagged "12" and prepared with 0 before it is shown inside Main; its choice
        ' returns through AbrirOrdensitas.
        ListOc.Tag = "12"
        ListOc.Preparic(0)
        ListOc.MdiParent = Main
        ListOc.Show()
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        Nueva()
        Text = "Ordenes de Compra"
    End Sub

    Private Sub BtnAnular_Click(sender As Object, e As EventArgs) Handles BtnAnular.Click
        Dim nro As Integer = CInt(Val(Txtordensita.Text))
        ' A form with no saved order (0) or an order already annulled (4) is left unchanged.
        If nro = 0 Or Status = 4 Then Exit Sub
        If MsgBox("¿Anular la Orden de Compra " & nro & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Seguro(120, "Anular Orden de Compra #" & nro)
        If HRespA = False Then Exit Sub
        ' After ostatus becomes 4, the order is reopened, so the form shows the new status and
        ' locks.
        If EjecutaParam("UPDATE ordencyr SET ostatus=4 WHERE otipo=0 AND oidlist=@n", "@n", nro) Then AbrirOrdensitas(nro)
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If DbOrden.Rows.Count = 0 Then Exit Sub
        Dim tabla As DataTable = TablaDeGrid(DbOrden)
        ' An extra row carrying the total label in its first column is appended, so the listing
        ' ends with the order total.
        tabla.Rows.Add(tabla.NewRow)
        tabla.Rows(tabla.Rows.Count - 1)(0) = LblTotal.Text
        ImprimirListado("Orden de Compra # " & Txtordensita.Text & "  " & TxtProveedor.Text & "  " & DtFecha.Value.ToString("dd/MM/yyyy"), tabla)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub OrdenC_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close lets the default instance OrdenC be created anew on its next use.
        Dispose()
    End Sub
End Class
