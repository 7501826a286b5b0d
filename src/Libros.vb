''' <summary>
''' Tax books of a period: sales book, purchases book and the VAT summary (LibrosFiscales).
''' cmbmoving sets the period, "Mes" the month of date1 and "Rango" from date1 to date2; cmbmodo
''' shows all three books ("Completo") or only the sales or the purchases. The reports window
''' prepares and loads it itself before showing it (Tag "Reporte remoto"); from the main menu it
''' loads the month of the cash date when it opens. Imprimir prints the book on view.
''' </summary>
Public Class Libros

    Private Desde As Date
    Private Hasta As Date

    Private Sub Libros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If cmbmoving.Text = "" Then cmbmoving.Text = "Mes"
        If cmbmodo.Text = "" Then cmbmodo.Text = "Completo"
        If Me.Tag IsNot Nothing AndAlso Me.Tag.ToString = "Reporte remoto" Then Exit Sub
        PreparoCriterio(cmbmoving.Text)
        Mostrardato(cmbmoving.Text)
    End Sub

    ''' <summary>
    ''' Sets the period from nmoving: "Mes" the whole month of date1, "Rango" date1 to date2.
    ''' </summary>
    Friend Sub PreparoCriterio(ByVal nmoving As String)
        If nmoving = "Rango" Then
            Desde = date1.Value.Date
            Hasta = date2.Value.Date
            If Hasta < Desde Then Hasta = Desde
        Else
            Desde = New Date(date1.Value.Year, date1.Value.Month, 1)
            Hasta = Desde.AddMonths(1).AddDays(-1)
        End If
        date2.Enabled = (nmoving = "Rango")
        lblperiodo.Text = "Del " & Format(Desde, "dd/MM/yyyy") & " al " & Format(Hasta, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Reads the books of the prepared period into the grids.
    ''' </summary>
    Friend Sub Mostrardato(ByVal nmoving As String)
        If Desde = Date.MinValue Then PreparoCriterio(nmoving)
        Dim verVentas As Boolean = (cmbmodo.Text <> "Compras")
        Dim verCompras As Boolean = (cmbmodo.Text <> "Ventas")
        Dim ventas As DataTable = If(verVentas, LibroVentasTabla(Desde, Hasta, False), Nothing)
        Dim compras As DataTable = If(verCompras, LibroComprasTabla(Desde, Hasta), Nothing)
        dbventas.DataSource = ventas
        dbcompras.DataSource = compras
        dbresumen.DataSource = If(verVentas And verCompras, ResumenIvaTabla(ventas, compras, Desde, Hasta), Nothing)
        If Not verVentas Then tabs.SelectedTab = tpcompras
        If Not verCompras Then tabs.SelectedTab = tpventas
    End Sub

    Private Sub BtnMostrar_Click(sender As Object, e As EventArgs) Handles BtnMostrar.Click
        PreparoCriterio(cmbmoving.Text)
        Mostrardato(cmbmoving.Text)
    End Sub

    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        date2.Enabled = (cmbmoving.Text = "Rango")
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Dim grid As DataGridView = dbventas
        If tabs.SelectedTab Is tpcompras Then grid = dbcompras
        If tabs.SelectedTab Is tpresumen Then grid = dbresumen
        ImprimirListado(tabs.SelectedTab.Text & " " & lblperiodo.Text, TablaDeGrid(grid))
    End Sub
End Class
