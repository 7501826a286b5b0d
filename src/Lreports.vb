''' <summary>
''' The report window that the report routines fill (ReportsAll and its callers). Before Show the
''' routine puts the rows in Dbh, the totals in lblp1 to lblp22 and, when a report has detail
''' rows, those in DbDetalle with the key of their Dbh row in column 0; the caller sets the title
''' in lbltitulor, the report code in Label1 and, when there is detail, a Tag above 0 and a hint in
''' lblmor. The window shows them (also a report sent to it while open) and prints, previews or
''' exports the grid.
''' </summary>
Public Class Lreports

    ''' <summary>
    ''' The totals labels in order; the empty ones are not shown.
    ''' </summary>
    Private Function Totales() As Label()
        Return New Label() {lblp1, lblp2, lblp3, lblp4, lblp5, lblp6, lblp7, lblp8, lblp9, lblp10, lblp11, lblp12, lblp13, lblp14, lblp15, lblp16, lblp17, lblp18, lblp19, lblp20, lblp21, lblp22}
    End Function

    Private Sub Lreports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Preparar()
        ' The detail pane opens on a double click only.
        SplitContainer1.Panel2Collapsed = True
        For Each l As Label In Totales()
            AddHandler l.TextChanged, AddressOf Etiqueta_TextChanged
        Next
    End Sub

    ''' <summary>
    ''' A report sent to the window while it is open shows its own title, totals and hint.
    ''' </summary>
    Private Sub Etiqueta_TextChanged(sender As Object, e As EventArgs) Handles lbltitulor.TextChanged, lblmor.TextChanged
        If Me.IsHandleCreated Then Preparar()
    End Sub

    Private Sub Preparar()
        Me.Text = lbltitulor.Text
        For Each l As Label In Totales()
            l.Visible = (l.Text <> "")
        Next
        pnltotales.Visible = Totales().Any(Function(l) l.Text <> "")
        lblmor.Visible = (lblmor.Text <> "")
        tldetalle.Visible = HayDetalle()
    End Sub

    ''' <summary>
    ''' The caller announces detail rows with a hint in lblmor and a Tag above 0.
    ''' </summary>
    Private Function HayDetalle() As Boolean
        Return lblmor.Text <> "" And Val(lblmor.Tag) > 0 And DbDetalle.ColumnCount > 0
    End Function

    Private Function Subtitulo() As String
        Return String.Join("   ", Totales().Where(Function(l) l.Text <> "").Select(Function(l) l.Text).ToArray())
    End Function

    Private Sub tlimprimir_Click(sender As Object, e As EventArgs) Handles tlimprimir.Click
        ImprimirGrillaReporte(Dbh, lbltitulor.Text, Subtitulo(), True)
    End Sub

    Private Sub tlvista_Click(sender As Object, e As EventArgs) Handles tlvista.Click
        ImprimirGrillaReporte(Dbh, lbltitulor.Text, Subtitulo(), False)
    End Sub

    Private Sub tlexportar_Click(sender As Object, e As EventArgs) Handles tlexportar.Click
        ExportarGrillaReporte(Dbh, lbltitulor.Text, Subtitulo())
    End Sub

    Private Sub tldetalle_Click(sender As Object, e As EventArgs) Handles tldetalle.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With a detail hint (lblmor.Tag above 0), a double click shows the DbDetalle rows whose
    ''' column 0 holds the same value as column 0 of the clicked row.
    ''' </summary>
    Private Sub Dbh_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dbh.CellDoubleClick
        If e.RowIndex < 0 Or Not HayDetalle() Then Exit Sub
        Dim clave As String = Convert.ToString(Dbh.Item(0, e.RowIndex).Value).Trim
        Dim hay As Integer = 0
        Dim tabla As DataTable = TryCast(DbDetalle.DataSource, DataTable)
        If tabla IsNot Nothing Then
            ' Bound rows are filtered through the table's view.
            Dim campo As String = DbDetalle.Columns(0).DataPropertyName
            tabla.DefaultView.RowFilter = "Convert([" & campo & "], 'System.String') = '" & clave.Replace("'", "''") & "'"
            hay = tabla.DefaultView.Count
        Else
            DbDetalle.CurrentCell = Nothing
            For Each r As DataGridViewRow In DbDetalle.Rows
                If r.IsNewRow Then Continue For
                Dim igual As Boolean = (Convert.ToString(r.Cells(0).Value).Trim = clave)
                r.Visible = igual
                If igual Then hay += 1
            Next
        End If
        lbldetalle.Text = "Detalle de " & clave & ": " & hay & " registro(s)"
        SplitContainer1.Panel2Collapsed = False
    End Sub
End Class
