''' <summary>
''' Report of the sales documents (table ventas) of a period: one row per document in Db1, the
''' general totals (LblTitN / LblCampoN) and the fiscal totals (ltN / lteN). The end of day, the
''' financial report and the reports list load it with CargarRepDocs; the menu "Reporte de
''' Documentos" opens it with SetDatosIniciales. Its Reportes menu prints the totals, the profit,
''' the tips, the sales per waiter/seller and per sub-department of the rows loaded.
''' Db1 columns: 0 date, 1 type, 2 order, 3 document, 4 time, 5 customer, 6 tax id, 7 condition,
''' 8 total, 9 taxable base, 10 tax, 11 exempt, 12 discount, 13 cost, 14 tip, 15 user,
''' 16 workstation, 17 seller, 18 currency.
''' </summary>
Public Class RventasNew
    Private Usuario As String = "Todos"
    Private Equipo As String = ""
    Private Cliente As String = ""
    Private Vendedor As String = ""
    Private Condicion As String = ""
    Private CargarAlMostrar As Boolean = False
    Private Cargando As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Db1 gets 19 columns, named c0 to c18, in the order the summary lists. The rows added in
        ' CargarRepDocs and the indexes read by the print menus and the double-click depend on
        ' this order.
        Dim titulos() As String = {"Fecha", "Tipo", "Pedido", "Documento", "Hora", "Cliente", "RIF / CI", "Condición", "Total", "Base Imponible", "Impuesto", "Exento", "Descuento", "Costo", "Propina", "Usuario", "Equipo", "Vendedor", "Moneda"}
        For i As Integer = 0 To titulos.Length - 1
            Db1.Columns.Add("c" & i, titulos(i))
            ' Columns 8 to 14 (total, taxable base, tax, exempt, discount, cost, tip) show with
            ' decTot decimals and right alignment. The values stored in them stay numbers, so the
            ' print menus can read them back with NumeroDe.
            If i >= 8 And i <= 14 Then
                Db1.Columns(i).DefaultCellStyle.Format = "N" & decTot
                Db1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
        ' The order column is hidden but still filled. Db1_CellDoubleClick reads it from each row
        ' to open the document.
        Db1.Columns(2).Visible = False
        CmbMoving.Items.AddRange(New Object() {"HOY", "AYER", "EL DIA", "ESTA SEMANA", "ESTE MES", "ESTE AÑO", "POR RANGO"})
        Lblmoneda.Text = Mone.ToString
        PonerTitulos()
    End Sub

    Private Sub PonerTitulos()
        Dim t() As String = {"Facturas", "Notas de Entrega", "Notas de Débito", "Notas de Crédito", "Cobros", "Total Ventas",
                             "Base Imponible", "Impuestos", "Exento", "Descuentos", "Recargos", "Costo de Ventas", "Utilidad",
                             "Propinas", "Ventas de Contado", "Ventas a Crédito", "Retenciones de IVA", "IGTF",
                             "Nro. de Documentos", "Documentos Anulados", "Promedio por Documento", "Total Neto (menos retenciones)", "Total General"}
        ' Each label LblTit1 to LblTit23 is found by its name in PnlTotales and takes title t(i -
        ' 1). Label i shows acum(i) in CargarRepDocs, so the order of t must match the accumulator
        ' indexes. Every name must exist in the panel, or CType gives Nothing and .Text fails.
        For i As Integer = 1 To 23
            CType(PnlTotales.Controls("LblTit" & i), Label).Text = t(i - 1)
        Next
        ' The three tax names come from DevTaxNameSTR 1 to 3. Entry k of f titles label lt(k+1),
        ' which shows fis(k). For example, f(11) "Total Facturas" titles lt12, which shows
        ' fis(11).
        Dim f() As String = {"Base Imponible " & DevTaxNameSTR(1), DevTaxNameSTR(1), "Base Imponible " & DevTaxNameSTR(2), DevTaxNameSTR(2),
                             "Base Imponible " & DevTaxNameSTR(3), DevTaxNameSTR(3), "Exento", "Total Bases Imponibles", "Total Impuestos",
                             "Retenciones de IVA", "IGTF", "Total Facturas", "Total Notas de Débito", "Total Notas de Crédito",
                             "Total Notas de Entrega (no fiscal)", "Total Neto Fiscal"}
        For i As Integer = 1 To 16
            CType(PnlFiscal.Controls("lt" & i), Label).Text = f(i - 1)
        Next
    End Sub

    ''' <summary>
    ''' Clears the rows and every total, before the caller sets the period and loads.
    ''' </summary>
    Friend Sub InicioReporte()
        Db1.Rows.Clear()
        ' Clears 24 value labels but only 23 titles. LblCampo24 has no LblTit label; it holds the
        ' total plus IGTF, and TablaTotales prints it under its own title.
        For i As Integer = 1 To 24
            CType(PnlTotales.Controls("LblCampo" & i), Label).Text = My_Formati(0, decTot, 1)
        Next
        For i As Integer = 1 To 16
            CType(PnlFiscal.Controls("lte" & i), Label).Text = My_Formati(0, decTot, 1)
        Next
    End Sub

    ''' <summary>
    ''' Prepares the window opened from the menu: user and workstation filter ("" for all), the
    ''' period, the title, the document type, the customer, the currency and the mode (1 lets the
    ''' user change the period). The rows load when the window shows.
    ''' </summary>
    Friend Sub SetDatosIniciales(ByVal nusuario As String, ByVal nequipo As String, ByVal nfecha1 As String, ByVal nfecha2 As String,
                                 ByVal ntitulo As String, ByVal ncriterio As String, ByVal ncliente As String,
                                 ByVal nmoneda As String, ByVal nmodo As Byte)
        InicioReporte()
        Usuario = If(nusuario = "", "Todos", nusuario)
        Equipo = nequipo
        Cliente = ncliente
        Text = ntitulo
        ' The Tag keeps the bare title. CargarRepDocs builds the heading from it on each load, so
        ' the period text does not pile up on repeated searches.
        lblOpcione.Tag = ntitulo
        lblCriterio.Text = If(ncriterio = "", "Todos", ncriterio)
        Lblmoneda.Text = If(nmoneda = "", Mone.ToString, nmoneda)
        ' A text that is not a date leaves the picker at its current value.
        If IsDate(nfecha1) Then Date1.Value = CDate(nfecha1)
        If IsDate(nfecha2) Then Date2.Value = CDate(nfecha2)
        ' Cargando makes CmbMoving_SelectedIndexChanged return at once. Setting the text here then
        ' does not reset the dates just taken from nfecha1 and nfecha2.
        Cargando = True
        CmbMoving.Text = If(nfecha1 = nfecha2, "EL DIA", "POR RANGO")
        Cargando = False
        ' Only mode 1 lets the user change the period; any other mode locks the combo and both
        ' pickers.
        CmbMoving.Enabled = nmodo = 1
        Date1.Enabled = nmodo = 1
        Date2.Enabled = nmodo = 1
        ' The rows are not loaded here. RventasNew_Shown loads them through BtnBuscar once the
        ' window is visible.
        CargarAlMostrar = True
    End Sub

    ''' <summary>
    ''' Loads the documents dated nfecha1 to nfecha2 into Db1. nusuario and nequipo filter by user
    ''' and workstation ("Todos" or "" for all); ncriterio by document type ("Todos" for all);
    ''' ncliente by customer tax id or name, nvendedor by seller and ncondicion by condition ("" for
    ''' any). With ntotalizar the totals are filled; nanulados keeps the voided documents in the rows.
    ''' Amounts go in nmoneda: a document of another currency is converted with its own rate.
    ''' Returns False when the database could not be read.
    ''' </summary>
    Friend Function CargarRepDocs(ByVal nusuario As String, ByVal nequipo As String, ByVal nfecha1 As String, ByVal nfecha2 As String,
                                  ByVal nmoving As String, ByVal ncriterio As String, ByVal ncliente As String, ByVal nvendedor As String,
                                  ByVal ncondicion As String, ByVal ntotalizar As Boolean, ByVal nanulados As Boolean, ByVal nmoneda As String,
                                  Optional ByVal norden As Integer = 0) As Boolean
        ' The filters are kept in fields so BtnBuscar can repeat them when the user changes the
        ' period.
        Usuario = nusuario : Equipo = nequipo : Cliente = ncliente : Vendedor = nvendedor : Condicion = ncondicion
        ' The caller loads the rows itself here, so the Shown event must not load them a second
        ' time.
        CargarAlMostrar = False
        If nmoneda = "" Then nmoneda = Mone.ToString
        Lblmoneda.Text = nmoneda
        Dim sql As String = "select fdate,ftipo,fpedid,fnumero,fhora,fclienten,fclienterif,fcondicion,ftotal,fbase1,fbase2,fbase3,fexento,fiva1,fiva2,fiva3,fdescuento,frecargo,fcostot,facumul,fretiva,fespec,fuser,fequipo,fvende,fmoneda,fameri from ventas where fdate between @f1 and @f2"
        ' Parameters go as a flat list of name, value, name, value. Each filter below appends its
        ' own pairs. The dd-MM-yyyy dates are turned into year-month-day for the between.
        Dim pares As New List(Of Object) From {"@f1", FechaFormatedYMD(nfecha1), "@f2", FechaFormatedYMD(nfecha2)}
        If nusuario <> "" And nusuario <> "Todos" Then sql &= " and fuser=@u" : pares.AddRange({"@u", nusuario})
        If nequipo <> "" And nequipo <> "Todos" Then sql &= " and fequipo=@e" : pares.AddRange({"@e", nequipo})
        If ncriterio <> "" And ncriterio <> "Todos" Then sql &= " and ftipo=@t" : pares.AddRange({"@t", ncriterio})
        ' The customer matches either its exact tax id or any name that contains the text. For
        ' example, "ROS" matches "ROSA" and "BARROSO".
        If ncliente <> "" Then sql &= " and (fclienterif=@c or fclienten like @cn)" : pares.AddRange({"@c", ncliente, "@cn", "%" & ncliente & "%"})
        If nvendedor <> "" Then sql &= " and fvende=@v" : pares.AddRange({"@v", nvendedor})
        If ncondicion <> "" Then sql &= " and fcondicion=@k" : pares.AddRange({"@k", ncondicion})
        ' norden 1 groups the rows by document type before date and time; any other value orders
        ' by date and time only.
        sql &= If(norden = 1, " order by ftipo,fdate,fhora", " order by fdate,fhora")
        ' When ConectaLe fails, the function returns False before InicioReporte. The rows and
        ' totals of the last load then stay on screen.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        CN_Close(CoN)
        Dim t As DataTable = ConsultaParam(sql, pares.ToArray)
        InicioReporte()
        ' acum runs from index 1 to 23, matching LblCampo1 to LblCampo23; index 0 is not used. fis
        ' runs from 0 to 15, matching lte1 to lte16.
        Dim acum(23) As Double
        Dim fis(15) As Double
        Dim anulados As Integer = 0
        For Each r As DataRow In t.Rows
            Dim factor As Double = 1
            ' The factor turns the document's amounts into nmoneda using the rate stored on the
            ' document (fameri). For example, a document of 10 in another currency with rate 40,
            ' reported in Mone, gives factor 40 and a total of 400. Reported in a foreign
            ' currency, the same document gives factor 1/40. A rate of zero or less leaves factor
            ' 1.
            If r("fmoneda").ToString <> "" And r("fmoneda").ToString <> nmoneda Then
                Dim tasa As Double = NumeroDe(r("fameri"))
                If nmoneda = Mone.ToString Then
                    factor = If(tasa > 0, tasa, 1)
                ElseIf tasa > 0 Then
                    factor = 1 / tasa
                End If
            ElseIf r("fmoneda").ToString = "" And nmoneda <> Mone.ToString Then
                Dim tasa As Double = NumeroDe(r("fameri"))
                If tasa > 0 Then factor = 1 / tasa
            End If
            Dim total As Double = NumeroDe(r("ftotal")) * factor
            Dim base1 As Double = NumeroDe(r("fbase1")) * factor, base2 As Double = NumeroDe(r("fbase2")) * factor, base3 As Double = NumeroDe(r("fbase3")) * factor
            Dim iva1 As Double = NumeroDe(r("fiva1")) * factor, iva2 As Double = NumeroDe(r("fiva2")) * factor, iva3 As Double = NumeroDe(r("fiva3")) * factor
            Dim exento As Double = NumeroDe(r("fexento")) * factor
            Dim desc As Double = NumeroDe(r("fdescuento")) * factor
            Dim recargo As Double = NumeroDe(r("frecargo")) * factor
            Dim costo As Double = NumeroDe(r("fcostot")) * factor
            Dim propina As Double = NumeroDe(r("facumul")) * factor
            Dim retiva As Double = NumeroDe(r("fretiva")) * factor
            Dim igtf As Double = NumeroDe(r("fespec")) * factor
            Dim tipo As String = r("ftipo").ToString
            ' A voided document is counted; its row is listed only when nanulados asks for it.
            Dim anulado As Boolean = r("fclienten").ToString.ToUpper = "ANULADO"
            If anulado Then anulados += 1
            If anulado And Not nanulados Then Continue For
            Db1.Rows.Add(FechaFormatedCustomFromYMD(r("fdate").ToString), tipo, r("fpedid").ToString, r("fnumero").ToString, r("fhora").ToString,
                         r("fclienten").ToString, r("fclienterif").ToString, r("fcondicion").ToString, Math.Round(total, decTot),
                         Math.Round(base1 + base2 + base3, decTot), Math.Round(iva1 + iva2 + iva3, decTot), Math.Round(exento, decTot),
                         Math.Round(desc, decTot), Math.Round(costo, decTot), Math.Round(propina, decTot), r("fuser").ToString,
                         r("fequipo").ToString, r("fvende").ToString, nmoneda)
            ' A voided row may be listed, but it is never added to any total.
            If anulado Then Continue For
            ' Credit notes take away from the sales; receipts (COB) are money collected, not sales.
            Dim signo As Double = 1
            ' Only FCT, NTE, NDB and NCD go on to the general totals. COB adds only to the
            ' receipts total. Any other type is listed but not totaled.
            Select Case tipo
                Case "FCT" : acum(1) += total : fis(11) += total
                Case "NTE" : acum(2) += total : fis(14) += total
                Case "NDB" : acum(3) += total : fis(12) += total
                ' A credit note adds to its own total with a positive sign. In every general total
                ' below, it subtracts.
                Case "NCD" : acum(4) += total : fis(13) += total : signo = -1
                Case "COB" : acum(5) += total : Continue For
                Case Else : Continue For
            End Select
            acum(6) += total * signo
            acum(7) += (base1 + base2 + base3) * signo
            acum(8) += (iva1 + iva2 + iva3) * signo
            acum(9) += exento * signo
            acum(10) += desc * signo
            acum(11) += recargo * signo
            acum(12) += costo * signo
            ' Tips are added without the sign, so a credit note's tip raises the tip total.
            acum(14) += propina
            ' Any condition other than CONTADO, empty included, counts as a credit sale.
            If r("fcondicion").ToString.ToUpper = "CONTADO" Then acum(15) += total * signo Else acum(16) += total * signo
            acum(17) += retiva * signo
            acum(18) += igtf * signo
            acum(19) += 1
            ' Delivery notes stay out of the fiscal bases, taxes, exempt, retentions and IGTF.
            ' They show only in their own total, fis(14).
            If tipo <> "NTE" Then
                fis(0) += base1 * signo : fis(1) += iva1 * signo
                fis(2) += base2 * signo : fis(3) += iva2 * signo
                fis(4) += base3 * signo : fis(5) += iva3 * signo
                fis(6) += exento * signo
                fis(9) += retiva * signo : fis(10) += igtf * signo
            End If
        Next
        If ntotalizar Then
            ' Profit is the signed total minus the taxes and the cost. For example, total 1160,
            ' taxes 160 and cost 600 give 400.
            acum(13) = acum(6) - acum(8) - acum(12)
            acum(20) = anulados
            ' The average is computed only when a document was counted. With none it stays 0,
            ' which avoids a division by zero.
            If acum(19) > 0 Then acum(21) = acum(6) / acum(19)
            ' The net total takes the VAT retentions off. The total in acum(23) adds the IGTF.
            acum(22) = acum(6) - acum(17)
            acum(23) = acum(6) + acum(18)
            For i As Integer = 1 To 23
                CType(PnlTotales.Controls("LblCampo" & i), Label).Text = My_Formati(acum(i), decTot, 1)
            Next
            ' After the formatting loop, these labels are set again. The two counts show as plain
            ' integers. The IGTF total goes to LblCampo24, and LblCampo23 is given the sales total
            ' acum(6).
            LblCampo19.Text = acum(19)
            LblCampo20.Text = anulados
            LblCampo24.Text = My_Formati(acum(23), decTot, 1)
            LblCampo23.Text = My_Formati(acum(6), decTot, 1)
            fis(7) = fis(0) + fis(2) + fis(4)
            fis(8) = fis(1) + fis(3) + fis(5)
            ' The net fiscal total is invoices plus debit notes minus credit notes. For example,
            ' 1000 + 50 - 200 gives 850.
            fis(15) = fis(11) + fis(12) - fis(13)
            For i As Integer = 1 To 16
                CType(PnlFiscal.Controls("lte" & i), Label).Text = My_Formati(fis(i - 1), decTot, 1)
            Next
        End If
        ' The heading is the bare title, the period name and the dates, with the second date shown
        ' only when it differs from the first.
        lblOpcione.Text = lblOpcione.Tag & " De " & nmoving & " (" & nfecha1 & If(nfecha1 <> nfecha2, " al " & nfecha2, "") & ")"
        Return True
    End Function

    Private Sub RventasNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' This runs only after SetDatosIniciales. The click reuses the filters and period stored
        ' there.
        If CargarAlMostrar Then BtnBuscar.PerformClick()
    End Sub

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        ' The dates go as dd-MM-yyyy, the form CargarRepDocs passes to FechaFormatedYMD and shows
        ' in the heading.
        Dim f1 As String = Format(Date1.Value, "dd-MM-yyyy")
        Dim f2 As String = Format(Date2.Value, "dd-MM-yyyy")
        If Date2.Value.Date < Date1.Value.Date Then
            MsgBox("¡La fecha final no puede ser anterior a la inicial!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        If Not CargarRepDocs(Usuario, Equipo, f1, f2, CmbMoving.Text, lblCriterio.Text, Cliente, Vendedor, Condicion, True, False, Lblmoneda.Text) Then
            MsgBox("¡No se pudo leer los documentos!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub CmbMoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMoving.SelectedIndexChanged
        ' Only a choice the user makes in the focused combo moves the dates. Text set by code, or
        ' while Cargando is set, is ignored.
        If Cargando Or Not CmbMoving.Focused Then Exit Sub
        Dim hoy As Date = Date.Today
        ' "Today" is the cash date shown on Main when that label holds a date; otherwise it is the
        ' system date.
        If IsDate(Main.lblfecaja.Text) Then hoy = CDate(Main.lblfecaja.Text)
        Date1.Enabled = False : Date2.Enabled = False
        Select Case CmbMoving.Text
            Case "HOY" : Date1.Value = hoy : Date2.Value = hoy
            Case "AYER" : Date1.Value = hoy.AddDays(-1) : Date2.Value = hoy.AddDays(-1)
            ' For a single day, only Date1 is editable. Date1_ValueChanged keeps Date2 equal to
            ' it.
            Case "EL DIA" : Date1.Enabled = True : Date2.Value = Date1.Value
            ' The week starts on Sunday, because DayOfWeek counts Sunday as 0. For example, a
            ' Wednesday (3) goes back 3 days.
            Case "ESTA SEMANA" : Date1.Value = hoy.AddDays(-CInt(hoy.DayOfWeek)) : Date2.Value = hoy
            Case "ESTE MES" : Date1.Value = New Date(hoy.Year, hoy.Month, 1) : Date2.Value = hoy
            Case "ESTE AÑO" : Date1.Value = New Date(hoy.Year, 1, 1) : Date2.Value = hoy
            Case Else : Date1.Enabled = True : Date2.Enabled = True
        End Select
    End Sub

    Private Sub Date1_ValueChanged(sender As Object, e As EventArgs) Handles Date1.ValueChanged
        If CmbMoving.Text = "EL DIA" Then Date2.Value = Date1.Value
    End Sub

    Private Sub Db1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Db1.CellDoubleClick
        ' A double-click on the column header gives row -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim tipo As String = Db1.Item(1, e.RowIndex).Value
        ' A receipt opens in the receipt view. Every other type opens as a document, looked up by
        ' order, number, type and date.
        If tipo = "COB" Then
            If MostrarReciboHistorico(Db1.Item(2, e.RowIndex).Value, Db1.Item(3, e.RowIndex).Value, tipo, 1) Then EmiteRecibos.ShowDialog()
        ElseIf MostrarMyDocumento(Db1.Item(2, e.RowIndex).Value, Db1.Item(3, e.RowIndex).Value, tipo, Db1.Item(0, e.RowIndex).Value, True, 1) Then
            Emisiones.ShowDialog()
        End If
    End Sub

    Private Function TablaTotales(ByVal conFiscal As Boolean) As DataTable
        Dim t As New DataTable
        t.Columns.Add("Concepto") : t.Columns.Add("Monto " & Lblmoneda.Text)
        For i As Integer = 1 To 23
            t.Rows.Add(CType(PnlTotales.Controls("LblTit" & i), Label).Text, CType(PnlTotales.Controls("LblCampo" & i), Label).Text)
        Next
        ' LblCampo24 has no title label, so its row is titled here.
        t.Rows.Add("Total General + IGTF", LblCampo24.Text)
        If conFiscal Then
            t.Rows.Add("", "")
            t.Rows.Add("TOTALES FISCALES", "")
            For i As Integer = 1 To 16
                t.Rows.Add(CType(PnlFiscal.Controls("lt" & i), Label).Text, CType(PnlFiscal.Controls("lte" & i), Label).Text)
            Next
        End If
        Return t
    End Function

    Private Sub ReporteDeTotalGeneralYFiscalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeTotalGeneralYFiscalToolStripMenuItem.Click
        ImprimirListado(lblOpcione.Text & " - Total General y Fiscal", TablaTotales(True))
    End Sub

    Private Sub ReporteDeUtilidadOGananciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeUtilidadOGananciaToolStripMenuItem.Click
        Dim t As New DataTable
        For Each c As String In {"Tipo", "Documento", "Cliente", "Venta sin impuesto", "Costo", "Utilidad", "% Utilidad"}
            t.Columns.Add(c)
        Next
        Dim totalVenta, totalCosto As Double
        For i As Integer = 0 To Db1.Rows.Count - 1
            Dim tipo As String = Db1.Item(1, i).Value
            ' Receipts, ADM documents and voided rows are skipped. A credit note counts against
            ' the sale and the cost.
            If tipo = "COB" Or tipo = "ADM" Or Db1.Item(5, i).Value.ToString.ToUpper = "ANULADO" Then Continue For
            Dim signo As Double = If(tipo = "NCD", -1, 1)
            ' The sale without tax is the total column minus the tax column. For example, total
            ' 116, tax 16 and cost 70 give a sale of 100, a profit of 30 and 30%.
            Dim venta As Double = (NumeroDe(Db1.Item(8, i).Value) - NumeroDe(Db1.Item(10, i).Value)) * signo
            Dim costo As Double = NumeroDe(Db1.Item(13, i).Value) * signo
            totalVenta += venta : totalCosto += costo
            ' The percentage uses 2 decimals and is "0" when the sale is zero, which avoids a
            ' division by zero.
            t.Rows.Add(tipo, Db1.Item(3, i).Value, Db1.Item(5, i).Value, My_Formati(venta, decTot, 1), My_Formati(costo, decTot, 1),
                       My_Formati(venta - costo, decTot, 1), If(venta <> 0, My_Formati((venta - costo) * 100 / venta, 2, 1), "0"))
        Next
        t.Rows.Add("", "TOTAL", "", My_Formati(totalVenta, decTot, 1), My_Formati(totalCosto, decTot, 1), My_Formati(totalVenta - totalCosto, decTot, 1), If(totalVenta <> 0, My_Formati((totalVenta - totalCosto) * 100 / totalVenta, 2, 1), "0"))
        ImprimirListado(lblOpcione.Text & " - Utilidad o Ganancia", t)
    End Sub

    ''' <summary>
    ''' Sums column col of the rows per seller (sales documents only), with the number of
    ''' documents of each.
    ''' </summary>
    Private Function TablaPorVendedor(ByVal col As Integer, ByVal titulo As String) As DataTable
        ' The SortedDictionary lists the sellers in alphabetical order. cuenta uses the same keys
        ' to count each seller's documents.
        Dim suma As New SortedDictionary(Of String, Double)
        Dim cuenta As New Dictionary(Of String, Integer)
        For i As Integer = 0 To Db1.Rows.Count - 1
            Dim tipo As String = Db1.Item(1, i).Value
            If tipo = "COB" Or tipo = "ADM" Or Db1.Item(5, i).Value.ToString.ToUpper = "ANULADO" Then Continue For
            ' An empty cell, or a seller left blank, is grouped under "(Sin vendedor)".
            Dim v As String = If(Db1.Item(17, i).Value, "").ToString
            If v = "" Then v = "(Sin vendedor)"
            If Not suma.ContainsKey(v) Then suma(v) = 0 : cuenta(v) = 0
            ' A credit note subtracts its amount from the seller's sum but still adds 1 to the
            ' seller's document count.
            suma(v) += NumeroDe(Db1.Item(col, i).Value) * If(tipo = "NCD", -1, 1)
            cuenta(v) += 1
        Next
        Dim t As New DataTable
        t.Columns.Add("Mesonero / Vendedor") : t.Columns.Add("Documentos") : t.Columns.Add(titulo)
        Dim tot As Double
        For Each k As String In suma.Keys
            t.Rows.Add(k, cuenta(k), My_Formati(suma(k), decTot, 1))
            tot += suma(k)
        Next
        t.Rows.Add("TOTAL", "", My_Formati(tot, decTot, 1))
        Return t
    End Function

    Private Sub MnuReportePropinas_Click(sender As Object, e As EventArgs) Handles MnuReportePropinas.Click
        ImprimirListado(lblOpcione.Text & " - Propinas", TablaPorVendedor(14, "Propinas " & Lblmoneda.Text))
    End Sub

    Private Sub MnuServiciosMesoneros_Click(sender As Object, e As EventArgs) Handles MnuServiciosMesoneros.Click
        ImprimirListado(lblOpcione.Text & " - Servicios por Mesoneros", TablaPorVendedor(8, "Total " & Lblmoneda.Text))
    End Sub

    Private Sub SubDepartamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubDepartamentosToolStripMenuItem.Click
        ' This reads the document lines of Date1 to Date2 straight from the database, not the rows
        ' in Db1, so the user, type and customer filters do not apply. Only lines with dv_freenow
        ' 0 are summed, as quantity times unit price, with no currency conversion. The left join
        ' groups lines with no matching product under an empty sub-department.
        Dim datos As DataTable = ConsultaParam("select p.psublinea as sub,sum(d.dv_qty) as qty,sum(d.dv_qty*d.dv_priceunit) as monto from docventas d left join productos p on p.pcode=d.dv_code where d.dv_dateseals between @f1 and @f2 and d.dv_freenow=0 group by p.psublinea order by p.psublinea",
                                               "@f1", FechaFormatedYMD(Format(Date1.Value, "dd-MM-yyyy")), "@f2", FechaFormatedYMD(Format(Date2.Value, "dd-MM-yyyy")))
        Dim t As New DataTable
        t.Columns.Add("Sub Departamento") : t.Columns.Add("Cantidad") : t.Columns.Add("Monto " & Mone.ToString)
        Dim tot As Double
        For Each r As DataRow In datos.Rows
            t.Rows.Add(If(r("sub").ToString = "", "(Sin sub departamento)", r("sub").ToString), NumeroDe(r("qty")), My_Formati(NumeroDe(r("monto")), decTot, 1))
            tot += NumeroDe(r("monto"))
        Next
        t.Rows.Add("TOTAL", "", My_Formati(tot, decTot, 1))
        ImprimirListado(lblOpcione.Text & " - Sub Departamentos", t)
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click
        ImprimirListado(lblOpcione.Text, TablaDeGrid(Db1))
    End Sub

    Private Sub ExportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click
        ' With no rows, nothing is asked or written.
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Texto separado por tabuladores (*.txt)|*.txt|CSV (*.csv)|*.csv"
        sfd.FileName = "Documentos"
        If sfd.ShowDialog = DialogResult.OK Then
            If ExportarReporteS(Db1, lblOpcione.Text, sfd.FileName, "", vbTab, False) Then
                MsgBox("¡Reporte exportado!", MsgBoxStyle.Information, Text)
            Else
                MsgBox("¡No se pudo exportar el reporte!", MsgBoxStyle.Exclamation, Text)
            End If
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Close()
    End Sub
End Class
