''' <summary>
''' Returns and credit notes: lists the invoices of a period (table ventas) and opens the chosen
''' one on Emisiones, where its lines are returned or adjusted into a credit note.
''' </summary>
Public Class Devolucion
    ''' <summary>
    ''' The period defaults to the 30 days before the cash date shown on Main, ending on that date,
    ''' but only when that label holds a valid date. Otherwise the pickers keep their values. The
    ''' click then loads the list right away.
    ''' </summary>
    Private Sub Devolucion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IsDate(Main.lblfecaja.Text) Then
            Date2.Value = CDate(Main.lblfecaja.Text)
            Date1.Value = Date2.Value.AddDays(-30)
        End If
        BtnBuscar.PerformClick()
    End Sub

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        ' Only invoices (type FCT) in the period are listed, and those whose customer name is
        ' "Anulado" are left out. A search text must equal the invoice number or the tax id
        ' exactly, or appear anywhere in the customer name.
        Dim sql As String = "select fpedid,fnumero,fdate,fclienten,fclienterif,ftotal,fcondicion from ventas where ftipo='FCT' and fdate between @f1 and @f2 and fclienten<>'Anulado'"
        Dim buscar As String = TxtBuscar.Text.Trim
        If buscar <> "" Then sql &= " and (fnumero=@b or fclienterif=@b or fclienten like @bl)"
        ' @b and @bl are always passed, even when the search is empty and the query does not use
        ' them. Newest invoices come first, and the time breaks ties within a day.
        Dim t As DataTable = ConsultaParam(sql & " order by fdate desc,fhora desc", "@f1", Format(Date1.Value, "yyyy-MM-dd"), "@f2", Format(Date2.Value, "yyyy-MM-dd"),
                                           "@b", buscar, "@bl", "%" & buscar & "%")
        ' Columns are rebuilt on every search. Column 0 holds the order id, which is hidden but
        ' read when a document is opened.
        Db1.Columns.Clear()
        For Each c As String In {"Pedido", "Factura", "Fecha", "Cliente", "RIF / CI", "Total", "Condición"}
            Db1.Columns.Add(c.Replace(" ", ""), c)
        Next
        Db1.Columns(0).Visible = False
        For Each r As DataRow In t.Rows
            Db1.Rows.Add(r("fpedid").ToString, r("fnumero").ToString, FechaFormatedCustomFromYMD(r("fdate").ToString), r("fclienten").ToString,
                         r("fclienterif").ToString, My_Formati(NumeroDe(r("ftotal")), decTot, 1), r("fcondicion").ToString)
        Next
    End Sub

    Private Sub BtnAbrir_Click(sender As Object, e As EventArgs) Handles BtnAbrir.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer = Db1.CurrentRow.Index
        ' The order id, the invoice number, the type and the date as formatted in column 2 go to
        ' MostrarMyDocumento. Emisiones opens only if that call succeeds, and the list reloads
        ' after it closes, so changes made there show.
        If MostrarMyDocumento(Db1.Item(0, i).Value, Db1.Item(1, i).Value, "FCT", Db1.Item(2, i).Value, True, 1) Then
            Emisiones.ShowDialog()
            BtnBuscar.PerformClick()
        Else
            MsgBox("¡No se pudo abrir el documento!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub Db1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Db1.CellDoubleClick
        ' The row index is -1 for a header click, which is ignored.
        If e.RowIndex >= 0 Then BtnAbrir.PerformClick()
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
