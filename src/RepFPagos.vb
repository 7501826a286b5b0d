''' <summary>
''' Shows the payment support saved with a document: the amount and detail of each payment slot
''' (the slots of the payment screen's scheme), and prints it.
''' </summary>
Public Class RepFPagos
    Private ReadOnly Ranuras() As String = {"Efectivo", "T. Débito", "T. Crédito", "Transferencia / Bancos", "Efectivo en divisas", "Pasarela integrada",
                                            "Saldo a favor", "Documentos", "Retenciones", "Apps", "Bancos en divisas", "Criptomonedas", "Otros", "Otros"}

    ''' <summary>
    ''' False when no slot holds an amount.
    ''' </summary>
    Friend Function PrepararEspacio(ByVal ntitulo As String, ByVal nmontos() As Double, ByVal ndetalles() As String) As Boolean
        If DbPagos.Columns.Count = 0 Then
            DbPagos.Columns.Add("Medio", "Medio") : DbPagos.Columns.Add("Monto", "Monto") : DbPagos.Columns.Add("Detalle", "Detalle")
        End If
        DbPagos.Rows.Clear()
        LblTitulo.Text = ntitulo
        Text = "Soporte de Pago " & ntitulo
        Dim total As Double = 0
        For i As Integer = 0 To nmontos.Length - 1
            If nmontos(i) = 0 Then Continue For
            Dim nombre As String = If(i < Ranuras.Length, Ranuras(i), "Otros")
            Dim det As String = If(ndetalles IsNot Nothing AndAlso i < ndetalles.Length, ndetalles(i), "")
            DbPagos.Rows.Add(nombre, My_Formati(nmontos(i), decTot, 1), det)
            total += nmontos(i)
        Next
        If DbPagos.Rows.Count = 0 Then Return False
        DbPagos.Rows.Add("TOTAL", My_Formati(total, decTot, 1), "")
        Return True
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ImprimirListado(Text, TablaDeGrid(DbPagos))
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
