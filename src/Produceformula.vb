''' <summary>
''' Production formulas (table formulasprod): for a final product (fcodfinal) the quantity of
''' each product (fcodprod) that one unit of it takes (fcantidad). The product search hands the
''' final product to GetDataProdMain (lblllamada "Listado de Formulas") and each component to
''' lblcodprod, lbldescribe, lbltipounidad and lblinterno ("Producto en Formulas").
''' </summary>
Public Class Produceformula

    Public Sub New()
        InitializeComponent()
        ' The columns are named c0 to c3 by position. Agregar and BtnGuardar read column 0 (code)
        ' and column 2 (quantity) by index.
        For Each t As String In {"Código", "Descripción", "Cantidad por unidad", "Unidad"}
            DbFormula.Columns.Add("c" & DbFormula.Columns.Count, t)
        Next
        DbFormula.Columns(1).Width = 300
        DbFormula.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Takes bfind as the final product and lists its formula.
    ''' </summary>
    Friend Sub GetDataProdMain(ByVal bfind As String)
        ' The final product is looked up first, so an unknown code clears the header instead of
        ' showing an empty formula under it.
        Dim p As DataRow = ProductoLeer(bfind)
        DbFormula.Rows.Clear()
        If p Is Nothing Then
            lblcodfinal.Text = "" : LblDescribeFinal.Text = ""
            MsgBox("¡No existe el producto " & bfind & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        lblcodfinal.Text = p("pcode").ToString
        LblDescribeFinal.Text = p("pdescribe").ToString.ToUpper & " (" & p("pmedida").ToString & ")"
        ' The left join keeps components whose product no longer exists. They show an empty
        ' description and unit, and saving keeps them.
        Dim t As DataTable = ConsultaParam("select f.fcodprod, f.fcantidad, p.pdescribe, p.pmedida from formulasprod f left join productos p on p.pcode=f.fcodprod where f.fcodfinal=@c order by f.fcodprod",
                                           "@c", lblcodfinal.Text)
        For Each r As DataRow In t.Rows
            DbFormula.Rows.Add(r("fcodprod").ToString, r("pdescribe").ToString, NumeroDe(r("fcantidad")), r("pmedida").ToString)
        Next
        Text = "Fórmula de " & LblDescribeFinal.Text
    End Sub

    Private Sub BtnFinal_Click(sender As Object, e As EventArgs) Handles BtnFinal.Click
        ' The "Listado de Formulas" call hands the chosen product to GetDataProdMain.
        BusquedaParaLlamada("Listado de Formulas", Modal)
    End Sub

    Private Sub BtnComponente_Click(sender As Object, e As EventArgs) Handles BtnComponente.Click
        If lblcodfinal.Text = "" Then
            MsgBox("¡Escoja primero el producto final!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        ' For "Producto en Formulas" the search fills the component labels. Focus then goes to the
        ' quantity, so Enter adds the component.
        BusquedaParaLlamada("Producto en Formulas", Modal)
        TxtCantidad.Focus()
    End Sub

    Private Sub Agregar()
        ' Both a final and a component must be chosen. An empty or non-positive quantity just puts
        ' focus back on the quantity box.
        If lblcodfinal.Text = "" Or lblcodprod.Text = "" Then Exit Sub
        Dim cantidad As Double = NumeroDe(TxtCantidad.Text)
        If cantidad <= 0 Then TxtCantidad.Focus() : Exit Sub
        ' Codes are compared ignoring case, here and in the duplicate check below, so "abc" and
        ' "ABC" count as one product.
        If String.Equals(lblcodprod.Text, lblcodfinal.Text, StringComparison.OrdinalIgnoreCase) Then
            MsgBox("¡El producto final no puede ser parte de su propia fórmula!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        ' A component already in the grid has its quantity replaced instead of getting a second
        ' row: adding 2 and then 3 of it leaves 3.
        For i As Integer = 0 To DbFormula.Rows.Count - 1
            If String.Equals(CStr(DbFormula.Item(0, i).Value), lblcodprod.Text, StringComparison.OrdinalIgnoreCase) Then
                DbFormula.Item(2, i).Value = cantidad
                LimpiarComponente() : Exit Sub
            End If
        Next
        DbFormula.Rows.Add(lblcodprod.Text, lbldescribe.Text, cantidad, lbltipounidad.Text)
        LimpiarComponente()
    End Sub

    Private Sub LimpiarComponente()
        ' Clearing lblcodprod ends the pending component, so a second Enter adds nothing.
        lblcodprod.Text = "" : lbldescribe.Text = "" : lbltipounidad.Text = "" : lblinterno.Text = "" : TxtCantidad.Text = ""
    End Sub

    Private Sub TxtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCantidad.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : Agregar()
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Agregar()
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbFormula.CurrentRow IsNot Nothing Then DbFormula.Rows.Remove(DbFormula.CurrentRow)
    End Sub

    ''' <summary>
    ''' Changes live only in the grid until this save, which replaces the whole formula: the old
    ''' rows are deleted, then one row is inserted per grid line. An empty grid never saves, so
    ''' removing every line does not delete the stored formula; BtnEliminar does that.
    ''' </summary>
    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If lblcodfinal.Text = "" Or DbFormula.Rows.Count = 0 Then Exit Sub
        ' If the delete fails, nothing is inserted and the stored formula stays as it was.
        If Not EjecutaParam("DELETE FROM formulasprod WHERE fcodfinal=@f", "@f", lblcodfinal.Text) Then Exit Sub
        For i As Integer = 0 To DbFormula.Rows.Count - 1
            EjecutaParam("INSERT INTO formulasprod(fcodfinal,fcodprod,fcantidad) VALUES(@f,@p,@q)", "@f", lblcodfinal.Text,
                         "@p", CStr(DbFormula.Item(0, i).Value), "@q", NumeroDe(DbFormula.Item(2, i).Value))
        Next
        MsgBox("¡Fórmula de " & lblcodfinal.Text & " guardada!", MsgBoxStyle.Information, Text)
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If lblcodfinal.Text = "" Then Exit Sub
        If MsgBox("¿Eliminar la fórmula de " & LblDescribeFinal.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Seguro is called with the action's description, and its answer is read from HRespA. The
        ' delete goes ahead only when HRespA is True.
        Seguro(95, "Eliminar Formula de producción " & lblcodfinal.Text)
        If HRespA = False Then Exit Sub
        If EjecutaParam("DELETE FROM formulasprod WHERE fcodfinal=@f", "@f", lblcodfinal.Text) Then
            DbFormula.Rows.Clear()
            lblcodfinal.Text = "" : LblDescribeFinal.Text = ""
            Text = "Fórmulas de Producción"
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Produceformula_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing the default instance makes the next use of Produceformula, as in Produce,
        ' build a fresh form with an empty formula.
        Dispose()
    End Sub
End Class
