''' <summary>
''' Report of outflows to suppliers: the applied purchases (lista_compras) and the expenses
''' (lista_gastos) of a period, with what each owes and has paid, in the chosen currency; printed
''' or exported. The menu prepares it with SetDatosIniciales.
''' </summary>
Public Class EgresoGastoExt
    ''' <summary>
    ''' 0 means no supplier is fixed. Listar then matches the supplier name against any part of
    ''' TxtProveedor, so an empty box matches every supplier.
    ''' </summary>
    Private IdProveedor As Integer = 0

    ''' <summary>
    ''' ntodos lists every supplier, else only nidprov (nnombre shown); the period starts and ends
    ''' on nfecha and the amounts go in nmoneda. The rows load when the window shows.
    ''' </summary>
    Friend Sub SetDatosIniciales(ByVal ntodos As Boolean, ByVal nidprov As String, ByVal nnombre As String, ByVal nfecha As String, ByVal nmoneda As String)
        ' A non-numeric nidprov gives 0, which falls back to the name filter.
        IdProveedor = If(ntodos, 0, CInt(Val(nidprov)))
        TxtProveedor.Text = If(ntodos, "", nnombre)
        TxtProveedor.ReadOnly = Not ntodos
        ' Both ends of the period are set to the same date. A value that is not a date leaves the
        ' pickers unchanged.
        If IsDate(nfecha) Then DtDesde.Value = CDate(nfecha) : DtHasta.Value = CDate(nfecha)
        LblMoneda.Text = If(nmoneda = "", Mone.ToString, nmoneda)
    End Sub

    Private Sub EgresoGastoExt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This covers a window opened without SetDatosIniciales, so the amounts are shown in the
        ' main currency.
        If LblMoneda.Text = "" Then LblMoneda.Text = Mone.ToString
        DbEgresos.Columns.Clear()
        ' The nine columns are named c0 to c8 in order. The currency in the total's caption is the
        ' one set when the window loads.
        For Each t As String In {"Fecha", "Tipo", "Control", "Documento", "Proveedor", "Total " & LblMoneda.Text, "Pagado", "Por pagar", "Deuda"}
            DbEgresos.Columns.Add("c" & DbEgresos.Columns.Count, t)
        Next
        DbEgresos.Columns(4).Width = 240
        For i As Integer = 5 To 7
            DbEgresos.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        Listar()
    End Sub

    ''' <summary>
    ''' An amount of the main currency in the report's currency.
    ''' </summary>
    Private Function EnMoneda(ByVal monto As Double) As Double
        ' Amounts in a different currency go through PriceInDifMoneyDownS with that currency's
        ' collection rate.
        If LblMoneda.Text = Mone.ToString Then Return monto
        Return PriceInDifMoneyDownS(monto, DevMonedaValorcambioDeCobroDBL(LblMoneda.Text))
    End Function

    Private Sub Listar()
        ' One parameter array serves both queries. Each query reads @d1, @d2 and either @p or @n.
        Dim pares() As Object = {"@d1", FechaFormatedYMD(DtDesde.Value), "@d2", FechaFormatedYMD(DtHasta.Value), "@p", IdProveedor, "@n", "%" & Trim(TxtProveedor.Text) & "%"}
        Dim filtroC As String = If(IdProveedor > 0, " and buy_idprov=@p", " and buy_provnombre like @n")
        Dim filtroG As String = If(IdProveedor > 0, " and gidprov=@p", " and gprovnombre like @n")
        ' Purchases count only when Buy_conforma is 1, while every expense in the period counts.
        ' Both queries use the same column aliases, so the merge below reads them alike.
        Dim compras As DataTable = ConsultaParam("select buy_fecha as fecha, 'Compra' as tipo, buy_codigo as control, buy_numerof as numero, buy_provnombre as proveedor, " &
                                                 "buy_total as total, Buy_pagado as pagado, buy_otrsaldoajustado as ajustado, buy_define as define, buy_tasacambio as tasa " &
                                                 "from lista_compras where Buy_conforma=1 and buy_fecha between @d1 and @d2" & filtroC, pares)
        Dim gastos As DataTable = ConsultaParam("select gfecha as fecha, 'Gasto' as tipo, gref as control, gnumerof as numero, gprovnombre as proveedor, " &
                                                "gbtotal as total, gpagado as pagado, gotrsaldoajustado as ajustado, gdefine as define, gtasacambio as tasa " &
                                                "from lista_gastos where gfecha between @d1 and @d2" & filtroG, pares)
        ' Both lists in one, in date order, whatever types the two tables give their columns.
        Dim todo As New DataTable
        ' The orden key is the date in YMD form followed by the control number padded to ten
        ' digits, so a text sort orders by date and then by control. For example, control 45
        ' becomes the date followed by "0000000045", and a non-numeric control becomes zeros.
        todo.Columns.Add("fecha", GetType(String)) : todo.Columns.Add("orden", GetType(String))
        For Each c As String In {"tipo", "control", "numero", "proveedor", "total", "pagado", "ajustado", "define", "tasa"}
            todo.Columns.Add(c, GetType(String))
        Next
        For Each t As DataTable In {compras, gastos}
            For Each r As DataRow In t.Rows
                todo.Rows.Add(r("fecha").ToString, FechaFormatedYMD(r("fecha")) & Format(Val(r("control").ToString), "0000000000"), r("tipo").ToString, r("control").ToString,
                              r("numero").ToString, r("proveedor").ToString, r("total").ToString, r("pagado").ToString, r("ajustado").ToString, r("define").ToString, r("tasa").ToString)
            Next
        Next
        DbEgresos.Rows.Clear()
        Dim total As Double = 0, pagado As Double = 0, pendiente As Double = 0
        ' An empty filter keeps every row, sorted by orden.
        For Each r As DataRow In todo.Select("", "orden")
            Dim define As Integer = CInt(Val(r("define").ToString))
            Dim monto As Double = EnMoneda(NumeroDe(r("total")))
            ' Paid and owed are kept in the debt's currency: indexed debts are converted back.
            Dim factor As Double = If(define = 2 And NumeroDe(r("tasa")) > 0, NumeroDe(r("tasa")), 1)
            ' Define 0 counts the whole total as paid, with nothing owed. Otherwise the amount
            ' owed is the adjusted total minus the amount paid, times the rate, and it never goes
            ' below 0. For example, with define 2, a rate of 10, an adjusted total of 50 and 20
            ' paid, 300 goes to EnMoneda.
            Dim pago As Double = If(define = 0, monto, EnMoneda(NumeroDe(r("pagado")) * factor))
            Dim resta As Double = If(define = 0, 0, Math.Max(0, EnMoneda((NumeroDe(r("ajustado")) - NumeroDe(r("pagado"))) * factor)))
            DbEgresos.Rows.Add(FechaFormatedCustomFromYMD(r("fecha")), r("tipo").ToString, r("control").ToString, r("numero").ToString, r("proveedor").ToString,
                               My_Formati(monto, decTot, 1), My_Formati(pago, decTot, 1), My_Formati(resta, decTot, 1), DevolverDeudadefineSTR(CShort(define)))
            ' The footer totals add the converted values shown in each row.
            total += monto : pagado += pago : pendiente += resta
        Next
        LblTotales.Text = DbEgresos.Rows.Count & " documentos.  Total " & My_Formati(total, decTot, 1) & "   Pagado " & My_Formati(pagado, decTot, 1) &
                          "   Por pagar " & My_Formati(pendiente, decTot, 1) & " " & LblMoneda.Text
    End Sub

    Private Sub BtnListar_Click(sender As Object, e As EventArgs) Handles BtnListar.Click
        Listar()
    End Sub

    Private Function Titulo() As String
        ' The title is the window caption plus the period in dd/MM/yyyy form.
        Return Text & " del " & DtDesde.Value.ToString("dd/MM/yyyy") & " al " & DtHasta.Value.ToString("dd/MM/yyyy")
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ' An empty list prints nothing. Only the printed copy gets an extra row carrying the
        ' totals text in its first column, and the export sends the grid without it.
        If DbEgresos.Rows.Count = 0 Then Exit Sub
        Dim tabla As DataTable = TablaDeGrid(DbEgresos)
        tabla.Rows.Add(tabla.NewRow)
        tabla.Rows(tabla.Rows.Count - 1)(0) = LblTotales.Text
        ImprimirListado(Titulo, tabla)
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ExportarListado(DbEgresos, Titulo)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub EgresoGastoExt_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed when it closes, so nothing from this listing carries over to the
        ' next opening.
        Dispose()
    End Sub
End Class
