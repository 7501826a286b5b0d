Imports System.Math
Imports MySql.Data.MySqlClient
Imports ZXing
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports DPFPShared
Imports DPFPShared.Capture
Imports DPFPVerification
Imports DPFPShared.Processing
Imports DPFPShared.Enrollment
Imports PrtFiscal_DevPrSeInst
Imports System.Text.Encoding
Imports TfhkaNet.IF
Imports DPFPDevNET
Imports VmaxComVe
Imports System.Net.Mail

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches a report code (key1) to the matching data preparation and report window. priv = 1
    ''' marks a restricted report. fecha2 is used only by range reports and is overwritten in cases
    ''' 21 and 22. There is no declared return type, so the Boolean result is returned as Object.
    ''' Unknown codes fall through with False.
    ''' </summary>
    Private Function AMake_ProcessStar(ByVal key1 As Integer, ByVal priv As Short, ByVal fecha1 As Date, ByVal fecha2 As Date)
        ' And evaluates both operands, but the check only runs for restricted reports at a branch.
        ' A failed check leaves every report window untouched and returns False.
        If priv = 1 And soy_sucursal Then
            If Not CheckRutaMainInSucursales() Then
                ' MsgBox is modal, so the caller receives this False only after the user dismisses
                ' the message, and nothing below has run yet.
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
                Return False
            End If
        End If
        ' This gate is independent of the branch gate. A restricted report must pass both checks
        ' when both flags are set.
        If priv = 1 And WhereIam Then
            If Not CheckRutaMaininRemote() Then
                ' The dialog title names Ser_localHost, so the blocked user sees which server the
                ' rule applied to.
                MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
                ' Returning here also skips the clearing of lblmor further down, so a hint written
                ' by an earlier report stays on Lreports after a blocked request.
                Return False
            End If
        End If
        ' Only cases 5, 18, 116 and 117 write a hint into lblmor. Clearing it here keeps a hint
        ' from an earlier report off the new one.
        Lreports.lblmor.Text = ""
        ' ngrr holds the period key: "MM-yyyy" for monthly reports, "dd-MM-yyyy" for daily ones,
        ' or "Itempo" for the current working data. Day 5 of month 9 gives "05-09-" followed by
        ' the year; the monthly form gives "09-" followed by the year.
        Dim ngrr As String = ""
        ' Stays False unless a case sets it, so codes with no branch here, or a branch that never
        ' assigns it, report that nothing was shown.
        Dim ngobs As Boolean = False
        ' Each branch builds its own date strings from fecha1 and fecha2. The shapes differ by
        ' data source: dashed day, dashed month, undashed month, slashed day, unpadded month or
        ' culture text. A new case must copy the shape its data call expects rather than reuse
        ' ngrr.
        Select Case key1
            Case 1
                ' Any day of fecha1's month yields this same key, so the day part of the picked
                ' date has no effect on the monthly inventory.
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ' When istodaymismo is set, the dated key is replaced by "Itempo". The matching
                ' Reporte routine is called first to fill data under that key, and only then does
                ' the aloma call read it. Reversing the two would read "Itempo" before it is
                ' prepared.
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' The same call with the same False argument also prepares the "Itempo" data
                    ' in cases 14, 23, 28 and 32.
                    ReportedeInventarios(ngrr, False)
                End If
                ' Monthly inventory in mode 0; case 14 uses mode 1 and case 28 passes a daily key
                ' with mode 0.
                If aloma.Inf_InvMensual(ngrr, 0) Then
                    ' The report title is copied from this form's lbltitulo, so the caption the
                    ' caller put there is the one the report window shows.
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    ' MdiParent is set before Show so the report opens as a child of Main instead
                    ' of a separate top-level window.
                    Lreports.MdiParent = Main
                    ' Label1 carries the report code for the window. Cases that share a code, such
                    ' as "1" for the sold-product lists and "3" for the range sales, write the
                    ' same string.
                    Lreports.Label1.Text = "0"
                    ' Title, parent and code are all written before Show, and every Lreports
                    ' branch below keeps that same order.
                    Lreports.Show()
                    ngobs = True
                End If
            ' Daily sold products in mode 0, listed under code "1". Day 3 of month 11 gives the
            ' key "03-11-" followed by the year.
            Case 2
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' Under "Itempo" the current day's sold products are prepared first; cases 4,
                    ' 45, 46, 47, 60 and 65 call the same preparation before their own query.
                    ReportedeProductosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ProdVendidosporDia(ngrr, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                End If
            Case 4
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeProductosVendidosDiario(ngrr)
                End If
                ' Same daily sold-products query as case 2 but in mode 4; cases 45, 46 and 47 use
                ' modes 1, 2 and 3.
                If aloma.Inf_ProdVendidosporDia(ngrr, 4) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                End If
            ' Daily department report in mode 2 under code "16". Case 117 runs the same steps in
            ' mode 0, and cases 18 and 116 are the monthly forms.
            Case 5
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' The preparation mode, 2 here, matches the mode passed to
                    ' Inf_DepMarProv_diario just below. Case 117 keeps the same pairing with 0, so
                    ' changing one mode without the other breaks that pairing.
                    ReportePorDepartDiario(ngrr, 2)
                End If
                If aloma.Inf_DepMarProv_diario(ngrr, 2) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "16"
                    ' With the "Itempo" key, the sold-products data is also prepared. This ensures
                    ' that Rep_PrepararPropositoDiario, which reads the same key, finds both sets
                    ' before it runs.
                    If ngrr = "Itempo" Then ReportedeProductosVendidosDiario(ngrr)
                    ' The double-click hint and its Tag are set only when the detail query
                    ' succeeds. Otherwise lblmor keeps the empty text set at the top of the
                    ' function.
                    If aloma.Rep_PrepararPropositoDiario(ngrr, 0) Then
                        ' The Tag value differs per case: 2 here and in case 18, 1 in case 116,
                        ' and 3 in case 117.
                        Lreports.lblmor.Tag = 2
                        Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                    End If
                    ' Show runs whether or not the detail query succeeded; only the hint and its
                    ' Tag depend on that second query.
                    Lreports.Show()
                    ngobs = True
                End If
            ' Report by places under code "15" for a single day. There is no "Itempo" path here,
            ' so istodaymismo has no effect on this case.
            Case 6
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ' _paux is built from the same day as ngrr, so both arguments to Rep_PorLugares
                ' carry the same date.
                Dim _paux As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If aloma.Rep_PorLugares(ngrr, _paux) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "15"
                    Lreports.Show()
                    ngobs = True
                End If
            Case 7
                ' The first flag matches the key shape: 0 with a dd-MM-yyyy day (cases 7 and 26)
                ' and 1 with an MM-yyyy month (cases 20 and 27). The second flag separates cases 7
                ' and 20 (0) from 26 and 27 (1).
                If aloma.Inf_RemovidosFromSeald(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 0, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' All four removed-items cases (7, 20, 26 and 27) write this same code "27",
                    ' whatever their key shape or flags.
                    Lreports.Label1.Text = "27"
                    Lreports.Show()
                    ngobs = True

                Else
                    ngobs = False
                End If
            Case 8
                ' These dashed strings are parsed back with CDate, which follows the current
                ' culture. The day-first order therefore relies on a culture that reads
                ' dd-MM-yyyy.
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                ' The window title names only the first day, although the range passed to the load
                ' runs from fecha1 to fecha2.
                RventasNew.Text = "Reporte de Ventas del día " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                ' Here CmbMoving is disabled before InicioReporte, as in cases 118 and 119, while
                ' cases 10, 16, 21, 22, 31 and 122 disable it after. In every one of them the "POR
                ' RANGO" text is written after InicioReporte.
                RventasNew.CmbMoving.Enabled = False
                ' The criterion and both dates are written after InicioReporte, so anything that
                ' call puts in those controls is replaced before CargarRepDocs runs.
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                RventasNew.Date2.Value = CDate(seldia2)
                ' Mone.ToString passes the currency selection as text. The form is shown only when
                ' loading succeeds, and a failure returns False without a message.
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    RventasNew.MdiParent = Main
                    RventasNew.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 9
                ' This key has no separators, only ddMMyyyy. Day 5 of month 9 gives "0509"
                ' followed by the year, unlike the dashed daily keys of the other cases.
                If aloma.Inf_VendedoresDiario(Format(fecha1.Day, "00") + Format(fecha1.Month, "00") + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' Label1 gets "1" here, the code the daily sold-product cases 2, 4, 45, 46 and
                    ' 47 also write.
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 10
                'reporte final del dia
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                RventasNew.Text = "Reporte de Ventas del día " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Enabled = False

                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                RventasNew.Date2.Value = CDate(seldia2)
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    ' An empty result grid counts as failure even when loading succeeded, and
                    ' nothing is shown to the user. With rows present, the form is shown, the
                    ' profit menu action is triggered, and the form is then closed and disposed.
                    ' Only what that menu action opens stays on screen.
                    If RventasNew.Db1.Rows.Count > 0 Then
                        RventasNew.Show()
                        ' PerformClick raises the menu item's Click handler synchronously, so
                        ' whatever that handler opens already exists when Close runs on the next
                        ' statement.
                        RventasNew.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick()
                        ' After Close and Dispose, the next reference to the default RventasNew
                        ' instance creates a fresh form, so the setup above runs again on a new
                        ' window.
                        RventasNew.Close()
                        RventasNew.Dispose()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ngobs = False
                End If
            ' Returned products of the day under code "1". Under "Itempo" the returns are prepared
            ' first with ReporteDevueltos_ProductosVendidosDiario, then read by the query.
            Case 11
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReporteDevueltos_ProductosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ProdDevueltosporDia(ngrr) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            ' Returned services of the day, the same shape as case 11 but with the services
            ' preparation and query.
            Case 12
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReporteDevueltos_ServiciosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ServiciosDevueltosporDia(ngrr) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            ' Services sold in the day under code "18", the code the monthly services report of
            ' case 15 also writes. Case 29 repeats this branch call for call.
            Case 13
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeServiciosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ServiciosVendidosporDia(ngrr) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "18"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 14
                ' Same monthly inventory source as case 1 but in mode 1.
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeInventarios(ngrr, False)
                End If
                If aloma.Inf_InvMensual(ngrr, 1) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "0"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If

            Case 15
                ' Monthly services. Under "Itempo" the services data is prepared before
                ' Inf_de_Servicios reads it.
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeServicios(ngrr)
                End If
                If aloma.Inf_de_Servicios(ngrr) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "18"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 16
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                RventasNew.Text = "Reporte de Ventas del día " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Enabled = False
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                RventasNew.Date2.Value = CDate(seldia2)
            ' Rep_ComandasProcesadas for one dashed dd-MM-yyyy day, shown under code "17". There
            ' is no "Itempo" path here.
            Case 17
                If aloma.Rep_ComandasProcesadas(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "17"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False

                End If
            ' Monthly counterpart of case 5: department data for fecha1's month in mode 2, with
            ' Rep_EpropositoMensual deciding whether the double-click hint appears. Case 116
            ' repeats it in mode 0.
            Case 18
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' The preparation uses ReportePorDepartamento, the monthly routine, where the
                    ' daily case 5 calls ReportePorDepartDiario.
                    ReportePorDepartamento(ngrr, 2)
                End If
                If aloma.Inf_DepMarProv_mensual(ngrr, 2) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "16"
                    If aloma.Rep_EpropositoMensual(ngrr, 0) Then
                        Lreports.lblmor.Tag = 2
                        Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                    End If
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 19
                Dim prepespcial As New Espreports
                ' The result comes straight from Espreports, which handles its own window; nothing
                ' is shown from this form.
                ngobs = prepespcial.RepEstadisticaGlobaldePuestosyAcciones(fecha1, fecha2)
            ' Month 12 gives the key "12-" followed by the year. The first flag is 1 because this
            ' key has no day part.
            Case 20
                If aloma.Inf_RemovidosFromSeald(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 1, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "27"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 21
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ' Only Date1 is taken from fecha1; the end date is derived below from fecha1's
                ' month.
                RventasNew.Text = "Reporte de Ventas del mes " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Enabled = False
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                ' The end date is derived from fecha1 as one month later minus one day. Starting
                ' on day 1 of month 3 this gives day 31 of month 3, but starting on day 15 of
                ' month 1 it gives day 14 of month 2. Each step passes through ToString and back
                ' to Date under the current culture.
                fecha2 = DateAdd(DateInterval.Month, 1, fecha1).ToString
                fecha2 = DateAdd(DateInterval.Day, -1, fecha2).ToString
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                ' Main.lblfecaja must hold text that CDate can parse under the current culture;
                ' otherwise the conversion throws and this dispatch ends with that exception.
                Dim Utodate As Date = CDate(Main.lblfecaja.Text)
                ' The end is clamped to the date parsed from Main.lblfecaja, so the range never
                ' runs past that day even when the derived month end is later.
                If fecha2 > Utodate Then seldia2 = Format(Utodate.Day, "00") + "-" + Format(Utodate.Month, "00") + "-" + CStr(Utodate.Year)
                ' Date2 takes the clamped text, so the picker shows the same end date that
                ' CargarRepDocs receives as seldia2.
                RventasNew.Date2.Value = CDate(seldia2)
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    RventasNew.MdiParent = Main
                    RventasNew.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            ' Same derived and clamped range as case 21, but instead of leaving RventasNew on
            ' screen it drives the profit report the way case 10 does.
            Case 22
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                RventasNew.Text = "Reporte de Ventas del día " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Enabled = False
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                ' Same derivation as in case 21. The end is one month after fecha1 minus one day,
                ' so it lands on the month's last day only when fecha1 is the first of the month.
                fecha2 = DateAdd(DateInterval.Month, 1, fecha1).ToString
                fecha2 = DateAdd(DateInterval.Day, -1, fecha2).ToString
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                Dim Utodate As Date = CDate(Main.lblfecaja.Text)
                ' Same clamp as case 21. When the derived end is after the date in Main.lblfecaja,
                ' that date replaces seldia2.
                If fecha2 > Utodate Then seldia2 = Format(Utodate.Day, "00") + "-" + Format(Utodate.Month, "00") + "-" + CStr(Utodate.Year)
                RventasNew.Date2.Value = CDate(seldia2)
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    If RventasNew.Db1.Rows.Count > 0 Then
                        RventasNew.Show()
                        ' As in case 10, the form exists only to run the profit menu action; it is
                        ' closed and disposed right after, so the next use gets a new default
                        ' instance.
                        RventasNew.ReporteDeUtilidadOGananciaToolStripMenuItem.PerformClick()
                        RventasNew.Close()
                        RventasNew.Dispose()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ngobs = False
                End If
            Case 23
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' The same inventory preparation that feeds case 1 also feeds this most-sold
                    ' list under "Itempo"; case 32 makes the identical call.
                    ReportedeInventarios(ngrr, False)
                End If
                ' True here and False in case 32 select the two variants of the same monthly
                ' most-sold list.
                If aloma.Inf_ProductosMostSealedMonth(ngrr, True) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "10"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 24
                ' Libros runs in month mode from date1 only. The criterion is prepared before the
                ' data is loaded, and the result is always True because neither call is checked.
                Libros.Tag = "Reporte remoto"
                Libros.date1.Value = fecha1
                Libros.cmbmoving.Text = "Mes"
                Libros.cmbmodo.Text = "Completo"
                ' PreparoCriterio and Mostrardato both receive the text just placed in cmbmoving,
                ' so the mode is switched by changing that one assignment. Case 30 does this with
                ' "Rango".
                Libros.PreparoCriterio(Libros.cmbmoving.Text)
                Libros.Mostrardato(Libros.cmbmoving.Text)
                Libros.MdiParent = Main
                Libros.Show()
                ngobs = True
            Case 25
                ' The month key here has no dash (MMyyyy). Case 68 adds a dd/MM/yyyy day filter to
                ' the same call.
                If aloma.Inf_Seguridad(Format(fecha1.Month, "00") + CStr(fecha1.Year), "", "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "11"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            ' Day key with flags 0 and 1. Case 27 runs the same variant for a whole month.
            Case 26
                If aloma.Inf_RemovidosFromSeald(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 0, 1) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "27"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 27
                If aloma.Inf_RemovidosFromSeald(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 1, 1) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' Month key with flags 1 and 1. Like the other three removed-items cases, it
                    ' opens under code "27".
                    Lreports.Label1.Text = "27"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 28
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' The preparation call matches case 1 exactly, so under "Itempo" the daily and
                    ' monthly inventory views are built from the same call.
                    ReportedeInventarios(ngrr, False)
                End If
                If aloma.Inf_InvMensual(ngrr, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "0"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 29
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeServiciosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ServiciosVendidosporDia(ngrr) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "18"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 30
                Libros.Tag = "Reporte remoto"
                Libros.date1.Value = fecha1
                ' Range mode is the only Libros path here that writes date2; case 24 leaves date2
                ' as Libros already held it.
                Libros.date2.Value = fecha2
                ' Range mode uses both date1 and date2; like case 24, it returns True without
                ' checking a result.
                Libros.cmbmoving.Text = "Rango"
                Libros.cmbmodo.Text = "Completo"
                Libros.PreparoCriterio(Libros.cmbmoving.Text)
                Libros.Mostrardato(Libros.cmbmoving.Text)
                Libros.MdiParent = Main
                Libros.Show()
                ngobs = True
            ' Range sales shown directly in RventasNew, like case 8, but the title names the start
            ' of the range.
            Case 31
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                RventasNew.Text = "Reporte de Ventas del Rango " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Enabled = False
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                RventasNew.Date2.Value = CDate(seldia2)
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    RventasNew.MdiParent = Main
                    RventasNew.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 32
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeInventarios(ngrr, False)
                End If
                If aloma.Inf_ProductosMostSealedMonth(ngrr, False) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "10"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            ' Full range report in mode 0 under code "3". Cases 34, 35 and 104 change only the
            ' fifth argument (1, 2 and 5). Cases 93 and 94 keep it at 0 and change the last
            ' argument (1 and 2).
            Case 33
                ' Both ends are dashed dd-MM-yyyy strings. Day 1 of month 2 to day 28 of month 2
                ' gives "01-02-" and "28-02-", each followed by the year.
                If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 0, 0, "", 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' Code "3" is written by every Inf_EPrepareRangoFullNew case (33, 34, 35, 82,
                    ' 83, 93, 94, 102, 103 and 104), so they all open in the same window layout.
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 34
                If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 1, 0, "", 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 35
                If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 2, 0, "", 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 36 'ENTRADA DE CARGOS Y AJUSTES DE CARGOS
                ' The month key is MMyyyy without a dash. The second argument selects the movement
                ' type per the case comments: 3 charges, 1 deposits, 0 expenses, 2 collections. An
                ' empty third argument means the whole month.
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 3, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' All eight Inf_Prod_Ing_Ajus cases (36 to 43) share code "4", whether they
                    ' cover the whole month or one day.
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 37 'ENTRADA DE DEPOSITOS
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 1, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 38 'ENTRADA DE EGRESOS
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 0, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 39 'ENTRADA DE COBROS
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 2, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 40 'AJUSTES DE CARGOS DIARIO
                ' Same movement types as cases 36 to 39, narrowed to one day given as dd/MM/yyyy.
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 3, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 41 'ENTRADA DE DEPOSITOS DIARIOS
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 1, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 42 'ENTRADA DE EGRESOS DIARIOS
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 0, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 43 'ENTRADA DE COBROS DIARIO
                If aloma.Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") + CStr(fecha1.Year), 2, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "4"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 44
                Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim diaus = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                ' The month key is MM-yyyy and the day filter is dd/MM/yyyy. Case 53 passes an
                ' empty day for the whole month, and case 51 uses mode 2.
                If aloma.Inf_de_ServiciosCTRLS(cmspms, diaus, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' Code "14" is shared by all three Inf_de_ServiciosCTRLS cases (44, 51 and
                    ' 53).
                    Lreports.Label1.Text = "14"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If

            Case 45
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeProductosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ProdVendidosporDia(ngrr, 1) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 46
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeProductosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ProdVendidosporDia(ngrr, 2) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 47
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeProductosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ProdVendidosporDia(ngrr, 3) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "1"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 49
                ' The month key is MM-yyyy. Modes 0 to 3 are monthly in cases 49, 54, 59 and 62.
                ' The same modes with a dd/MM/yyyy day are cases 52, 63, 73 and 74.
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 0, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' All eight Rep_MovimientPlaces cases (49, 52, 54, 59, 62, 63, 73 and 74)
                    ' share code "20", which cases 95 to 100 also write.
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 50
                If Not istodaymismo Then ngobs = False
                ' Rep_Product_VenceAgota_list takes no date, so fecha1 and fecha2 play no part in
                ' this case. Its outcome rests on this call alone, and it is shown under code "9".
                If aloma.Rep_Product_VenceAgota_list(0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "9"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 51
                Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ' The day filter uses slashes while the month key uses a dash, and both come from
                ' fecha1. The mode, 2, is the only difference from case 44.
                Dim diaus = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                If aloma.Inf_de_ServiciosCTRLS(cmspms, diaus, 2) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "14"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 52
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 0, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 53
                Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If aloma.Inf_de_ServiciosCTRLS(cmspms, "", 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "14"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 54
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 1, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 56
                ' Inf_PreparaGerenAdmin receives a single dashed day key, and the window gets code
                ' "5".
                If aloma.Inf_PreparaGerenAdmin(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "5"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 57
                ' An open Rfinanciero is closed and disposed first, so the default instance used
                ' below is a new form that receives SetDatosIniciales from scratch.
                If FormIsOpenYet("Rfinanciero") Then
                    Rfinanciero.Close()
                    Rfinanciero.Dispose()
                End If
                ' This report takes slash-separated dates (dd/MM/yyyy), not the dashed form used
                ' by the sales windows.
                Dim seldia As String = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "/" + Format(fecha2.Month, "00") + "/" + CStr(fecha2.Year)
                ' The three zeros and the two False flags are the same on every run of this case;
                ' only the two slashed dates vary.
                Rfinanciero.SetDatosIniciales("", "", seldia, seldia2, "Reporte Financiero", 0, 0, 0, False, False)
                Rfinanciero.MdiParent = Main
                Rfinanciero.Show()
                ' The result is True without a check, since SetDatosIniciales returns nothing
                ' here.
                ngobs = True
            Case 58
                ' Monthly Inf_ChequesInt with mode 1 and a dashed MM-yyyy key, shown under code
                ' "6".
                If aloma.Inf_ChequesInt(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 1) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "6"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 59
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 2, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 60
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeProductosVendidosDiario(ngrr)
                End If
                ' Most sold of the day in the True variant. Case 65 is the same with False,
                ' mirroring the monthly pair of cases 23 and 32, and all four write code "10".
                If aloma.Inf_ProductosMostSealedDay(ngrr, True) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "10"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 61
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' With istodaymismo set, the production preparation runs twice: once here for
                    ' "Itempo" and once below for "temp1".
                    ReportedeProduccionInventarios(ngrr)
                End If
                ' Production data is prepared under "temp1" on every run, and that preparation
                ' must succeed before the monthly query. Under istodaymismo, the "Itempo"
                ' preparation also runs first.
                If ReportedeProduccionInventarios("temp1") Then
                    If aloma.Inf_InvProduccMensual(ngrr, 0) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = "8"
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ngobs = False
                End If
            Case 62
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 3, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 63
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 1, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 64
                ' Monthly Inf_EspecialesAll with an empty day filter. Case 66 adds fecha1's
                ' slashed day, and both open under code "12".
                If aloma.Inf_EspecialesAll(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "12"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 65
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportedeProductosVendidosDiario(ngrr)
                End If
                If aloma.Inf_ProductosMostSealedDay(ngrr, False) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "10"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 66
                If aloma.Inf_EspecialesAll(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "12"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 67 'reporte planificador de descuentos
                ' Mode 0 of Inf_PreparaGerenAdmiSaldos. Case 111 passes 1 with the same dashed day
                ' and opens under the same code "44".
                If aloma.Inf_PreparaGerenAdmiSaldos(0, Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "44"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 68
                If aloma.Inf_Seguridad(Format(fecha1.Month, "00") + CStr(fecha1.Year), Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year), "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "11"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 69
                Dim enfactura As Byte = 0
                ' RepHoteleria receives both dates and enfactura 0, and it is shown without
                ' checking a result, so this case always reports True.
                RepHoteleria.PreparaEntorno(fecha1, fecha2, enfactura)
                RepHoteleria.MdiParent = Main
                RepHoteleria.Show()
                ngobs = True
            Case 70
            Case 71
            Case 72
            Case 73
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 2, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 74
                If aloma.Rep_MovimientPlaces(Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), 3, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "20"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 75
                If Not istodaymismo Then ngobs = False
                ' Rep_Product_AuditoriaEXT takes no date, so the outcome rests on that call alone.
                ' The report opens under code "21".
                If aloma.Rep_Product_AuditoriaEXT() Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "21"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            ' Only the current-data path is allowed here. Without istodaymismo the user is warned
            ' and False returns before any query, so when the query does run, the monthly key
            ' built first has always been replaced by "Itempo".
            Case 76
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReporteGerencialInventarioAll(ngrr)
                Else
                    MsgBox("Este reporte solo aplica al dia de hoy o mensual, no disponible para dias anteriores", MsgBoxStyle.Exclamation, "Reporte fuera de fecha")
                    Return False
                End If
                If aloma.Rep_GerencialInventarioAll(ngrr) Then
                    ' This report opens in web1, not Lreports, so no Lreports title or code is
                    ' written for it.
                    web1.MdiParent = Main
                    web1.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 77
                ' Monthly counterpart of case 76. It has no preparation step and reads the dashed
                ' month key directly.
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If aloma.Rep_GerencialInventarioAll(ngrr) Then
                    web1.MdiParent = Main
                    web1.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 78
                ' The start is forced to day 01 of fecha1's month, so day 17 of month 4 becomes
                ' "01/04/" followed by the year. The end comes from Fin_del_Mes applied to fecha2.
                Dim fc1 = "01/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                ' CStr(fecha2) produces culture-formatted text, and that text is what Fin_del_Mes
                ' receives to give the end of the range.
                Dim fin1 = CStr(Fin_del_Mes(CStr(fecha2)))
                ' Mone.ToString passes the working currency as text. The two empty strings are
                ' passed the same way in case 85, and both cases open under code "28".
                If aloma.Rep_XZ(fc1, fin1, "", "", Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "28"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 79
                ' Inf_RepTranscajasMoney gets both the dashed month and the dashed day of fecha1.
                ' Day 4 of month 8 gives "08-" plus the year and "04-08-" plus the year.
                Dim dias = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If aloma.Inf_RepTranscajasMoney(ngrr, dias) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "30"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 80
                ' esok starts True and is cleared by either failure, so the report runs only when
                ' the list was prepared and a value came back from it.
                Dim esok As Boolean = True
                ' yumanyitemp is cleared first so a value left by an earlier pick cannot count as
                ' this one. Once the dialog closes, an empty value means nothing was chosen.
                yumanyitemp = ""
                If listasimple.PrepararListados(12) Then
                    ' ShowDialog blocks until the list closes, so yumanyitemp is read only after
                    ' the user has picked or cancelled.
                    listasimple.ShowDialog()
                    If yumanyitemp = "" Then esok = False
                Else
                    esok = False
                End If
                If esok Then
                    Dim dias = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    ' Mode 0 selects by user, with the dashed day taken from fecha1 only. Case 81
                    ' passes 1 for the equipment form.
                    If aloma.Inf_RepVitacoPorCajasUserMoneyI(dias, yumanyitemp, 0) Then
                        ' The picked value is appended after a space, so the title names whose
                        ' records the report shows.
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = "30"
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ' Disposing listasimple makes the next use of its default instance a fresh
                    ' form.
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 81
                Dim esok As Boolean = True
                ' Same pick flow as case 80, but list 9 and mode 1 select by equipment instead of
                ' user.
                yumanyitemp = ""
                If listasimple.PrepararListados(9) Then
                    listasimple.ShowDialog()
                    If yumanyitemp = "" Then esok = False
                Else
                    esok = False
                End If
                If esok Then
                    Dim dias = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    If aloma.Inf_RepVitacoPorCajasUserMoneyI(dias, yumanyitemp, 1) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = "30"
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un Equipo válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            ' Client-filtered range report. The first "|" field of yumanyitemp becomes the filter
            ' passed to Inf_EPrepareRangoFullNew, and the second field is appended to the title.
            Case 82
                yumanyitemp = ""
                Dim fepa() As String
                ' The checkbox caption is set before ShowDialog so the dialog opens with it.
                listaClientes.chkopcion.Text = "Agregar Resultados a Reportes H"
                listaClientes.ShowDialog()
                ' Appending "|" before splitting guarantees at least two elements, so fepa(1)
                ' exists even when nothing was picked. An empty yumanyitemp gives {"", ""}, and
                ' "A|B" gives {"A", "B", ""}.
                fepa = Split(yumanyitemp + "|", "|")
                ' A value with no "|" still passes this check. For example "A" splits into {"A",
                ' ""}, so the title gets only a trailing space.
                If fepa(0) <> "" Then
                    If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 0, 0, fepa(0), 0) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + fepa(1)
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = "3"
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ' Disposing listaClientes gives the next pick a fresh default instance.
                    listaClientes.Dispose()
                    MsgBox("¡No se pudo seleccionar un Cliente específico!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            ' Case 83 repeats case 82 call for call, with the same dialog, split, filter and code
            ' "3".
            Case 83
                yumanyitemp = ""
                Dim fepa() As String
                listaClientes.chkopcion.Text = "Agregar Resultados a Reportes H"
                listaClientes.ShowDialog()
                ' The extra "|" keeps fepa(1) in range when the dialog leaves yumanyitemp empty or
                ' without a second field.
                fepa = Split(yumanyitemp + "|", "|")
                If fepa(0) <> "" Then
                    If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 0, 0, fepa(0), 0) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + fepa(1)
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = "3"
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listaClientes.Dispose()
                    MsgBox("¡No se pudo seleccionar un Cliente específico!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 84
                Dim esok As Boolean = True
                ' The same user list as case 80 is used, but the result is passed on to
                ' VitacoradeUsuario instead of being shown in Lreports.
                yumanyitemp = ""
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                    If yumanyitemp = "" Then esok = False
                Else
                    esok = False
                End If
                If esok Then
                    ' prepespcial is created before the query but used only when the query
                    ' succeeds.
                    Dim prepespcial As New Espreports
                    Dim c9 As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    If aloma.Inf_RepVitacoPorCajasUserMoneyI(c9, yumanyitemp, 0) Then
                        ' c8 is one pipe-joined record. It holds "Histórico", the day, lblp4 to
                        ' lblp19, a literal 0, lblp20 to lblp22 and then lblp1 to lblp3. Every
                        ' field sits at a fixed position, so inserting, removing or reordering one
                        ' shifts all later fields. The Lreports labels are read after the
                        ' successful call even though Lreports is never shown here.
                        Dim c8 As String = "Histórico|" + c9 + "|" + Lreports.lblp4.Text + "|" + Lreports.lblp5.Text + "|" + Lreports.lblp6.Text + "|" + Lreports.lblp7.Text + "|" + Lreports.lblp8.Text + "|" + Lreports.lblp9.Text + "|" + Lreports.lblp10.Text + "|" + Lreports.lblp11.Text + "|" + Lreports.lblp12.Text + "|" + Lreports.lblp13.Text + "|" + Lreports.lblp14.Text + "|" + Lreports.lblp15.Text + "|" + Lreports.lblp16.Text + "|" + Lreports.lblp17.Text + "|" + Lreports.lblp18.Text + "|" + Lreports.lblp19.Text + "|" + CStr(0) + "|" + Lreports.lblp20.Text + "|" + Lreports.lblp21.Text + "|" + Lreports.lblp22.Text + "|" + Lreports.lblp1.Text + "|" + Lreports.lblp2.Text + "|" + Lreports.lblp3.Text
                        ' The day string is converted from dd-MM-yyyy to dd/MM/yyyy for this call;
                        ' the earlier call received the dashed form.
                        prepespcial.VitacoradeUsuario(yumanyitemp, yumanyitemp, Replace(c9, "-", "/"), c8)
                        ' No window from this form is shown here. True means only that the query
                        ' succeeded and VitacoradeUsuario was called.
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un Operador o Equipo válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 85 '28
                ' Both ends use slashes. Day 9 of month 1 to day 20 of month 1 gives "09/01/" and
                ' "20/01/", each followed by the year.
                Dim fc1 = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                ' Unlike case 78, both ends are taken as given, with no snapping to month start or
                ' end.
                Dim fin1 = Format(fecha2.Day, "00") + "/" + Format(fecha2.Month, "00") + "/" + CStr(fecha2.Year)
                If aloma.Rep_XZ(fc1, fin1, "", "", Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "28"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 86 '32
                Dim mesr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim dia0 As String = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                ' The dashed month locates the data and the slashed day narrows it. Case 87 passes
                ' an empty day instead, for the whole month.
                If aloma.Inf_RepTasasChange(mesr, dia0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' 32.ToString yields "32"; cases 89 to 92 reuse this same code.
                    Lreports.Label1.Text = 32.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 87 '32
                Dim mesr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If aloma.Inf_RepTasasChange(mesr, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 32.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 88 '33
                Dim fc1 = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                Dim fin1 = Format(fecha2.Day, "00") + "/" + Format(fecha2.Month, "00") + "/" + CStr(fecha2.Year)
                ' Inf_ReporteDescuentosGral over a slashed range in mode 0, shown under code "33".
                If aloma.Inf_ReporteDescuentosGral(fc1, fin1, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 33.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 89
                Dim mesr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ' Inf_EntradaLiquor for the whole month, with an empty day. Case 90 narrows it to
                ' fecha1's slashed day, and cases 91 and 92 do the same with Inf_SalidaLiquor.
                If aloma.Inf_EntradaLiquor(mesr, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 32.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 90
                Dim mesr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim dia0 As String = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                If aloma.Inf_EntradaLiquor(mesr, dia0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 32.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 91
                Dim mesr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If aloma.Inf_SalidaLiquor(mesr, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 32.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 92
                Dim mesr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim dia0 As String = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                If aloma.Inf_SalidaLiquor(mesr, dia0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 32.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 93
                If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 0, 0, "", 1) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 94
                If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 0, 0, "", 2) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 95
                yumanyitemp = ""
                ' Unlike cases 80, 81 and 84, there is no esok flag here. The empty check of
                ' yumanyitemp covers both a list that failed to prepare and a pick that returned
                ' nothing.
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                End If
                ' When PrepararListados fails, no dialog opens and yumanyitemp stays empty, so
                ' this branch reports no valid user.
                If yumanyitemp <> "" Then
                    Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    ' The month key is MM-yyyy with an empty day. The last argument (0, 1, 2)
                    ' selects the variant, and cases 98 to 100 repeat these with a dd/MM/yyyy day.
                    If aloma.Inf_RepPayOtherListUser(cmspms, yumanyitemp, "", 0) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        ' 20.ToString gives "20", the same code the Rep_MovimientPlaces cases
                        ' write as a literal.
                        Lreports.Label1.Text = 20.ToString
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ' listasimple is disposed on this path even when PrepararListados failed and
                    ' the dialog never opened.
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 96
                yumanyitemp = ""
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                End If
                If yumanyitemp <> "" Then
                    Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    If aloma.Inf_RepPayOtherListUser(cmspms, yumanyitemp, "", 1) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = 20.ToString
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 97
                yumanyitemp = ""
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                End If
                If yumanyitemp <> "" Then
                    Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    If aloma.Inf_RepPayOtherListUser(cmspms, yumanyitemp, "", 2) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = 20.ToString
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 98
                yumanyitemp = ""
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                End If
                If yumanyitemp <> "" Then
                    Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    Dim dias = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                    ' Daily variant of case 95: the same user pick and mode 0, with fecha1's
                    ' slashed day as the third argument. Cases 99 and 100 do the same for modes 1
                    ' and 2.
                    If aloma.Inf_RepPayOtherListUser(cmspms, yumanyitemp, dias, 0) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = 20.ToString
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 99
                yumanyitemp = ""
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                End If
                If yumanyitemp <> "" Then
                    Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    Dim dias = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                    If aloma.Inf_RepPayOtherListUser(cmspms, yumanyitemp, dias, 1) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = 20.ToString
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If

            Case 100
                yumanyitemp = ""
                If listasimple.PrepararListados(12) Then
                    listasimple.ShowDialog()
                End If
                If yumanyitemp <> "" Then
                    Dim cmspms As String = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                    Dim dias = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                    If aloma.Inf_RepPayOtherListUser(cmspms, yumanyitemp, dias, 2) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = 20.ToString
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un usuario válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If

            Case 101 'reporte de productos o servicios segun determinados productos o Servicios
                If Not istodaymismo Then ngobs = False
                ' Rep_Product_ByDetermination takes no date, and the report opens under code "34".
                If aloma.Rep_Product_ByDetermination() Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "34"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 102
                'Seleccion del vendedor por usuario
                yumanyitemp = ""
                ' List 22 is used here and in case 103, where cases 80, 84 and 95 to 100 use list
                ' 12 and case 81 uses list 9.
                If listasimple.PrepararListados(22) Then
                    listasimple.ShowDialog()
                End If
                If yumanyitemp <> "" Then

                    ' Mode 0 with the flag 1 filters the range by the chosen seller; case 103 uses
                    ' mode 1.
                    If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 0, 1, yumanyitemp, 0) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = "3"
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                    ' listasimple is disposed on both paths here, not only on failure.
                    listasimple.Dispose()
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un Vendedor válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False

                End If
            Case 103
                'Seleccion del Vendedor por Moneda I
                yumanyitemp = ""
                If listasimple.PrepararListados(22) Then
                    listasimple.ShowDialog()
                End If
                If yumanyitemp <> "" Then
                    If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 1, 1, yumanyitemp, 0) Then
                        Lreports.lbltitulor.Text = lbltitulo.Text + " " + yumanyitemp
                        Lreports.MdiParent = Main
                        Lreports.Label1.Text = "3"
                        Lreports.Show()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                    listasimple.Dispose()
                Else
                    listasimple.Dispose()
                    MsgBox("¡No se pudo seleccionar un Vendedor válido!", MsgBoxStyle.Exclamation, "Error de Datos")
                    ngobs = False
                End If
            Case 104
                If aloma.Inf_EPrepareRangoFullNew(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", "", 5, 0, "", 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "3"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 105
                Dim prepespcial As New Espreports
                ' Always True; the outcome of preparing the mail is not checked.
                prepespcial.PrepararelCorreoaEnviar(False)
                ngobs = True
            Case 106 '35
                ' Rep_GerencialValorizadoInventarAll takes no arguments, so neither date matters.
                ' The report opens under code "35".
                If aloma.Rep_GerencialValorizadoInventarAll() Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 35.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If

            Case 107 '36 reporte por empresas
                ' Rep_ClientesAll_List gets mode 3 and no date, so the chosen range does not
                ' affect this list.
                If aloma.Rep_ClientesAll_List(3) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 36.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 108 '38
                ' Inf_ReporteDocsIGTF takes a slashed range and the currency text, and the report
                ' opens under code "38".
                If aloma.Inf_ReporteDocsIGTF(Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "/" + Format(fecha2.Month, "00") + "/" + CStr(fecha2.Year), Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 38.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 109 '39
                ' A dashed range with an empty third filter and the currency text, shown under
                ' code "39".
                If aloma.Rep_ReportedeProductosAndServicesVendidosInDoc(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), "", Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 39.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 110 '43 saldos en inventarios
                ' Rep_SaldosInventariosDiarios receives the dashed range and the currency text,
                ' and the report opens under code "43".
                If aloma.Rep_SaldosInventariosDiarios(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year), Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year), Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = 43.ToString
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 111 '44 reporte planificador de Saldos
                If aloma.Inf_PreparaGerenAdmiSaldos(1, Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "44"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 112
                ' The month is not zero-padded here, unlike the other keys. Months 1 to 9 add one
                ' digit and months 10 to 12 add two, so the key length varies before YoSoy is
                ' appended.
                If aloma.Inf_ErroresFact(CStr(fecha1.Year) + CStr(fecha1.Month) + YoSoy) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' Code "11" is shared with the Inf_Seguridad cases 25 and 68.
                    Lreports.Label1.Text = "11"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 113 'RECIBIDO DE TRASLADOS DE INVENTARIO
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ' Under "Itempo" the received transfers are prepared before
                    ' Inf_InvTrasladoRecibido reads them, and the report opens under code "45".
                    ReportedeTrasladosRecibido(ngrr)
                End If
                If aloma.Inf_InvTrasladoRecibido(ngrr, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "45"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 114 ' DESGLOSE DE TICKETS SIN PROCESAR
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ' Whole-month breakdown with an empty day, under code "15". Case 115 adds fecha1's
                ' slashed day and switches the code to "26".
                If aloma.Inf_TicketsDesgloseSinProcesar(ngrr, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "15"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 115 ' DESGLOSE DE TICKETS SIN PROCESAR DIA
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If aloma.Inf_TicketsDesgloseSinProcesar(ngrr, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "26"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 116 'ENTRADAS POR PROPOSITO DE COMPRAS APROBADAS
                ngrr = Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportePorDepartamento(ngrr, 0)
                End If
                If aloma.Inf_DepMarProv_mensual(ngrr, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "16"
                    If aloma.Rep_EpropositoMensual(ngrr, 0) Then
                        Lreports.lblmor.Tag = 1
                        Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                    End If
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 117
                ngrr = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                If istodaymismo Then
                    ngrr = "Itempo"
                    ReportePorDepartDiario(ngrr, 0)
                End If
                If aloma.Inf_DepMarProv_diario(ngrr, 0) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "16"
                    ' Same as case 5: under "Itempo", the sold-products preparation must run
                    ' before Rep_PrepararPropositoDiario reads that key.
                    If ngrr = "Itempo" Then ReportedeProductosVendidosDiario(ngrr)
                    If aloma.Rep_PrepararPropositoDiario(ngrr, 0) Then
                        Lreports.lblmor.Tag = 3
                        Lreports.lblmor.Text = "Doble Click sobre la Registro Seleccionado para ver mas detalles"
                    End If
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 118
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                RventasNew.Text = "Reporte de Ventas del día " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.CmbMoving.Enabled = False
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                RventasNew.Date2.Value = CDate(seldia2)
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    If RventasNew.Db1.Rows.Count > 0 Then
                        RventasNew.Show()
                        ' Same show, click, close and dispose sequence as case 10, but it triggers
                        ' the tips menu action.
                        RventasNew.MnuReportePropinas.PerformClick()
                        RventasNew.Close()
                        RventasNew.Dispose()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ngobs = False
                End If
            Case 119
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                RventasNew.Text = "Reporte de Ventas del día " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.CmbMoving.Enabled = False
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                RventasNew.Date2.Value = CDate(seldia2)
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    If RventasNew.Db1.Rows.Count > 0 Then
                        RventasNew.Show()
                        ' Same sequence, triggering the waiter services menu action.
                        RventasNew.MnuServiciosMesoneros.PerformClick()
                        RventasNew.Close()
                        RventasNew.Dispose()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ngobs = False
                End If
            Case 120
                ' CStr on a Date uses the current culture's format and may include a time, so
                ' these strings do not match the dd-MM-yyyy keys used elsewhere.
                Dim tk_nm As String = CStr(fecha1)
                Dim fin_tk_nm As String = CStr(fecha2)
                ' Mode 0 here and 1 in case 121, both with the currency text and under code "48".
                If aloma.Inf_ProductosMasVendidosInDoc(tk_nm, fin_tk_nm, 0, Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "48"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 121
                Dim tk_nm As String = CStr(fecha1)
                Dim fin_tk_nm As String = CStr(fecha2)
                If aloma.Inf_ProductosMasVendidosInDoc(tk_nm, fin_tk_nm, 1, Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "48"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 122
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim seldia2 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                RventasNew.Text = "Reporte de Sub Departamentos " + seldia
                RventasNew.Date1.Enabled = True
                RventasNew.Date2.Enabled = True
                RventasNew.InicioReporte()
                RventasNew.CmbMoving.Enabled = False
                RventasNew.CmbMoving.Text = "POR RANGO"
                RventasNew.lblCriterio.Text = "Todos"
                RventasNew.Date1.Value = CDate(seldia)
                RventasNew.Date2.Value = CDate(seldia2)
                If RventasNew.CargarRepDocs("Todos", "", seldia, seldia2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
                    If RventasNew.Db1.Rows.Count > 0 Then
                        RventasNew.Show()
                        ' Same sequence, triggering the sub-department menu action; the window
                        ' title set above is only visible during this short show.
                        RventasNew.SubDepartamentosToolStripMenuItem.PerformClick()
                        RventasNew.Close()
                        RventasNew.Dispose()
                        ngobs = True
                    Else
                        ngobs = False
                    End If
                Else
                    ngobs = False
                End If
            Case 123 'reporte de aperturas
                Dim seldia As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                ' Rep_CicloVidaPlacesOpenClose gets one dashed day and an empty second filter.
                ' Code "9" is also the code of case 50.
                If aloma.Rep_CicloVidaPlacesOpenClose(seldia, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "9"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            ' Product sold in a range. The product is picked in Busqueda first, and the case
            ' returns False if Busqueda is already open or nothing is picked.
            Case 124
                Dim c9 As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim c7 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)
                yumanyitemp = ""
                ' ShowDialog throws on a form that is already visible, so an open Busqueda ends
                ' the case with False before any setup is written to it.
                If FormIsOpenYet("Busqueda") Then Return False
                Busqueda.lblllamada.Text = "hist1"
                Busqueda.Tladd.Enabled = True
                Busqueda.TextBox1.Focus()
                Busqueda.ShowDialog()
                ' An empty yumanyitemp after the dialog means no product came back. False then
                ' returns directly, without the message the list-based cases show.
                If yumanyitemp = "" Then Return False
                ' The dates go as culture text from CStr, the same form used in cases 120, 121 and
                ' 128 to 132.
                If aloma.Inf_ProductoVendidoenRango(CStr(fecha1), CStr(fecha2), yumanyitemp, Mone.ToString) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "47"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 125 'Trazabilidad archivo Log Main
                ' The key is the unpadded month, then the four-digit year, then a literal "7".
                ' Month 3 gives "3", the year and "7"; month 11 gives "11", the year and "7".
                If aloma.Inf_TrazasLog(CStr(fecha1.Month) + CStr(fecha1.Year) + "7", "", "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "49"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 126 'Trazabilidad archivo Log Main Diario
                Dim c7 As String = Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" + CStr(fecha1.Year)
                ' Same unpadded month-year-"7" key as case 125. The day filter c7 uses dd/MM/yyyy
                ' with slashes.
                If aloma.Inf_TrazasLog(CStr(fecha1.Month) + CStr(fecha1.Year) + "7", c7, "") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    ' Case 125 opens under "49", but this daily variant writes "48", the code of
                    ' cases 120, 121 and 127.
                    Lreports.Label1.Text = "48"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 127 'auditoria de cambios y remociones
                ' Uses the same unpadded month, year and "7" key shape as cases 125 and 126.
                If aloma.Inf_auditoriadeCambios(CStr(fecha1.Month) + CStr(fecha1.Year) + "7") Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "48"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 128 'Trazabilidad archivo del Sistema
                ' The dates are passed as culture-formatted CStr text, not as padded keys.
                If aloma.Inf_auditoriaBaseDatosOutside(CStr(fecha1), CStr(fecha2)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "49"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 129 'Critica Trazabilidad archivo del Sistema
                ' Same culture-text range as case 128, through
                ' Inf_auditoriaBaseDatosOutsideCriticos, and also under code "49".
                If aloma.Inf_auditoriaBaseDatosOutsideCriticos(CStr(fecha1), CStr(fecha2)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "49"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 130
                ' Only fecha1 is passed, as culture text. Case 131 calls the same function and
                ' differs only in returning directly.
                If aloma.Inf_ProductConteoManualDiario(CStr(fecha1)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "50"
                    Lreports.Show()
                    ngobs = True
                Else
                    ngobs = False
                End If
            Case 131
                If aloma.Inf_ProductConteoManualDiario(CStr(fecha1)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "50"
                    Lreports.Show()
                    ' Returns directly instead of through ngobs; the result is the same as setting
                    ' it.
                    Return True
                Else
                    Return False
                End If
            Case 132
                Dim c9 As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" + CStr(fecha1.Year)
                Dim c7 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" + CStr(fecha2.Year)

                ' Inf_ProductSealedEstruturated gets both dates as culture text, and like case 131
                ' this case returns directly under code "50".
                If aloma.Inf_ProductSealedEstruturated(CStr(fecha1), CStr(fecha2)) Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "50"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
        End Select
        ' Every case that does not return directly ends here with the flag set in its branch.
        Return ngobs
    End Function
End Class
