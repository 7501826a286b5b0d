''' <summary>
''' Purchase recommendations: for the products of a supplier (LblIdProveedor, 0 for every
''' supplier), the average daily sale of the month (psalidasx, the month's exits, over the days
''' gone) times the days until the next delivery (the days between the supplier's visits,
''' LblFrecVisit.Tag, plus its delivery days, Lblfrecdesp.Tag), plus the minimum stock
''' (pagotado), less the present stock, is what to buy. LblAccion 0 lists the products to buy.
''' </summary>
Public Class ComprasAnalist

    Private Sub ComprasAnalist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DbAnalisis.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Medida", "Existencia", "Mínimo", "Vendido en el mes", "Promedio diario", "Sugerido", "Costo " & Mone.ToString, "Total"}
            DbAnalisis.Columns.Add("c" & DbAnalisis.Columns.Count, t)
        Next
        DbAnalisis.Columns(1).Width = 260
        For i As Integer = 3 To 9
            DbAnalisis.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        Calcular()
    End Sub

    Private Function Dias(ByVal l As Label) As Integer
        Return CInt(Val(If(l.Tag, 0).ToString))
    End Function

    Private Sub Calcular()
        Dim hoy As Date = Today
        If IsDate(Main.lblfecaja.Text) Then hoy = CDate(Main.lblfecaja.Text)
        Dim diasMes As Integer = hoy.Day
        Dim horizonte As Integer = Dias(Lblfrecdesp) + Dias(LblFrecVisit)
        Dim sql As String = "select pcode, pdescribe, pmedida, pagotado, psalidasx, pcostoreal, pmoneydif, pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+" &
                            "pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 as existe from productos where pden<>1 and pden<4"
        Dim idprov As Integer = CInt(Val(LblIdProveedor.Text))
        If idprov > 0 Then sql &= " and pproid=@p"
        Dim t As DataTable = ConsultaParam(sql & " order by pdescribe", "@p", idprov)
        DbAnalisis.Rows.Clear()
        Dim total As Double = 0
        For Each r As DataRow In t.Rows
            Dim vendido As Double = NumeroDe(r("psalidasx"))
            Dim promedio As Double = vendido / diasMes
            Dim existe As Double = NumeroDe(r("existe"))
            Dim minimo As Double = NumeroDe(r("pagotado"))
            Dim sugerido As Double = Math.Ceiling(promedio * horizonte + minimo - existe)
            If sugerido <= 0 Then Continue For
            Dim formato As Short = CShort(DevFormatoUnidadINT(r("pmedida").ToString))
            Dim costo As Double = ValorEnMonedaPrincipal(r, "pcostoreal")
            DbAnalisis.Rows.Add(r("pcode").ToString, r("pdescribe").ToString, r("pmedida").ToString, My_Formati(existe, formato, 0), My_Formati(minimo, formato, 0),
                                My_Formati(vendido, formato, 0), My_Formati(promedio, 2, 0), sugerido, My_Formati(costo, decTot, 1), My_Formati(costo * sugerido, decTot, 1))
            If existe <= minimo Then ColorearUnaLinea(DbAnalisis, DbAnalisis.Rows.Count - 1, Color.LightSalmon)
            total += costo * sugerido
        Next
        LblTotales.Text = DbAnalisis.Rows.Count & " productos por comprar para " & horizonte & " días.  Total estimado " & My_Formati(total, decTot, 1) & " " & Mone.ToString
    End Sub

    Private Sub BtnProveedor_Click(sender As Object, e As EventArgs) Handles BtnProveedor.Click
        Dim rif As String = InputBox(IDpais.ToString & " del proveedor (vacío para todos)", Text)
        If Trim(rif) = "" Then
            LblIdProveedor.Text = 0 : Lblnameprovee.Text = "PROVEEDOR NO ESPECIFICO"
        Else
            Dim p As DataRow = ProveedorPorRif(rif)
            If p Is Nothing Then
                MsgBox("¡No existe el proveedor con el " & IDpais.ToString & " " & rif & "!", MsgBoxStyle.Exclamation, Text) : Exit Sub
            End If
            LblIdProveedor.Text = p("sproid").ToString
            Lblnameprovee.Text = p("snombre").ToString.ToUpper
        End If
        Calcular()
    End Sub

    Private Sub BtnFrecuencias_Click(sender As Object, e As EventArgs) Handles BtnFrecuencias.Click
        Dim desp As String = InputBox("Días que tarda el despacho del proveedor", Text, Dias(Lblfrecdesp).ToString)
        If desp = "" Then Exit Sub
        Dim visita As String = InputBox("Días entre visitas del proveedor", Text, Dias(LblFrecVisit).ToString)
        If visita = "" Then Exit Sub
        Lblfrecdesp.Tag = CInt(Math.Max(0, Val(desp))) : Lblfrecdesp.Text = Lblfrecdesp.Tag & " días"
        LblFrecVisit.Tag = CInt(Math.Max(0, Val(visita))) : LblFrecVisit.Text = LblFrecVisit.Tag & " días"
        Calcular()
    End Sub

    Private Sub BtnCalcular_Click(sender As Object, e As EventArgs) Handles BtnCalcular.Click
        Calcular()
    End Sub

    Private Function Titulo() As String
        Return Text & " - " & Lblnameprovee.Text & "  " & Main.lblfecaja.Text
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If DbAnalisis.Rows.Count = 0 Then Exit Sub
        Dim tabla As DataTable = TablaDeGrid(DbAnalisis)
        tabla.Rows.Add(tabla.NewRow)
        tabla.Rows(tabla.Rows.Count - 1)(0) = LblTotales.Text
        ImprimirListado(Titulo, tabla)
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ExportarListado(DbAnalisis, Titulo)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub ComprasAnalist_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
