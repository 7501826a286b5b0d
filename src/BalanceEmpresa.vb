''' <summary>
''' Administrative balance of the company: what customers owe, what is owed to suppliers, the
''' stock at cost, the month's sales and the day's cash movements, each in Mone (Monto Valor A)
''' and in the first other currency at its internal rate (Monto Valor B), with the totals in lbla
''' and lblb. Amounts kept in other currencies are summed as they are, as the day report notes.
''' </summary>
Public Class BalanceEmpresa

    Private Function Suma(ByVal sql As String, ParamArray parametros() As Object) As Double
        Dim t As DataTable = ConsultaTabla(sql, parametros)
        If t Is Nothing OrElse t.Rows.Count = 0 OrElse IsDBNull(t.Rows(0)(0)) Then Return 0
        Return Val(t.Rows(0)(0).ToString)
    End Function

    Private Sub Renglon(ByVal descripcion As String, ByVal valorA As Double, ByRef totalA As Double, ByRef totalB As Double)
        Dim valorB As Double = LTmonedaCH(Vmonexa1, valorA, Monex1.ToString)
        db1.Rows.Add(descripcion, My_Formati(valorA, decTot, 1), If(Vmonexa1 > 0, My_Formati(valorB, decTot, 1), ""))
        totalA += valorA
        totalB += valorB
    End Sub

    ''' <summary>
    ''' Reads the balance again into db1, lbla and lblb.
    ''' </summary>
    Friend Sub preparartodo()
        db1.Rows.Clear()
        Dim totalA, totalB As Double
        Dim dia As Date = CDate(Main.lblfecaja.Text)
        Dim inicioMes As String = FechaFormatedYMD(New Date(dia.Year, dia.Month, 1))
        Dim hoy As String = FechaFormatedYMD(dia)
        Renglon("Cuentas por cobrar a clientes", Suma("select sum(ltotaldeuda-ltotalpagado) from deudacustomerlist where ltotaldeuda>ltotalpagado"), totalA, totalB)
        Renglon("Cuentas por pagar a proveedores", -Suma("select sum(ltotaldeuda-ltotalpagado) from deudasupplierlist where ltotaldeuda>ltotalpagado"), totalA, totalB)
        Renglon("Inventario de productos al costo", Suma("select sum(pcosto*(pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10)) from productos where pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10>0"), totalA, totalB)
        Dim ventas As Double = Suma("select sum(ftotal) from ventas where ftipo='FCT' and fdate between @d1 and @d2", "@d1", inicioMes, "@d2", hoy) - Suma("select sum(ftotal) from ventas where ftipo='NCD' and fdate between @d1 and @d2", "@d1", inicioMes, "@d2", hoy)
        db1.Rows.Add("Ventas netas del mes (informativo)", My_Formati(ventas, decTot, 1), If(Vmonexa1 > 0, My_Formati(LTmonedaCH(Vmonexa1, ventas, Monex1.ToString), decTot, 1), ""))
        Renglon("Ingresos de caja del día", Suma("select sum(smontoa) from ispagos where sidped<>0 and sdebehaber=0 and sdatepayme=@d", "@d", hoy), totalA, totalB)
        Renglon("Egresos de caja del día", -Suma("select sum(smontoa) from ispagos where sidped<>0 and sdebehaber=1 and sdatepayme=@d", "@d", hoy), totalA, totalB)
        lbla.Text = My_Formati(totalA, decTot, 1)
        lblb.Text = If(Vmonexa1 > 0, My_Formati(totalB, decTot, 1), "")
        lbltitulo.Text = "Balance Administrativo al " & Main.lblfecaja.Text
    End Sub

    Private Sub BalanceEmpresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        db1.Columns(1).HeaderText = "Monto Valor A (" & Mone.ToString & ")"
        db1.Columns(2).HeaderText = "Monto Valor B (" & Monex1.ToString & ")"
        If db1.RowCount = 0 Then preparartodo()
    End Sub

    Private Sub tlactualizar_Click(sender As Object, e As EventArgs) Handles tlactualizar.Click
        preparartodo()
    End Sub

    Private Sub tlimprimir_Click(sender As Object, e As EventArgs) Handles tlimprimir.Click
        ImprimirGrillaReporte(db1, lbltitulo.Text, "Total General " & Mone.ToString & ": " & lbla.Text, True)
    End Sub

    Private Sub tlvista_Click(sender As Object, e As EventArgs) Handles tlvista.Click
        ImprimirGrillaReporte(db1, lbltitulo.Text, "Total General " & Mone.ToString & ": " & lbla.Text, False)
    End Sub

    Private Sub tlexportar_Click(sender As Object, e As EventArgs) Handles tlexportar.Click
        ExportarGrillaReporte(db1, lbltitulo.Text, "Total General;" & lbla.Text & ";" & lblb.Text)
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub
End Class
