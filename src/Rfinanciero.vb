''' <summary>
''' Financial report: every payment and collection of ispagos in a date range (Dbcaja) and their
''' totals per payment method (DbTotalMedios), in the method's currency and in Mone. Dbcaja keeps
''' its column order (1 method, 2 currency, 3 amount, 9 amount in Mone, 20 reference), which the
''' HTML day report reads.
''' </summary>
Public Class Rfinanciero
    Private Titulo As String = "Reporte Financiero"

    ''' <summary>
    ''' Loads the report. Empty user or workstation and zero ids mean all; fecha1 and fecha2 are
    ''' dates as text (dd/MM/yyyy). With soloEgresos only the outgoing movements are listed. With
    ''' sinMensajes (the HTML day report) nothing is shown when there is no data.
    ''' </summary>
    Friend Sub SetDatosIniciales(ByVal nusuario As String, ByVal nequipo As String, ByVal fecha1 As String, ByVal fecha2 As String, ByVal ntitulo As String, ByVal idmedio As Integer, ByVal idmoneda As Integer, ByVal tipodoc As Integer, ByVal soloEgresos As Boolean, ByVal sinMensajes As Boolean)
        Titulo = ntitulo
        Me.Text = ntitulo
        lbltitulo.Text = ntitulo & " del " & fecha1 & " al " & fecha2
        Dim sql As String = "select * from ispagos where sidped<>0 and sdatepayme between @d1 and @d2"
        Dim p As New List(Of Object) From {"@d1", FechaFormatedYMD(fecha1), "@d2", FechaFormatedYMD(fecha2)}
        If nusuario <> "" Then sql &= " and suser=@u" : p.AddRange(New Object() {"@u", nusuario})
        If nequipo <> "" Then sql &= " and sidequipo=@e" : p.AddRange(New Object() {"@e", Val(nequipo)})
        If idmedio > 0 Then sql &= " and sidvinccpay=@m" : p.AddRange(New Object() {"@m", idmedio})
        If idmoneda > 0 Then sql &= " and smoneda=@o" : p.AddRange(New Object() {"@o", idmoneda})
        If tipodoc > 0 Then sql &= " and stipodoc=@t" : p.AddRange(New Object() {"@t", tipodoc})
        If soloEgresos Then sql &= " and sdebehaber=1"
        sql &= " order by sdatepayme, stime_reg"
        Dim t As DataTable = ConsultaTabla(sql, p.ToArray())
        Dbcaja.Rows.Clear()
        DbTotalMedios.Rows.Clear()
        If t Is Nothing Then Exit Sub
        ' Totals per method and currency: id, name, total in the method, total in Mone.
        Dim totales As New Dictionary(Of String, Object())
        Dim totalMone As Double = 0
        For Each r As DataRow In t.Rows
            ' A debe/haber flag marks money going out, shown with a minus as the payment screens do.
            Dim signo As Double = If(CBool(Val(r("sdebehaber").ToString)), -1, 1)
            Dim montoMedio As Double = signo * NumeroDe(r("smontob"))
            Dim montoMone As Double = signo * NumeroDe(r("smontoa"))
            Dim moneda As String = DevMonedaSTR(Val(r("smoneda").ToString))
            Dim medio As String = r("sdeta").ToString
            Dbcaja.Rows.Add(r("sidpayme").ToString, medio, moneda, My_Formati(montoMedio, decTot, 1), My_Formati(NumeroDe(r("stcambio")), decTot, 1),
                            FechaFormatedCustomFromYMD(r("sdatepayme")), r("stime_reg").ToString, r("stipodoc").ToString, r("sidped").ToString, My_Formati(montoMone, decTot, 1),
                            DevCategoriaMedioPagoSTR(Val(r("stipopago").ToString)), r("sidvinccpay").ToString, r("sidbank").ToString, r("sidbankget").ToString,
                            r("sphone").ToString, r("scontar").ToString, r("suser").ToString, r("sidequipo").ToString, If(signo < 0, "Egreso", "Ingreso"), r("sdetb").ToString, r("sref").ToString)
            Dim clave As String = medio & "|" & moneda
            If Not totales.ContainsKey(clave) Then totales(clave) = New Object() {r("sidvinccpay").ToString, medio & " (" & moneda & ")", 0.0, 0.0}
            totales(clave)(2) += montoMedio
            totales(clave)(3) += montoMone
            totalMone += montoMone
        Next
        For Each v As Object() In totales.Values
            DbTotalMedios.Rows.Add(v(0), v(1), My_Formati(v(2), decTot, 1), My_Formati(v(3), decTot, 1))
        Next
        lbltotal.Text = "Total " & Mone.ToString & ": " & My_Formati(totalMone, decTot, 1) & "   Movimientos: " & Dbcaja.RowCount
        If Dbcaja.RowCount = 0 And Not sinMensajes Then MsgBox("¡No hay movimientos en el rango seleccionado!", MsgBoxStyle.Information, Titulo)
    End Sub

    Private Sub tlimprimir_Click(sender As Object, e As EventArgs) Handles tlimprimir.Click
        ImprimirGrillaReporte(GrillaActiva(), lbltitulo.Text, lbltotal.Text, True)
    End Sub

    Private Sub tlvista_Click(sender As Object, e As EventArgs) Handles tlvista.Click
        ImprimirGrillaReporte(GrillaActiva(), lbltitulo.Text, lbltotal.Text, False)
    End Sub

    Private Sub tlexportar_Click(sender As Object, e As EventArgs) Handles tlexportar.Click
        ExportarGrillaReporte(GrillaActiva(), lbltitulo.Text, lbltotal.Text)
    End Sub

    ''' <summary>
    ''' The grid of the tab in front is the one printed or exported.
    ''' </summary>
    Private Function GrillaActiva() As DataGridView
        Return If(TabControl1.SelectedIndex = 1, DbTotalMedios, Dbcaja)
    End Function

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub
End Class
