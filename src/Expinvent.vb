''' <summary>
''' Inventory listing: the products of a department (or all), optionally only those with stock,
''' with their stock, cost and price in the main currency and the value of the stock; printed or
''' exported.
''' </summary>
Public Class Expinvent
    Private Departamentos As New DataTable

    Private Sub Expinvent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only lines with ltipolinea 0 are listed as departments.
        Departamentos = ConsultaParam("select lcodigo, llinea from mlinea where ltipolinea=0 order by llinea")
        CmbDepartamento.Items.Clear()
        CmbDepartamento.Items.Add("Todos")
        For Each r As DataRow In Departamentos.Rows
            CmbDepartamento.Items.Add(r("llinea").ToString.ToUpper)
        Next
        CmbDepartamento.SelectedIndex = 0
        DbInventario.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Departamento", "Medida", "Existencia", "Costo " & Mone.ToString, "Valor", "Precio 1 " & Mone.ToString}
            DbInventario.Columns.Add("c" & DbInventario.Columns.Count, t)
        Next
        DbInventario.Columns(1).Width = 260
        For i As Integer = 4 To 7
            DbInventario.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        Listar()
    End Sub

    Private Sub Listar()
        ' Existence is pexiste plus the ten deposit columns. Products with pden equal to 1 are
        ' left out.
        Dim sql As String = "select pcode, pdescribe, pdepartamento, pmedida, pcosto, pventa1, pmoneydif, pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+" &
                            "pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 as existe from productos where pden<>1"
        Dim depto As Integer = 0
        If CmbDepartamento.SelectedIndex > 0 Then depto = CInt(Val(Departamentos.Rows(CmbDepartamento.SelectedIndex - 1)("lcodigo").ToString)) : sql &= " and pdepaid=@d"
        ' HAVING filters on the computed existe alias. It is appended before ORDER BY.
        If ChkExistencia.Checked Then sql &= " having existe>0"
        Dim t As DataTable = ConsultaParam(sql & " order by pdepartamento, pdescribe", "@d", depto)
        DbInventario.Rows.Clear()
        Dim valor As Double = 0
        For Each r As DataRow In t.Rows
            Dim existe As Double = NumeroDe(r("existe"))
            Dim costo As Double = ValorEnMonedaPrincipal(r, "pcosto")
            DbInventario.Rows.Add(r("pcode").ToString, r("pdescribe").ToString, r("pdepartamento").ToString, r("pmedida").ToString,
                                  My_Formati(existe, CShort(DevFormatoUnidadINT(r("pmedida").ToString)), 0), My_Formati(costo, decTot, 1),
                                  My_Formati(costo * existe, decTot, 1), My_Formati(ValorEnMonedaPrincipal(r, "pventa1"), decTot, 1))
            ' The total adds unrounded products, so it can differ from the sum of the displayed
            ' rounded cells.
            valor += costo * existe
        Next
        LblTotales.Text = DbInventario.Rows.Count & " productos.  Valor del inventario " & My_Formati(valor, decTot, 1) & " " & Mone.ToString
    End Sub

    Private Sub BtnListar_Click(sender As Object, e As EventArgs) Handles BtnListar.Click
        Listar()
    End Sub

    Private Function Titulo() As String
        Return "Inventario - " & CmbDepartamento.Text & "  " & Main.lblfecaja.Text
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If DbInventario.Rows.Count = 0 Then Exit Sub
        Dim tabla As DataTable = TablaDeGrid(DbInventario)
        ' A blank row carrying the totals text in its first column ends the printout. The export
        ' does not include it.
        tabla.Rows.Add(tabla.NewRow)
        tabla.Rows(tabla.Rows.Count - 1)(0) = LblTotales.Text
        ImprimirListado(Titulo, tabla)
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ExportarListado(DbInventario, Titulo)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Expinvent_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
