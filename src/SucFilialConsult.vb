Imports MySql.Data.MySqlClient

''' <summary>
''' Stock and prices of one product in each branch (table sucursal, the server of each in
''' suc_ip, on a database of the same name as this one). The product search sets the product
''' (LblProductoConsulta, its code in Tag), its stock filter (LblFiltro), which leaves out the
''' branches that do not meet it, and the currency of the prices (LblMoneda).
''' </summary>
Public Class SucFilialConsult

    Private Sub SucFilialConsult_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DbSucursales.Columns.Clear()
        For Each t As String In {"Sucursal", "Existencia local", "Depósitos", "Total", "Comprometido", "Precio 1 " & LblMoneda.Text, "Precio 2 " & LblMoneda.Text, "Estado"}
            DbSucursales.Columns.Add("c" & DbSucursales.Columns.Count, t)
        Next
        DbSucursales.Columns(0).Width = 160
        DbSucursales.Columns(7).Width = 200
        Cursor = Cursors.WaitCursor
        Dim codigo As String = CStr(If(LblProductoConsulta.Tag, ""))
        Dim sucursales As DataTable = ConsultaParam("select suc_nombre, suc_ip from sucursal where suc_anun=0 order by suc_nombre")
        For Each s As DataRow In sucursales.Rows
            Dim t As New DataTable
            Try
                Using cn As New MySqlConnection(CadenaConexion(s("suc_ip").ToString, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                    cn.Open()
                    Using cmd As New MySqlCommand("select * from productos where pcode=@c", cn)
                        cmd.Parameters.AddWithValue("@c", codigo)
                        Using da As New MySqlDataAdapter(cmd)
                            da.Fill(t)
                        End Using
                    End Using
                End Using
            Catch ex As Exception
                DbSucursales.Rows.Add(s("suc_nombre").ToString, "", "", "", "", "", "", "Sin conexión")
                Continue For
            End Try
            If t.Rows.Count = 0 Then
                If LblFiltro.Text = "No Filtrar" Then DbSucursales.Rows.Add(s("suc_nombre").ToString, "", "", "", "", "", "", "No existe el producto")
                Continue For
            End If
            Dim p As DataRow = t.Rows(0)
            Dim local As Double = NumeroDe(p("pexiste"))
            Dim total As Double = ExistenciaTotal(p)
            Dim comprometido As Double = NumeroDe(p("pcomprometido"))
            If LblFiltro.Text = "Solo Existencia" And total <= 0 Then Continue For
            If LblFiltro.Text = "Solo Agotados" And total > NumeroDe(p("pagotado")) Then Continue For
            If LblFiltro.Text = "Solo Comprometidos" And comprometido <= 0 Then Continue For
            DbSucursales.Rows.Add(s("suc_nombre").ToString, local, total - local, total, comprometido,
                                  My_Formati(PrecioEnMoneda(p, "pventa1"), decTot, 1), My_Formati(PrecioEnMoneda(p, "pventa2"), decTot, 1), "")
        Next
        If sucursales.Rows.Count = 0 Then DbSucursales.Rows.Add("", "", "", "", "", "", "", "No hay sucursales activas")
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A price of the branch's product in the currency of LblMoneda, as the product search shows
    ''' its own prices.
    ''' </summary>
    Private Function PrecioEnMoneda(ByVal p As DataRow, ByVal campo As String) As Double
        Dim precio As Double = ValorEnMonedaPrincipal(p, campo)
        If LblMoneda.Text <> Mone.ToString Then precio = PriceInDifMoneyDownS(precio, DevMonedaValorcambioDeCobroDBL(LblMoneda.Text))
        Return precio
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If DbSucursales.Rows.Count > 0 Then ImprimirListado(Text & ": " & LblProductoConsulta.Text, TablaDeGrid(DbSucursales))
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub SucFilialConsult_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
