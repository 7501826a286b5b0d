''' <summary>
''' A supplier's form: the products and quantities to ask a supplier for, with each product's
''' unit, invoice cost and present stock, printed or exported to hand to the supplier. The
''' product search (lblllamada "FormularioProvee") hands a code to FindProductoEspecifico.
''' </summary>
Public Class FrmProveedor
    ''' <summary>
    ''' The product found by the last lookup, waiting to be added. Agregar needs it and clears it
    ''' after adding a row, so each lookup adds at most one row.
    ''' </summary>
    Private Producto As DataRow = Nothing

    Private Sub FrmProveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DbFormulario.Columns.Clear()
        ' Columns are named c0 to c5 from the running count, so the titles keep their order: 0
        ' code, 1 description, 2 unit, 3 quantity, 4 cost, 5 stock.
        For Each t As String In {"Código", "Descripción", "Medida", "Cantidad", "Último costo " & Mone.ToString, "Existencia"}
            DbFormulario.Columns.Add("c" & DbFormulario.Columns.Count, t)
        Next
        DbFormulario.Columns(1).Width = 300
        ' Columns 3 to 5 hold the numbers (quantity, cost and stock), so they are right-aligned.
        For i As Integer = 3 To 5
            DbFormulario.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    ''' <summary>
    ''' Takes the product of the code as the one to add.
    ''' </summary>
    Friend Sub FindProductoEspecifico(ByVal bfind As String)
        ' A failed lookup leaves Producto as Nothing, which drops any product from an earlier
        ' search, so Agregar refuses until a valid code is found.
        Producto = ProductoLeer(bfind)
        If Producto Is Nothing Then
            LblProducto.Text = ""
            MsgBox("¡No existe el producto " & bfind & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        ' The search box is rewritten with the stored code, so it shows the product's own code
        ' rather than what was typed.
        TxtbuscarProducto.Text = Producto("pcode").ToString
        LblProducto.Text = Producto("pdescribe").ToString.ToUpper
        Txtcant.Focus()
    End Sub

    Private Sub Agregar()
        ' Without a product, focus goes back to the search box; a quantity that reads as zero or
        ' less sends focus back to the quantity box.
        If Producto Is Nothing Then TxtbuscarProducto.Focus() : Exit Sub
        Dim cantidad As Double = NumeroDe(Txtcant.Text)
        If cantidad <= 0 Then Txtcant.Focus() : Exit Sub
        Dim medida As String = Producto("pmedida").ToString
        ' Quantity and stock use the format that DevFormatoUnidadINT gives for the product's unit,
        ' and cost uses decTot. The cells hold text, so printing and export take it exactly as
        ' shown.
        DbFormulario.Rows.Add(Producto("pcode").ToString, Producto("pdescribe").ToString, medida, My_Formati(cantidad, DevFormatoUnidadINT(medida), 0),
                              My_Formati(ValorEnMonedaPrincipal(Producto, "pcostoreal"), decTot, 1), My_Formati(ExistenciaTotal(Producto), DevFormatoUnidadINT(medida), 0))
        ' After clearing, pressing Enter again in the quantity box does nothing until a new
        ' product is looked up.
        Producto = Nothing
        LblProducto.Text = "" : TxtbuscarProducto.Text = "" : Txtcant.Text = ""
        TxtbuscarProducto.Focus()
    End Sub

    Private Sub TxtbuscarProducto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtbuscarProducto.KeyPress
        ' Enter on a blank box is left unhandled and passes on.
        If e.KeyChar = ChrW(Keys.Enter) AndAlso Trim(TxtbuscarProducto.Text) <> "" Then e.Handled = True : FindProductoEspecifico(Trim(TxtbuscarProducto.Text))
    End Sub

    Private Sub Txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtcant.KeyPress
        ' Enter is consumed even when Agregar refuses.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : Agregar()
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Agregar()
    End Sub

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        ' The search window sends the chosen code back through FindProductoEspecifico.
        BusquedaParaLlamada("FormularioProvee", Modal)
    End Sub

    Private Sub TxtRif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRif.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        e.Handled = True
        ' No id label is passed here; the supplier's name and RIF are used only in the title.
        If ProveedorMostrar(TxtRif, TxtProveedor, Nothing, Text) Then TxtbuscarProducto.Focus()
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbFormulario.CurrentRow IsNot Nothing Then DbFormulario.Rows.Remove(DbFormulario.CurrentRow)
    End Sub

    Private Function Titulo() As String
        ' The title is built when printing or exporting, so a supplier entered after adding rows
        ' still appears.
        Return "Formulario de Proveedor " & TxtProveedor.Text & " " & TxtRif.Text & "  " & Main.lblfecaja.Text
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ' Printing is skipped when the grid is empty; export has no such check.
        If DbFormulario.Rows.Count > 0 Then ImprimirListado(Titulo, TablaDeGrid(DbFormulario))
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ExportarListado(DbFormulario, Titulo)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub FrmProveedor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
