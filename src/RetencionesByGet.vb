''' <summary>
''' VAT withholdings still to be received from customers: sales documents of a period with VAT
''' withheld (ventas.fretiva) and no received withholding linked to them yet (pivva tipo 1,
''' piempty = the document's fpedid, not void). Registrar recibida records the customer's
''' voucher for the selected document in pivva, and the document leaves the list.
''' </summary>
Public Class RetencionesByGet

    ''' <summary>
    ''' Loading sets a default range of one month ending today and fills the list right away.
    ''' </summary>
    Private Sub RetencionesByGet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        date2.Value = Today
        date1.Value = Today.AddMonths(-1)
        Mostrar()
    End Sub

    Private Sub Mostrar()
        ' Sales marked 'Anulado' in fclienten are also left out. The dates go in as parameters in
        ' year-month-day form.
        Dim t As DataTable = ConsultaParam("SELECT v.fpedid, v.fdate AS Fecha, v.ftipo AS Tipo, v.fnumero AS Numero, v.fclienterif AS RIF," &
                                           " v.fclienten AS Cliente, v.ftotal AS Total, v.fretiva AS Retencion FROM ventas v" &
                                           " WHERE v.fretiva>0 AND v.fdate BETWEEN @f1 AND @f2 AND v.fclienten<>'Anulado'" &
                                           " AND NOT EXISTS (SELECT 1 FROM pivva r WHERE r.pitipo=1 AND r.piempty=v.fpedid AND r.piname<>'ANULADO')" &
                                           " ORDER BY v.fdate, v.fnumero", "@f1", FechaFormatedYMD(date1.Value), "@f2", FechaFormatedYMD(date2.Value))
        db1.DataSource = t
        ' fpedid stays in the bound table because Registrar reads it from the selected row, so
        ' only its grid column is hidden.
        If db1.Columns.Contains("fpedid") Then db1.Columns("fpedid").Visible = False
        Dim total As Double
        ' The total adds up the Retencion column of the listed rows: two rows of 150 and 75 give
        ' 225.
        For Each r As DataRow In t.Rows
            total += NumeroDe(r("Retencion"))
        Next
        lbltotales.Text = t.Rows.Count & " documento(s)   Retenciones por recibir: " & My_Formati(total, decTot, 1)
    End Sub

    Private Sub BtnMostrar_Click(sender As Object, e As EventArgs) Handles BtnMostrar.Click
        Mostrar()
    End Sub

    Private Sub BtnRegistrar_Click(sender As Object, e As EventArgs) Handles BtnRegistrar.Click
        ' Nothing is registered when no row is selected.
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataRowView = CType(db1.CurrentRow.DataBoundItem, DataRowView)
        Dim comprobante As String = InputBox("Número de comprobante de retención del cliente " & r("Cliente").ToString &
                                             " para el documento " & r("Tipo").ToString & " " & r("Numero").ToString, Me.Text)
        ' A blank voucher number cancels without writing anything.
        If Trim(comprobante) = "" Then Exit Sub
        ' The new pivva row takes its date from the main window's cash date rather than Today. It
        ' stores the sale's fpedid in piempty, which is the link the query's NOT EXISTS matches,
        ' so the refresh drops the registered document.
        If EjecutaParam("INSERT INTO pivva (pitipo, pifecha, pirif, piname, pidocumento, picomprobante, pimonto, piempty)" &
                        " VALUES (1, @fecha, @rif, @nombre, @doc, @comp, @monto, @ped)",
                        "@fecha", FechaFormatedYMD(Main.lblfecaja.Text), "@rif", r("RIF").ToString, "@nombre", r("Cliente").ToString,
                        "@doc", r("Numero").ToString, "@comp", Trim(comprobante), "@monto", NumeroDe(r("Retencion")),
                        "@ped", Val(r("fpedid").ToString)) Then
            Mostrar()
        Else
            MsgBox("¡No se pudo registrar la retención!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ' The print title carries the selected date range.
        ImprimirListado(Me.Text & " del " & Format(date1.Value, "dd/MM/yyyy") & " al " & Format(date2.Value, "dd/MM/yyyy"), TablaDeGrid(db1))
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
