''' <summary>
''' Price checker for customers: a code or part of a description shows the product and its
''' price with tax in the main currency (table productos).
''' </summary>
Public Class PriceConsulter
    Private Sub TxtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBuscar.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        e.Handled = True
        Dim buscar As String = TxtBuscar.Text.Trim
        If buscar = "" Then Exit Sub
        Dim t As DataTable = ConsultaParam("select pcode,pdescribe,pventa1,piva,pexiste,pmoneydif,ptasac from productos where pcode=@c or pdescribe like @d order by pdescribe limit 50",
                                           "@c", buscar, "@d", "%" & buscar & "%")
        Db1.Columns.Clear()
        Db1.Columns.Add("c0", "Código") : Db1.Columns.Add("c1", "Descripción") : Db1.Columns.Add("c2", "Precio " & Mone.ToString)
        Db1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        LblDescribe.Text = "" : LblPrecio.Text = ""
        For Each r As DataRow In t.Rows
            ' A price kept in another currency is shown in the main one, at the product's own rate
            ' where those are used; the tax is added unless the prices already include it.
            Dim tasa As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(r("pmoneydif").ToString)))
            If SiTasaCambioxprod And NumeroDe(r("ptasac")) > 0 Then tasa = NumeroDe(r("ptasac"))
            Dim precio As Double = PriceInDifMoneyUPS(NumeroDe(r("pventa1")), tasa)
            If Not YesIva Then precio += precio * DevTaxNowValorDbl(DevTaxNameSTR(Val(r("piva").ToString))) / 100
            Db1.Rows.Add(r("pcode").ToString, r("pdescribe").ToString, My_Formati(precio, decTot, 1))
        Next
        If t.Rows.Count = 0 Then
            LblDescribe.Text = "Producto no encontrado"
        Else
            Mostrar(0)
        End If
        TxtBuscar.SelectAll()
    End Sub

    Private Sub Mostrar(ByVal fila As Integer)
        LblDescribe.Text = Db1.Item(1, fila).Value
        LblPrecio.Text = Mone.ToString & " " & Db1.Item(2, fila).Value
    End Sub

    Private Sub Db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Db1.CellClick
        If e.RowIndex >= 0 Then Mostrar(e.RowIndex)
    End Sub
End Class
