''' <summary>
''' Components of a composite product (table CombosS: ccode1 the composite, ccode2 each
''' component, cporc1 its quantity in one composite, ccosto and cventa1 the cost and price of that
''' quantity, pdepaid its product type, 4 for a service). Saving rewrites the rows and sets the
''' composite's invoice cost to the sum of its components and its full cost with the product's
''' cost percentages. IniciarLosCombos loads a composite; in mode 3 it only takes the components'
''' current costs and saves, without showing the window. The product search (lblllamada
''' "Combos") hands a component's code to BuscarProductos.
''' </summary>
Public Class frmcombo
    Private Codigo As String = ""
    Private Porcentaje1 As Double = 0
    Private Porcentaje2 As Double = 0
    Private Moneda As Integer = 0

    Public Sub New()
        InitializeComponent()
        For Each t As String In {"Código", "Descripción", "Cantidad", "Costo unitario", "Costo", "Precio", "Tipo", "Departamento"}
            DbCombo.Columns.Add("c" & DbCombo.Columns.Count, t)
        Next
        DbCombo.Columns(1).Width = 250
        DbCombo.Columns(6).Visible = False
        For Each i As Integer In {2, 3, 4, 5}
            DbCombo.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    ''' <summary>
    ''' Loads the components of composite ncodigo. ncosto1 and ncosto2 are the product's direct
    ''' and indirect cost percentages, nmoneda its currency. Mode 3 takes each product component's
    ''' current cost and saves; it returns whether it saved. Any other mode returns True.
    ''' </summary>
    Friend Function IniciarLosCombos(ByVal ncodigo As String, ByVal ndescribe As String, ByVal nmodo As Integer, ByVal ncosto1 As String,
                                     ByVal ncosto2 As String, ByVal nmoneda As Integer) As Boolean
        Codigo = ncodigo
        Porcentaje1 = NumeroDe(ncosto1)
        Porcentaje2 = NumeroDe(ncosto2)
        Moneda = nmoneda
        LblProducto.Text = ncodigo & "  " & ndescribe
        DbCombo.Rows.Clear()
        LimpiarComponente()
        Dim t As DataTable = ConsultaParam("select ccode2, cdescribe, cporc1, ccosto, cventa1, pdepaid, cdepartamento from CombosS where ccode1=@c order by ccode2", "@c", ncodigo)
        For Each r As DataRow In t.Rows
            Dim cantidad As Double = NumeroDe(r("cporc1"))
            Dim costo As Double = NumeroDe(r("ccosto"))
            Dim unitario As Double = If(cantidad <> 0, costo / cantidad, 0)
            If nmodo = 3 And Val(r("pdepaid").ToString) <> 4 Then
                Dim p As DataRow = ProductoLeer(r("ccode2").ToString)
                If p IsNot Nothing Then unitario = CostoEnMonedaCombo(p)
            End If
            DbCombo.Rows.Add(r("ccode2").ToString, r("cdescribe").ToString, cantidad, My_Formati(unitario, decTot, 0), My_Formati(unitario * cantidad, decTot, 0),
                             My_Formati(NumeroDe(r("cventa1")), decTot, 0), CInt(Val(r("pdepaid").ToString)), r("cdepartamento").ToString)
        Next
        Totalizar()
        If nmodo = 3 Then Return Guardar()
        Return True
    End Function

    ''' <summary>
    ''' A component's full cost in the composite's currency.
    ''' </summary>
    Private Function CostoEnMonedaCombo(ByVal p As DataRow) As Double
        Dim costo As Double = ValorEnMonedaPrincipal(p, "pcosto")
        If Moneda > 0 Then costo = PriceInDifMoneyDownS(costo, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Moneda)))
        Return costo
    End Function

    Private Function CostoTotal() As Double
        Dim total As Double = 0
        For i As Integer = 0 To DbCombo.Rows.Count - 1
            total += NumeroDe(DbCombo.Item(4, i).Value)
        Next
        Return total
    End Function

    Private Sub Totalizar()
        LblCosto.Text = "Costo del compuesto: " & My_Formati(CostoTotal(), decTot, 1) & " " & DevMonedaSTR(Moneda)
    End Sub

    Private Sub LimpiarComponente()
        LblComponente.Text = "" : LblComponente.Tag = Nothing
        TxtCodigo.Text = "" : txtcant.Text = ""
    End Sub

    ''' <summary>
    ''' Takes the product of the code as the component to add. A composite product, or the
    ''' composite itself, is refused.
    ''' </summary>
    Friend Sub BuscarProductos(ByVal bfind As String)
        Dim p As DataRow = ProductoLeer(bfind)
        If p Is Nothing Then
            MsgBox("¡No existe el producto " & bfind & "!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        If Val(p("pden").ToString) = 1 Or String.Equals(p("pcode").ToString, Codigo, StringComparison.OrdinalIgnoreCase) Then
            MsgBox("¡No puede agregar un producto compuesto dentro de un compuesto!", vbExclamation, "Producto no permitido") : Exit Sub
        End If
        TxtCodigo.Text = p("pcode").ToString
        LblComponente.Text = p("pdescribe").ToString.ToUpper & " (" & p("pmedida").ToString & ")"
        LblComponente.Tag = p("pcode").ToString
        txtcant.Focus()
    End Sub

    Private Sub Agregar()
        If LblComponente.Tag Is Nothing Then TxtCodigo.Focus() : Exit Sub
        Dim cantidad As Double = NumeroDe(txtcant.Text)
        If cantidad <= 0 Then txtcant.Focus() : Exit Sub
        Dim p As DataRow = ProductoLeer(CStr(LblComponente.Tag))
        If p Is Nothing Then Exit Sub
        Dim unitario As Double = CostoEnMonedaCombo(p)
        Dim precio As Double = NumeroDe(p("pventa1")) * cantidad
        Dim fila() As Object = {p("pcode").ToString, p("pdescribe").ToString, cantidad, My_Formati(unitario, decTot, 0), My_Formati(unitario * cantidad, decTot, 0),
                                My_Formati(precio, decTot, 0), CInt(Val(p("pden").ToString)), p("pdepartamento").ToString}
        Dim hecho As Boolean = False
        For i As Integer = 0 To DbCombo.Rows.Count - 1
            If String.Equals(CStr(DbCombo.Item(0, i).Value), p("pcode").ToString, StringComparison.OrdinalIgnoreCase) Then
                DbCombo.Rows(i).SetValues(fila) : hecho = True
            End If
        Next
        If Not hecho Then DbCombo.Rows.Add(fila)
        LimpiarComponente()
        Totalizar()
        TxtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Rewrites the composite's CombosS rows and its costs. False when the database refused.
    ''' </summary>
    Private Function Guardar() As Boolean
        If Codigo = "" Then Return False
        If Not EjecutaParam("DELETE FROM CombosS WHERE ccode1=@c", "@c", Codigo) Then Return False
        For i As Integer = 0 To DbCombo.Rows.Count - 1
            If Not EjecutaParam("INSERT INTO CombosS(cdescribe, ccode1, ccode2, pdepaid, cdepartamento, ccosto, cventa1, cporc1, cventa2, cfechaV) VALUES(@d,@c1,@c2,@t,@dep,@k,@v,@q,0,@f)",
                                "@d", CStr(DbCombo.Item(1, i).Value), "@c1", Codigo, "@c2", CStr(DbCombo.Item(0, i).Value), "@t", CInt(Val(DbCombo.Item(6, i).Value)),
                                "@dep", CStr(If(DbCombo.Item(7, i).Value, "")), "@k", NumeroDe(DbCombo.Item(4, i).Value), "@v", NumeroDe(DbCombo.Item(5, i).Value),
                                "@q", NumeroDe(DbCombo.Item(2, i).Value), "@f", FechaFormatedYMD(Main.lblfecaja.Text)) Then Return False
        Next
        Dim costo As Double = CostoTotal()
        Return EjecutaParam("UPDATE productos SET pcostoreal=@k, pcosto=@full WHERE pcode=@c", "@k", costo,
                            "@full", CDbl(My_Formati(costo * (1 + (Porcentaje1 + Porcentaje2) / 100), decTot, 0)), "@c", Codigo)
    End Function

    Private Sub TxtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCodigo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) AndAlso Trim(TxtCodigo.Text) <> "" Then e.Handled = True : BuscarProductos(Trim(TxtCodigo.Text))
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : Agregar()
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Agregar()
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        BusquedaParaLlamada("Combos", True)
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbCombo.CurrentRow Is Nothing Then Exit Sub
        DbCombo.Rows.Remove(DbCombo.CurrentRow)
        Totalizar()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If DbCombo.Rows.Count = 0 Then
            MsgBox("¡Un producto compuesto necesita al menos un componente!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        If Guardar() Then
            MsgBox("¡Componentes de " & Codigo & " guardados!", MsgBoxStyle.Information, Text)
            Close()
        Else
            MsgBox("¡No se pudieron guardar los componentes!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub frmcombo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The product window shows the composite's new cost as soon as it is back.
        If invent.Visible AndAlso Codigo <> "" Then invent.FindProduct(Codigo)
        Dispose()
    End Sub
End Class
