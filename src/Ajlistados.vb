''' <summary>
''' Adjustment through a product listing: the products of a department (or all) with their stock
''' at one location; the counted quantity typed beside each becomes an adjustment of the
''' difference, an entry (Stock.Set_IngresoExistenciasProducts) or an exit
''' (Stock.Set_AutoconsumoProducts), under one adjustment number recorded in trajustes as the
''' adjustments window numbers and records its own.
''' </summary>
Public Class Ajlistados
    Private Departamentos As New DataTable

    Private Sub Ajlistados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Departamentos = ConsultaParam("select lcodigo, llinea from mlinea where ltipolinea=0 order by llinea")
        CmbDepartamento.Items.Clear()
        CmbDepartamento.Items.Add("Todos")
        For Each r As DataRow In Departamentos.Rows
            CmbDepartamento.Items.Add(r("llinea").ToString.ToUpper)
        Next
        CmbDepartamento.SelectedIndex = 0
        UbicacionesLlenar(CmbUbica)
        TxtResponsable.Text = UsuarioEnMemoriaTemporal
        DbAjuste.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Medida", "Existencia", "Conteo", "Diferencia", "Costo " & Mone.ToString}
            DbAjuste.Columns.Add("c" & DbAjuste.Columns.Count, t)
        Next
        DbAjuste.Columns(1).Width = 300
        ' Only column 4 (the count) can be edited. Columns 3 to 6 are numeric and are aligned
        ' right.
        For i As Integer = 0 To 6
            DbAjuste.Columns(i).ReadOnly = i <> 4
            If i >= 3 Then DbAjuste.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    Private Sub Listar()
        ' The location's stock column name is built into the SQL text, so each location reads its
        ' own column from productos.
        Dim campo As String = UbicacionCampo(CmbUbica.SelectedIndex)
        Dim sql As String = "select pcode, pdescribe, pmedida, " & campo & " as existe, pcosto, pmoneydif from productos where pden<>1"
        Dim depto As Integer = 0
        If CmbDepartamento.SelectedIndex > 0 Then depto = CInt(Val(Departamentos.Rows(CmbDepartamento.SelectedIndex - 1)("lcodigo").ToString)) : sql &= " and pdepaid=@d"
        Dim t As DataTable = ConsultaParam(sql & " order by pdescribe", "@d", depto)
        DbAjuste.Rows.Clear()
        For Each r As DataRow In t.Rows
            ' Count and difference start empty, so every product begins uncounted. The cost is
            ' converted to the main currency and formatted with decTot decimals.
            DbAjuste.Rows.Add(r("pcode").ToString, r("pdescribe").ToString, r("pmedida").ToString, NumeroDe(r("existe")), "", "",
                              My_Formati(ValorEnMonedaPrincipal(r, "pcosto"), decTot, 0))
        Next
        Contar()
    End Sub

    Private Sub Contar()
        Dim contados As Integer = 0, diferentes As Integer = 0
        For i As Integer = 0 To DbAjuste.Rows.Count - 1
            ' An empty count clears the difference, so that row is neither counted nor applied.
            If CStr(If(DbAjuste.Item(4, i).Value, "")) = "" Then DbAjuste.Item(5, i).Value = "" : Continue For
            contados += 1
            ' The difference is the count minus the stock. For example, stock 10 counted as 7
            ' gives -3, an exit of 3, and a count of 12 gives +2, an entry of 2.
            Dim dif As Double = NumeroDe(DbAjuste.Item(4, i).Value) - NumeroDe(DbAjuste.Item(3, i).Value)
            DbAjuste.Item(5, i).Value = dif
            If dif <> 0 Then diferentes += 1
        Next
        LblTotales.Text = DbAjuste.Rows.Count & " productos, " & contados & " contados, " & diferentes & " por ajustar"
    End Sub

    Private Sub DbAjuste_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DbAjuste.CellEndEdit
        Contar()
    End Sub

    Private Sub BtnListar_Click(sender As Object, e As EventArgs) Handles BtnListar.Click
        Listar()
    End Sub

    Private Sub BtnAplicar_Click(sender As Object, e As EventArgs) Handles BtnAplicar.Click
        ' Commits the cell still being edited, so the last typed count is included before the
        ' differences are recomputed.
        DbAjuste.EndEdit()
        Contar()
        Dim filas As New List(Of Integer)
        For i As Integer = 0 To DbAjuste.Rows.Count - 1
            ' Only rows with a non-empty, non-zero difference are applied.
            If CStr(If(DbAjuste.Item(5, i).Value, "")) <> "" AndAlso NumeroDe(DbAjuste.Item(5, i).Value) <> 0 Then filas.Add(i)
        Next
        If filas.Count = 0 Then
            MsgBox("¡No hay diferencias que ajustar!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        If MsgBox("¿Ajustar " & filas.Count & " productos en " & CmbUbica.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        ' The number is reserved before any stock moves and is released again if no row succeeds.
        Dim nro As Integer = AumentarNumbers("m"c)
        Dim sitio As String = UbicacionSitio(CmbUbica.SelectedIndex)
        Dim fecha As String = Main.lblfecaja.Text
        Dim hora As String = PrepararFormatoTimeFree(Main.LblHora.Text)
        Dim stk As New Stock
        Dim entradas As Double = 0, salidas As Double = 0, hechos As Integer = 0
        For Each i As Integer In filas
            Dim codigo As String = CStr(DbAjuste.Item(0, i).Value)
            Dim dif As Double = NumeroDe(DbAjuste.Item(5, i).Value)
            Dim costo As Double = NumeroDe(DbAjuste.Item(6, i).Value)
            Dim cantidad As Double = Math.Abs(dif)
            ' The value passed is the unit cost times the quantity. For example, a cost of 2.5 for
            ' 3 units gives 7.5.
            Dim r As Integer = If(dif > 0, stk.Set_IngresoExistenciasProducts(codigo, cantidad, costo * cantidad, sitio, CStr(nro)),
                                           stk.Set_AutoconsumoProducts(codigo, cantidad, costo * cantidad, sitio, CStr(nro)))
            ' A failed row is coloured but not logged and not added to the totals, so the header
            ' can end up partial.
            If r <> 1 Then ColorearUnaLinea(DbAjuste, i, Color.LightSalmon) : Continue For
            ' Direction code 0 is used for an entry and 2 for an exit.
            InformaAlModificarInventario(fecha, If(dif > 0, 0, 2), codigo, CStr(DbAjuste.Item(1, i).Value), cantidad, NumeroDe(DbAjuste.Item(3, i).Value), costo, fecha, hora,
                                         If(dif > 0, "Entrada por Ajuste ", "Salida por Ajuste ") & nro, UsuarioEnMemoriaTemporal, YoSoy, False, 0)
            If dif > 0 Then entradas += cantidad Else salidas += cantidad
            ColorearUnaLinea(DbAjuste, i, Color.LightGreen)
            hechos += 1
        Next
        If hechos = 0 Then
            DisminuirNumbers("m"c)
            MsgBox("¡No se pudo realizar el ajuste!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        ' The header type is "1" when every selected row was applied and "2" when only some were.
        ' Entries and exits are summed quantities, not values.
        Inst_CrearEditarAjusteAuto(nro, fecha, LimpiarINjection(TxtMotivo.Text), "Ajuste por listado " & CmbDepartamento.Text, TxtResponsable.Text, "admin",
                                   If(hechos = filas.Count, "1", "2"), "Ajuste", CmbDepartamento.Text, entradas, salidas, 0, 0, "", YoSoy, "", "", 0)
        MsgBox("¡Ajuste " & nro & " aplicado a " & hechos & " de " & filas.Count & " productos!", MsgBoxStyle.Information, Text)
        ' Reloading shows the stock after the adjustment and clears the typed counts.
        Listar()
    End Sub

    Private Function Titulo() As String
        ' The same title is used for printing and for export.
        Return Text & " - " & CmbDepartamento.Text & " - " & CmbUbica.Text & "  " & Main.lblfecaja.Text
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        DbAjuste.EndEdit()
        If DbAjuste.Rows.Count > 0 Then ImprimirListado(Titulo, TablaDeGrid(DbAjuste))
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        DbAjuste.EndEdit()
        ExportarListado(DbAjuste, Titulo)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Ajlistados_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form's resources are released as soon as it closes.
        Dispose()
    End Sub
End Class
