''' <summary>
''' Manual count of stock: lists the products that left the inventory by sales in the period
''' (the day's movements, Moveproducts), each with what was sold and its stock, for the count
''' taken by hand to be typed beside it and compared with what was sold; printed, exported, or
''' saved in conteomanual for the day's report of manual counts. The menu prepares it with
''' SetDatosIniciales.
''' </summary>
Public Class ContarInventManual
    ''' <summary>
    ''' nmodo 0 (the only mode callers use) lists the products sold; ntitulo is the window's title and nfecha1 to nfecha2 the
    ''' period. The rows load when the window shows.
    ''' </summary>
    Friend Sub SetDatosIniciales(ByVal nmodo As Integer, ByVal ntitulo As String, ByVal nfecha1 As String, ByVal nfecha2 As String)
        Text = ntitulo
        If IsDate(nfecha1) Then DtDesde.Value = CDate(nfecha1)
        If IsDate(nfecha2) Then DtHasta.Value = CDate(nfecha2)
    End Sub

    Private Sub ContarInventManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DbConteo.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Medida", "Vendido", "Existencia", "Conteo", "Diferencia"}
            DbConteo.Columns.Add("c" & DbConteo.Columns.Count, t)
        Next
        DbConteo.Columns(1).Width = 300
        For i As Integer = 0 To 6
            DbConteo.Columns(i).ReadOnly = i <> 5
            If i >= 3 Then DbConteo.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        Listar()
    End Sub

    Private Sub Listar()
        Dim t As DataTable = ConsultaParam("select m.mcode, sum(m.mcantidad) as vendido, p.pdescribe, p.pmedida, p.pexiste+p.pdeposito1+p.pdeposito2+p.pdeposito3+p.pdeposito4+p.pdeposito5+" &
                                           "p.pdeposito6+p.pdeposito7+p.pdeposito8+p.pdeposito9+p.pdeposito10 as existe from Moveproducts m join productos p on p.pcode=m.mcode " &
                                           "where m.mdate between @d1 and @d2 and m.mlink=1 and m.mprser=0 and m.mdescribe like 'Venta%' group by m.mcode, p.pdescribe, p.pmedida, existe order by p.pdescribe",
                                           "@d1", FechaFormatedYMD(DtDesde.Value), "@d2", FechaFormatedYMD(DtHasta.Value))
        DbConteo.Rows.Clear()
        For Each r As DataRow In t.Rows
            Dim formato As Short = CShort(DevFormatoUnidadINT(r("pmedida").ToString))
            DbConteo.Rows.Add(r("mcode").ToString, r("pdescribe").ToString, r("pmedida").ToString, My_Formati(NumeroDe(r("vendido")), formato, 0),
                              My_Formati(NumeroDe(r("existe")), formato, 0), "", "")
        Next
        Contar()
    End Sub

    Private Sub Contar()
        Dim contados As Integer = 0, diferentes As Integer = 0
        For i As Integer = 0 To DbConteo.Rows.Count - 1
            If CStr(If(DbConteo.Item(5, i).Value, "")) = "" Then Continue For
            contados += 1
            Dim dif As Double = NumeroDe(DbConteo.Item(5, i).Value) - NumeroDe(DbConteo.Item(3, i).Value)
            DbConteo.Item(6, i).Value = dif
            If dif <> 0 Then diferentes += 1 : ColorearUnaLinea(DbConteo, i, Color.LightSalmon) Else ColorearUnaLinea(DbConteo, i, Color.LightGreen)
        Next
        LblTotales.Text = DbConteo.Rows.Count & " productos vendidos, " & contados & " contados, " & diferentes & " con diferencias"
    End Sub

    Private Sub DbConteo_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DbConteo.CellEndEdit
        Contar()
    End Sub

    Private Sub BtnListar_Click(sender As Object, e As EventArgs) Handles BtnListar.Click
        Listar()
    End Sub

    Private Function Titulo() As String
        Return Text & " del " & DtDesde.Value.ToString("dd/MM/yyyy") & " al " & DtHasta.Value.ToString("dd/MM/yyyy")
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        DbConteo.EndEdit()
        If DbConteo.Rows.Count > 0 Then ImprimirListado(Titulo, TablaDeGrid(DbConteo))
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        DbConteo.EndEdit()
        ExportarListado(DbConteo, Titulo)
    End Sub

    ''' <summary>
    ''' Keeps the counted products of the last day of the period in conteomanual, replacing that
    ''' day's earlier count of the same product.
    ''' </summary>
    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        DbConteo.EndEdit()
        Dim guardados As Integer = 0
        Dim fecha As String = FechaFormatedYMD(DtHasta.Value)
        For i As Integer = 0 To DbConteo.Rows.Count - 1
            If CStr(If(DbConteo.Item(5, i).Value, "")) = "" Then Continue For
            Dim codigo As String = CStr(DbConteo.Item(0, i).Value)
            EjecutaParam("DELETE FROM conteomanual WHERE cm_fecha=@f AND cm_code=@c", "@f", fecha, "@c", codigo)
            If EjecutaParam("INSERT INTO conteomanual(cm_fecha,cm_code,cm_describe,cm_vendido,cm_contado,cm_usuario,cm_equipo) VALUES(@f,@c,@d,@v,@n,@u,@e)",
                            "@f", fecha, "@c", codigo, "@d", CStr(DbConteo.Item(1, i).Value), "@v", NumeroDe(DbConteo.Item(3, i).Value),
                            "@n", NumeroDe(DbConteo.Item(5, i).Value), "@u", UsuarioEnMemoriaTemporal, "@e", YoSoy) Then guardados += 1
        Next
        If guardados = 0 Then
            MsgBox("¡No hay productos contados para guardar!", MsgBoxStyle.Exclamation, Text)
        Else
            MsgBox("¡Conteo de " & guardados & " productos guardado!", MsgBoxStyle.Information, Text)
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub ContarInventManual_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
