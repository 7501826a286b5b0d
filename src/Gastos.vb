''' <summary>
''' Purchases of expenses and services, which do not touch the inventory (table lista_gastos):
''' lists those of a period and records new ones under the control number purchases and expenses
''' share (gref), with the supplier's debt when the expense generates one; an expense without
''' payments can be deleted with its debt (permission 33).
''' </summary>
Public Class Gastos
    ''' <summary>
    ''' The rows of the last Listar, in grid order. BtnEliminar finds the chosen expense by grid row
    ''' index, so row i of the grid must stay row i of Lista.
    ''' </summary>
    Private Lista As New DataTable

    Private Sub Gastos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combos are filled before Nuevo sets their texts.
        TiposCompraGastosLlenar(CmbTipoDoc, CmbDeuda)
        Dev_Tax_ListAdd(CmbImpuesto)
        DbGastos.Columns.Clear()
        For Each t As String In {"Control", "Fecha", "Vence", "Número", "Proveedor", "Concepto", "Total " & Mone.ToString, "Deuda", "Pagado", "Tipo de deuda"}
            DbGastos.Columns.Add("c" & DbGastos.Columns.Count, t)
        Next
        DbGastos.Columns(5).Width = 220
        For i As Integer = 6 To 8
            DbGastos.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' The period runs from the first of the working date's month to the working date; for
        ' example, the 15th gives the 1st to the 15th. If lblfecaja is not a date, the pickers
        ' keep their values.
        If IsDate(Main.lblfecaja.Text) Then
            DtHasta.Value = CDate(Main.lblfecaja.Text)
            DtDesde.Value = New Date(DtHasta.Value.Year, DtHasta.Value.Month, 1)
        End If
        Nuevo()
        Listar()
    End Sub

    Private Sub Nuevo()
        TxtRif.Text = "" : TxtProveedor.Text = "" : LblIdProv.Text = "0"
        TxtNumero.Text = "" : TxtConcepto.Text = "" : TxtBase.Text = "0" : TxtTasa.Text = "0"
        CmbTipoDoc.Text = TipoDocCompraGastosSTR(0)
        CmbDeuda.Text = DevolverDeudadefineSTR(1)
        ' Index 1 is the second entry that Dev_Tax_ListAdd put in the list, so the list needs at
        ' least two items.
        CmbImpuesto.SelectedIndex = 1
        If IsDate(Main.lblfecaja.Text) Then DtFecha.Value = CDate(Main.lblfecaja.Text) : DtVence.Value = DtFecha.Value
        CalcularTotal()
    End Sub

    Private Function Impuesto() As Double
        ' Tax is the base times the rate percent; for example, base 100 at rate 16 gives 16, and
        ' CalcularTotal shows 116.
        Return NumeroDe(TxtBase.Text) * DevTaxNowValorDbl(CmbImpuesto.Text) / 100
    End Function

    Private Sub CalcularTotal()
        LblTotal.Text = "Total " & My_Formati(NumeroDe(TxtBase.Text) + Impuesto(), decTot, 1) & " " & Mone.ToString
    End Sub

    ''' <summary>
    ''' This handles both the base text and the tax combo, so the total follows either change.
    ''' </summary>
    Private Sub TxtBase_TextChanged(sender As Object, e As EventArgs) Handles TxtBase.TextChanged, CmbImpuesto.SelectedIndexChanged
        CalcularTotal()
    End Sub

    Private Sub Listar()
        ' Both dates are inclusive, and rows come in date order, then control order.
        Lista = ConsultaParam("select * from lista_gastos where gfecha between @d1 and @d2 order by gfecha, gref",
                              "@d1", FechaFormatedYMD(DtDesde.Value), "@d2", FechaFormatedYMD(DtHasta.Value))
        DbGastos.Rows.Clear()
        Dim total As Double = 0, pendiente As Double = 0
        For Each r As DataRow In Lista.Rows
            ' The value is read through Val, so an empty gdefine counts as 0 (no debt).
            Dim define As Integer = CInt(Val(r("gdefine").ToString))
            DbGastos.Rows.Add(r("gref").ToString, FechaFormatedCustomFromYMD(r("gfecha")), FechaFormatedCustomFromYMD(r("gfechavence")), r("gnumerof").ToString,
                              r("gprovnombre").ToString, r("gdescribe").ToString, My_Formati(NumeroDe(r("gbtotal")), decTot, 1),
                              My_Formati(NumeroDe(r("gotrsaldoajustado")), decTot, 1), My_Formati(NumeroDe(r("gpagado")), decTot, 1), DevolverDeudadefineSTR(CShort(define)))
            total += NumeroDe(r("gbtotal"))
            ' Only expenses with a debt count. Each adds its debt minus what was paid, never below
            ' zero: debt 100 with 30 paid adds 70, and with 120 paid adds 0.
            If define > 0 Then pendiente += Math.Max(0, NumeroDe(r("gotrsaldoajustado")) - NumeroDe(r("gpagado")))
        Next
        LblTotales.Text = Lista.Rows.Count & " gastos.  Total " & My_Formati(total, decTot, 1) & " " & Mone.ToString & "   Por pagar " & My_Formati(pendiente, decTot, 1)
    End Sub

    Private Sub BtnListar_Click(sender As Object, e As EventArgs) Handles BtnListar.Click
        Listar()
    End Sub

    Private Sub TxtRif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRif.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        e.Handled = True
        ' ProveedorMostrar fills LblIdProv, which saving requires to be nonzero.
        If ProveedorMostrar(TxtRif, TxtProveedor, LblIdProv, Text) Then TxtNumero.Focus()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If Val(LblIdProv.Text) = 0 Then MsgBox("¡Indique el proveedor!", MsgBoxStyle.Exclamation, Text) : TxtRif.Focus() : Exit Sub
        If Trim(TxtNumero.Text) = "" Then MsgBox("¡Indique el número del documento!", MsgBoxStyle.Exclamation, Text) : TxtNumero.Focus() : Exit Sub
        Dim base As Double = NumeroDe(TxtBase.Text)
        If base <= 0 Then TxtBase.Focus() : Exit Sub
        Dim define As Integer = DevolverDeudadefineINT(CmbDeuda.Text)
        Dim tasa As Double = NumeroDe(TxtTasa.Text)
        ' With define 2 the debt is the total divided by the rate, so the rate must be above zero.
        If define = 2 And tasa <= 0 Then MsgBox("¡Indique la tasa de cambio de la deuda!", MsgBoxStyle.Exclamation, Text) : TxtTasa.Focus() : Exit Sub
        Dim idprov As Integer = CInt(Val(LblIdProv.Text))
        ' The duplicate check is per supplier, so the same document number for another supplier is
        ' allowed.
        If ConsultaParam("select gref from lista_gastos where gnumerof=@n and gidprov=@p", "@n", Trim(TxtNumero.Text), "@p", idprov).Rows.Count > 0 Then
            MsgBox("¡Ya está registrado el documento " & TxtNumero.Text & " de este proveedor!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        ' The total and tax go through My_Formati with decTot and are read back with CDbl, so the
        ' stored amounts match the display.
        Dim total As Double = CDbl(My_Formati(base + Impuesto(), decTot, 0))
        ' With define 2 the debt is total / rate; for example, total 116 at rate 4 gives 29.
        ' Otherwise the debt equals the total.
        Dim deuda As Double = If(define = 2, CDbl(My_Formati(total / tasa, decTot, 0)), total)
        ' The control number comes from the sequence that purchases share and is taken just before
        ' the insert.
        Dim ref As Integer = SiguienteControlCompras()
        Dim tipodoc As Integer = TipoDocCompraGastosINT(CmbTipoDoc.Text)
        ' An expense without debt (define 0) is stored as fully paid, with gpagado equal to the
        ' debt; otherwise gpagado is 0. If the insert fails, no debt is created.
        If Not EjecutaParam("INSERT INTO lista_gastos(gref,gfecha,gfechavence,gnumerof,gidprov,gprovnombre,gdescribe,gdoc,gbase,giva,gbtotal,gdefine,gtasacambio,gotrsaldoajustado,gpagado) " &
                            "VALUES(@r,@f,@v,@n,@p,@pn,@d,@doc,@b,@i,@t,@def,@tasa,@aj,@pag)",
                            "@r", ref, "@f", FechaFormatedYMD(DtFecha.Value), "@v", FechaFormatedYMD(DtVence.Value), "@n", Trim(TxtNumero.Text), "@p", idprov,
                            "@pn", Strings.Left(TxtProveedor.Text, 70), "@d", Trim(TxtConcepto.Text), "@doc", tipodoc, "@b", base, "@i", CDbl(My_Formati(Impuesto(), decTot, 0)),
                            "@t", total, "@def", define, "@tasa", tasa, "@aj", deuda, "@pag", If(define = 0, deuda, 0)) Then Exit Sub
        ' The supplier's debt exists only when define is above 0. It carries the control number as
        ' the document reference, dates as dd/MM/yyyy, and a flag of 1 only for define 2.
        If define > 0 Then
            Inst_CrearEditarDeudaSupplierxDocs(0, CByte(define), idprov, ref, CByte(tipodoc), Trim(TxtNumero.Text), DtFecha.Value.ToString("dd/MM/yyyy"),
                                               DtVence.Value.ToString("dd/MM/yyyy"), CByte(If(define = 2, 1, 0)), deuda, 0, tasa, 0, ref, "", 0, UsuarioEnMemoriaTemporal, 0,
                                               "Gasto " & Trim(TxtNumero.Text))
        End If
        MsgBox("¡Gasto registrado con el control " & ref & "!", MsgBoxStyle.Information, Text)
        Nuevo()
        ' The new expense appears in the grid only if its date falls inside the listed period.
        Listar()
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If DbGastos.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataRow = Lista.Rows(DbGastos.CurrentRow.Index)
        Dim ref As Integer = CInt(Val(r("gref").ToString))
        ' An expense with debt and payments is refused. One without debt is allowed even though
        ' its gpagado equals its total.
        If Val(r("gdefine").ToString) > 0 AndAlso NumeroDe(r("gpagado")) > 0 Then
            MsgBox("¡El gasto " & ref & " tiene pagos registrados!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        If MsgBox("¿Eliminar el gasto " & ref & " (" & r("gnumerof").ToString & ")?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Seguro returns its answer in HRespA.
        Seguro(33, "Eliminar Gasto " & ref)
        If HRespA = False Then Exit Sub
        If EjecutaParam("DELETE FROM lista_gastos WHERE gref=@r", "@r", ref) Then
            ' The debt is looked up only after the row is deleted. The first element is taken as
            ' the debt id and deleted only when it is above zero.
            Dim deuda() As Integer = DevIDCreditoSupplierAndMoneda(CInt(Val(r("gidprov").ToString)), ref)
            If deuda(0) > 0 Then BorraDeudaSupplier(deuda(0))
            Listar()
        End If
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        Nuevo()
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ' The printed title carries the listed period.
        If DbGastos.Rows.Count > 0 Then ImprimirListado(Text & " del " & DtDesde.Value.ToString("dd/MM/yyyy") & " al " & DtHasta.Value.ToString("dd/MM/yyyy"), TablaDeGrid(DbGastos))
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ' Unlike printing, export has no empty-grid check.
        ExportarListado(DbGastos, Text)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Gastos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
