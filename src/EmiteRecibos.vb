''' <summary>
''' Shows a receipt (income COB or outflow ADM) that MostrarReciboHistorico loaded from ventas,
''' with its payment lines from ispagos, and prints it.
''' </summary>
Public Class EmiteRecibos

    ''' <summary>
    ''' Each time the window is shown, the concept label takes its Tag text, or "" when Tag is
    ''' Nothing. The payment grid is then refilled from ispagos for this receipt's internal order
    ''' number and document type, keeping only rows whose sstatuspayme is 0.
    ''' </summary>
    Private Sub EmiteRecibos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lblconcepto.Text = If(lblconcepto.Tag, "").ToString
        ' Columns are built only on the first show. Each column name is its header with the spaces
        ' removed, so "Monto " & Mone gives "Monto" followed by the currency.
        If DbPagos.Columns.Count = 0 Then
            For Each t As String In {"Medio", "Moneda", "Monto", "Monto " & Mone.ToString, "Referencia", "Fecha"}
                DbPagos.Columns.Add(t.Replace(" ", ""), t)
            Next
        End If
        DbPagos.Rows.Clear()
        ' Val turns a non-numeric order label into 0.
        Dim datos As DataTable = ConsultaParam("select sdeta,sdetb,smontoa,smontob,sref,sdatepayme from ispagos where sidped=@p and stipodoc=@t and sstatuspayme=0",
                                               "@p", Val(lblPedidoInterno.Text), "@t", DevTipoDocumentoSoloPagosByte(Lbltiporecibo.Text))
        For Each r As DataRow In datos.Rows
            ' smontob goes to the Monto column and smontoa to the main-currency column, both with
            ' decTot decimals.
            DbPagos.Rows.Add(r("sdeta").ToString, r("sdetb").ToString, My_Formati(NumeroDe(r("smontob")), decTot, 1),
                             My_Formati(NumeroDe(r("smontoa")), decTot, 1), r("sref").ToString, FechaFormatedCustomFromYMD(r("sdatepayme").ToString))
        Next
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Dim t As New DataTable
        t.Columns.Add("Concepto") : t.Columns.Add("Detalle") : t.Columns.Add("Monto")
        t.Rows.Add("Recibo " & Lbltiporecibo.Text, LblNroDoc.Text, "")
        t.Rows.Add("Fecha", LblFechaEmite.Text & " " & LblHora.Text, "")
        t.Rows.Add("Cliente", LblNClientes.Text & " " & LblRifCliente.Text, "")
        t.Rows.Add("Concepto", lblconcepto.Text, "")
        t.Rows.Add("Operador", LblUsuario.Text & " / " & LblEquipo.Text, "")
        t.Rows.Add("", "", "")
        ' Each payment row prints its medium, then currency, amount and reference joined by
        ' spaces, then the main-currency amount (column 3). The date column is left out.
        For i As Integer = 0 To DbPagos.Rows.Count - 1
            t.Rows.Add(DbPagos.Item(0, i).Value, DbPagos.Item(1, i).Value & " " & DbPagos.Item(2, i).Value & " " & DbPagos.Item(4, i).Value, DbPagos.Item(3, i).Value)
        Next
        t.Rows.Add("TOTAL", LblMoneda.Text, LblTotalRecibo.Text)
        ImprimirListado("Recibo " & Lbltiporecibo.Text & " " & LblNroDoc.Text, t)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
