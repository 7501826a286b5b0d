''' <summary>
''' Checks a document or order before delivering goods: finds it in ventas by type and number,
''' says whether it exists and is valid or voided, and lists its lines (docventas).
''' </summary>
Public Class ValidadorDocumentos
    Private Sub ValidadorDocumentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbTipo.Items.Clear()
        CmbTipo.Items.AddRange(New Object() {"FCT", "NTE", "NDB", "NCD", "PEDIDO"})
        CmbTipo.SelectedIndex = 0
        LblResultado.Text = ""
    End Sub

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        Dim nro As String = TxtNumero.Text.Trim
        If nro = "" Then Exit Sub
        Dim t As DataTable
        If CmbTipo.Text = "PEDIDO" Then
            t = ConsultaParam("select fpedid,ftipo,fnumero,fdate,fclienten,fclienterif,ftotal,fcheckpos from ventas where fpedid=@n", "@n", Val(nro))
        Else
            t = ConsultaParam("select fpedid,ftipo,fnumero,fdate,fclienten,fclienterif,ftotal,fcheckpos from ventas where ftipo=@t and fnumero=@n", "@t", CmbTipo.Text, "@n", nro)
        End If
        Db1.Columns.Clear()
        For Each c As String In {"Cantidad", "Código", "Descripción", "Precio"}
            Db1.Columns.Add(c, c)
        Next
        If t.Rows.Count = 0 Then
            LblResultado.ForeColor = Color.Red
            LblResultado.Text = "Documento no encontrado"
            Exit Sub
        End If
        Dim r As DataRow = t.Rows(0)
        If r("fclienten").ToString.ToUpper = "ANULADO" Then
            LblResultado.ForeColor = Color.Red
            LblResultado.Text = r("ftipo").ToString & " " & r("fnumero").ToString & " ANULADO"
        Else
            LblResultado.ForeColor = Color.DarkGreen
            LblResultado.Text = r("ftipo").ToString & " " & r("fnumero").ToString & " VÁLIDO - " & FechaFormatedCustomFromYMD(r("fdate").ToString) &
                                " - " & r("fclienten").ToString & " " & r("fclienterif").ToString & " - " & My_Formati(NumeroDe(r("ftotal")), decTot, 1)
        End If
        Dim lineas As DataTable = ConsultaParam("select dv_qty,dv_code,dv_details,dv_priceunit from docventas where dv_idpedido=@p", "@p", Val(r("fpedid").ToString))
        For Each l As DataRow In lineas.Rows
            Db1.Rows.Add(l("dv_qty").ToString, l("dv_code").ToString, l("dv_details").ToString, My_Formati(NumeroDe(l("dv_priceunit")), decTot, 1))
        Next
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
