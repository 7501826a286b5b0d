''' <summary>
''' Production: a quantity of a final product is made from its formula (formulasprod). Each
''' component leaves its location into production and is used there (Stock.Set_ProducirINI and
''' Set_ProducirFIN), and the final product enters its location as produced (pinproduce,
''' ptotinproduce) and as an entry, at the cost of the components used, which becomes its cost.
''' </summary>
Public Class Produce
    ''' <summary>
    ''' Finales holds the final products in the same order as CmbFinal, so CmbFinal.SelectedIndex is
    ''' also a row index of this table.
    ''' </summary>
    Private Finales As New DataTable

    Private Sub Produce_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both combos are filled the same way, so either SelectedIndex can go to UbicacionCampo
        ' and to Stock as a location number.
        UbicacionesLlenar(CmbOrigen)
        UbicacionesLlenar(CmbDestino)
        DbComponentes.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Por unidad", "Necesario", "Existencia", "Costo unitario", "Costo"}
            ' The columns are named c0 to c6 by position. Later code reads them by index: 0 code,
            ' 1 description, 3 needed, 4 stock, 5 unit cost.
            DbComponentes.Columns.Add("c" & DbComponentes.Columns.Count, t)
        Next
        DbComponentes.Columns(1).Width = 260
        For i As Integer = 2 To 6
            DbComponentes.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        CargarFinales()
    End Sub

    Private Sub CargarFinales()
        ' Distinct is needed because formulasprod has one row per component. The join leaves out
        ' finals whose product no longer exists. The component grid is cleared because its rows
        ' may no longer match the new list.
        Finales = ConsultaParam("select distinct f.fcodfinal, p.pdescribe, p.pmedida from formulasprod f join productos p on p.pcode=f.fcodfinal order by p.pdescribe")
        CmbFinal.Items.Clear()
        For Each r As DataRow In Finales.Rows
            CmbFinal.Items.Add(r("fcodfinal").ToString & " - " & r("pdescribe").ToString)
        Next
        DbComponentes.Rows.Clear()
        LblCosto.Text = ""
    End Sub

    Private Function CodigoFinal() As String
        ' An empty code means no final is chosen, and Calcular, BtnProducir and BtnFormulas all
        ' treat it that way.
        If CmbFinal.SelectedIndex < 0 Then Return ""
        Return Finales.Rows(CmbFinal.SelectedIndex)("fcodfinal").ToString
    End Function

    ''' <summary>
    ''' Lists the components the quantity takes, with the stock at the origin; lines without
    ''' enough stock are marked. Returns the total cost in the main currency.
    ''' </summary>
    Private Function Calcular() As Double
        DbComponentes.Rows.Clear()
        Dim codigo As String = CodigoFinal()
        ' The grid is cleared before this check, so with no final product it stays empty and
        ' BtnProducir stops at its row-count check.
        If codigo = "" Then Return 0
        LblUnidad.Text = Finales.Rows(CmbFinal.SelectedIndex)("pmedida").ToString
        Dim cantidad As Double = NumeroDe(TxtCantidad.Text)
        Dim total As Double = 0
        Dim t As DataTable = ConsultaParam("select fcodprod, fcantidad from formulasprod where fcodfinal=@c order by fcodprod", "@c", codigo)
        For Each f As DataRow In t.Rows
            Dim p As DataRow = ProductoLeer(f("fcodprod").ToString)
            Dim porUnidad As Double = NumeroDe(f("fcantidad"))
            ' The amount needed is the per-unit quantity times the quantity to produce: 0.25 per
            ' unit for 40 units needs 10.
            Dim necesario As Double = porUnidad * cantidad
            ' A component missing from productos still gets a row, with "NO EXISTE" as its
            ' description and zeros elsewhere. BtnProducir looks for that text and refuses to
            ' produce, and the row adds nothing to the cost.
            If p Is Nothing Then
                DbComponentes.Rows.Add(f("fcodprod").ToString, "NO EXISTE", porUnidad, necesario, 0, 0, 0)
                ColorearUnaLinea(DbComponentes, DbComponentes.Rows.Count - 1, Color.LightSalmon)
                Continue For
            End If
            ' Stock is read from the field of the origin location. The cost goes through
            ' ValorEnMonedaPrincipal, so components kept in other currencies add up in the main
            ' one.
            Dim existe As Double = NumeroDe(p(UbicacionCampo(CmbOrigen.SelectedIndex)))
            Dim unitario As Double = ValorEnMonedaPrincipal(p, "pcosto")
            DbComponentes.Rows.Add(p("pcode").ToString, p("pdescribe").ToString, porUnidad, necesario, existe, My_Formati(unitario, decTot, 0), My_Formati(unitario * necesario, decTot, 0))
            ' A shortage only colours the row here. Whether it stops production is decided in
            ' BtnProducir through VenderSinExiste.
            If necesario > existe Then ColorearUnaLinea(DbComponentes, DbComponentes.Rows.Count - 1, Color.LightSalmon)
            total += unitario * necesario
        Next
        ' The cost per unit is shown only when the quantity is above zero: a total of 300 for 40
        ' units shows 7.5.
        LblCosto.Text = "Costo total " & My_Formati(total, decTot, 1) & " " & Mone.ToString &
                        If(cantidad > 0, "   Costo por unidad " & My_Formati(total / cantidad, decTot, 1), "")
        Return total
    End Function

    Private Sub CmbFinal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbFinal.SelectedIndexChanged
        Calcular()
    End Sub

    Private Sub BtnCalcular_Click(sender As Object, e As EventArgs) Handles BtnCalcular.Click
        Calcular()
    End Sub

    Private Sub CmbOrigen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOrigen.SelectedIndexChanged
        ' Changing the origin recalculates so the stock column follows the new location. Nothing
        ' happens while no final is chosen.
        If CmbFinal.SelectedIndex >= 0 Then Calcular()
    End Sub

    Private Sub BtnProducir_Click(sender As Object, e As EventArgs) Handles BtnProducir.Click
        Dim codigo As String = CodigoFinal()
        Dim cantidad As Double = NumeroDe(TxtCantidad.Text)
        If codigo = "" Or cantidad <= 0 Then Exit Sub
        ' Recalculating just before producing makes the checks below use current stock and the
        ' typed quantity, not whatever was last on screen.
        Dim total As Double = Calcular()
        If DbComponentes.Rows.Count = 0 Then Exit Sub
        For i As Integer = 0 To DbComponentes.Rows.Count - 1
            If CStr(DbComponentes.Item(1, i).Value) = "NO EXISTE" Then
                MsgBox("¡No existe el producto " & DbComponentes.Item(0, i).Value & " de la fórmula!", MsgBoxStyle.Exclamation, Text) : Exit Sub
            End If
            ' With VenderSinExiste set, a shortage does not stop production.
            If NumeroDe(DbComponentes.Item(3, i).Value) > NumeroDe(DbComponentes.Item(4, i).Value) And Not VenderSinExiste Then
                MsgBox("¡No hay existencia suficiente de " & DbComponentes.Item(1, i).Value & " en " & CmbOrigen.Text & "!", MsgBoxStyle.Exclamation, Text) : Exit Sub
            End If
        Next
        ' Every exit up to this confirmation leaves stock and products unchanged.
        If MsgBox("¿Producir " & cantidad & " " & LblUnidad.Text & " de " & CmbFinal.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim stk As New Stock
        Dim detalle As String = "de " & codigo
        Dim usado As Double = 0
        For i As Integer = 0 To DbComponentes.Rows.Count - 1
            Dim comp As String = CStr(DbComponentes.Item(0, i).Value)
            Dim necesario As Double = NumeroDe(DbComponentes.Item(3, i).Value)
            ' The unit cost is read back from the grid text, which Calcular formatted to decTot
            ' decimals. So usado is built from rounded unit costs and can differ slightly from
            ' Calcular's total.
            Dim unitario As Double = NumeroDe(DbComponentes.Item(5, i).Value)
            ' A component that Set_ProducirINI does not accept (any result but 1) is coloured and
            ' skipped. It is not consumed and its cost stays out of usado, but the final product
            ' is still entered for the full quantity.
            If stk.Set_ProducirINI(comp, necesario, CmbOrigen.SelectedIndex) <> 1 Then
                ColorearUnaLinea(DbComponentes, i, Color.LightSalmon) : Continue For
            End If
            ' Set_ProducirFIN runs only after Set_ProducirINI accepted the same component and
            ' quantity. It receives the unit cost and detalle.
            stk.Set_ProducirFIN(comp, necesario, unitario, detalle)
            ColorearUnaLinea(DbComponentes, i, Color.LightGreen)
            usado += unitario * necesario
        Next
        Dim campo As String = UbicacionCampo(CmbDestino.SelectedIndex)
        ' cantidad is above zero by the check at the start. For example, 300 used for 40 units
        ' gives a unit cost of 7.5.
        Dim unidad As Double = usado / cantidad
        ' One update adds the quantity to the destination field, to the entries and to the
        ' produced counters, and adds usado to their totals. The old pcosto moves to pchistoric.
        ' The unit cost, converted at the product's own currency rate, becomes pcostoreal. pcosto
        ' adds the pgastos and pdesc1 percentages: 7.5 with 10 and 0 gives 8.25.
        If EjecutaParam("UPDATE productos SET " & campo & "=" & campo & "+@q, pentradasx=pentradasx+@q, ptotalentradas=ptotalentradas+@t, pinproduce=pinproduce+@q, " &
                        "ptotinproduce=ptotinproduce+@t, pchistoric=pcosto, pcostoreal=@u, pcosto=@u*(1+(pgastos+pdesc1)/100) WHERE pcode=@c",
                        "@q", cantidad, "@t", usado, "@u", PriceInDifMoneyDownS(unidad, TasaMonedaProducto(ProductoLeer(codigo))), "@c", codigo) Then
            ' The daily history records the entry of the final product, with its quantity and the
            ' cost used.
            stk.HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, codigo, "Producción", "PROD", cantidad, usado, 0, 0)
            MsgBox("¡Producidos " & cantidad & " " & LblUnidad.Text & " de " & CmbFinal.Text & " a un costo de " & My_Formati(usado, decTot, 1) & " " & Mone.ToString & "!",
                   MsgBoxStyle.Information, Text)
        Else
            MsgBox("¡No se pudo ingresar el producto final!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub BtnFormulas_Click(sender As Object, e As EventArgs) Handles BtnFormulas.Click
        Dim codigo As String = CodigoFinal()
        ' With a final chosen, the formula window opens already showing that formula; otherwise it
        ' opens empty.
        If codigo <> "" Then Produceformula.GetDataProdMain(codigo)
        Produceformula.ShowDialog()
        ' The list is reloaded because formulas may have been added or deleted, which changes
        ' which finals exist.
        CargarFinales()
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If DbComponentes.Rows.Count = 0 Then Exit Sub
        Dim tabla As DataTable = TablaDeGrid(DbComponentes)
        ' The extra row exists only in the printed table and carries the cost text in its first
        ' column.
        tabla.Rows.Add(tabla.NewRow)
        tabla.Rows(tabla.Rows.Count - 1)(0) = LblCosto.Text
        ImprimirListado("Producción de " & TxtCantidad.Text & " " & LblUnidad.Text & " " & CmbFinal.Text, tabla)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Produce_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close makes the next opening build a new form, whose Load sets up the
        ' combos and grid again.
        Dispose()
    End Sub
End Class
