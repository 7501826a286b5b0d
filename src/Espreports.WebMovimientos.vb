' Turns report data into HTML fragments returned as strings. Each function first runs a load call
' on an object reached by name (Rfinanciero, RventasNew, BalanceEmpresa, aloma with Lreports). It
' then reads grid cells and label texts into titled tables. Each function returns an empty string
' when its load fails or yields no rows. RventasNew and Lreports are closed and disposed once
' their labels have been read. The daily functions take the report day from Main.lblfecaja's text.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Text
Imports Microsoft.VisualBasic

Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing


Partial Public Class Espreports

#Region "HotelHTMLFORMED"

    ''' <summary>
    ''' Builds up to four tables for the cash date. It returns "" when DbTotalMedios is empty, and
    ''' that check runs before RventasNew is touched. Otherwise the movements table and the totals
    ''' table are always emitted. The two summary tables are added only when CargarRepDocs returns
    ''' True and Db1 has rows.
    ''' </summary>
    Public Function RepWeb_MovimientosDiarios() As String
        Dim sb As New System.Text.StringBuilder()

        ' Passing Main.lblfecaja.Text as both the start and the end limits the financial load to
        ' that single day. The guard that follows tests DbTotalMedios rather than Dbcaja, so the
        ' result hinges on the totals grid having rows.
        Rfinanciero.SetDatosIniciales("", "", Main.lblfecaja.Text, Main.lblfecaja.Text, "Reporte Financiero", 0, 0, 0, False, True)
        If Rfinanciero.DbTotalMedios.RowCount = 0 Then Return ""

        sb.Length = 0
        sb.Append("<h2 style=""color:#039"">Reporte financiero Todos los movimientos</h2>")
        sb.Append("<h5 style=""color:#900"">Todos los movimientos de dinero</h5>")
        sb.Append("<table width=auto border='1'>")
        ' Mone's text is concatenated into the fifth header, so the converted-total column names
        ' the reference currency.
        sb.Append("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th><th bgcolor='#D0DFDF' align='left' scope='col'>Descripción de Medio</th><th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th><th bgcolor='#D0DFDF' align='right' scope='col'>Total Medio</th><th bgcolor='#D0DFDF' align='right' scope='col'>Total " & Mone.ToString & "</th><th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th><th bgcolor='#D0DFDF' align='left' scope='col'>Extras</th></tr>")
        ' Cells are read as Item(column, row). Only columns 1, 2, 3, 9 and 20 of Dbcaja appear, in
        ' that order.
        For i = 0 To Rfinanciero.Dbcaja.Rows.Count - 1
            ' In VB, + binds tighter than &, so i + 1 is computed before concatenation: the first
            ' row (i = 0) is numbered "1". The literal spans several source lines, so its line
            ' breaks and indentation go into the HTML, where browsers collapse them.
            sb.Append("<tr><td>" & i + 1 & "</td>
            <td align='left'>" & Rfinanciero.Dbcaja.Item(1, i).Value & "</td>
              <td align='left'>" & Rfinanciero.Dbcaja.Item(2, i).Value & "</td>
          <td align='right'>" & Rfinanciero.Dbcaja.Item(3, i).Value & "</td>
            <td align='right'>" & Rfinanciero.Dbcaja.Item(9, i).Value & "</td>
            <td align='left'>" & Rfinanciero.Dbcaja.Item(20, i).Value & "</td>
            </tr>")
        Next
        sb.Append("</table>")

        sb.Append("<h2 style=""color:#039"">Reporte financiero - Total de Medios</h2>")
        sb.Append("<h5 style=""color:#900"">Suma de todos los medios de Pago y Cobro</h5>")
        sb.Append(ControlChars.CrLf)
        sb.Append("<table width=auto border='1'>")
        ' This header has four columns, matching the four cells each DbTotalMedios row produces
        ' below.
        sb.Append("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th><th bgcolor='#D0DFDF' align='left' scope='col'>Descripción de Medio</th><th bgcolor='#D0DFDF' align='right' scope='col'>Total Medio</th><th bgcolor='#D0DFDF' align='right' scope='col'>Total " & Mone.ToString & "</th></tr>")
        ' DbTotalMedios columns 1, 2 and 3 give the method description, the total in that method
        ' and the total in Mone's currency. Rows are numbered from 1 as above.
        For i = 0 To Rfinanciero.DbTotalMedios.Rows.Count - 1
            sb.Append("<tr><td>" & i + 1 & "</td>
            <td align='left'>" & Rfinanciero.DbTotalMedios.Item(1, i).Value & "</td>
          <td align='right'>" & Rfinanciero.DbTotalMedios.Item(2, i).Value & "</td>
            <td align='right'>" & Rfinanciero.DbTotalMedios.Item(3, i).Value & "</td>
            </tr>")
        Next
        sb.Append("</table>")
        sb.Append(ControlChars.CrLf)

        ' Sets up RventasNew as though a one-day range had been chosen. Both date pickers are
        ' enabled and InicioReporte runs. Then the mode combo is locked and the criterion is
        ' fixed.
        RventasNew.Date1.Enabled = True
        RventasNew.Date2.Enabled = True
        RventasNew.InicioReporte()
        RventasNew.CmbMoving.Enabled = False
        ' CmbMoving.Text and lblCriterio.Text are assigned here and passed back as arguments to
        ' CargarRepDocs. These assignments therefore decide the mode and criterion the load
        ' receives.
        RventasNew.CmbMoving.Text = "POR RANGO"
        RventasNew.lblCriterio.Text = "Todos"
        ' Both pickers take the same text used for Rfinanciero, so the financial tables and the
        ' summary tables cover the same day.
        RventasNew.Date1.Value = Main.lblfecaja.Text
        RventasNew.Date2.Value = Main.lblfecaja.Text

        If RventasNew.CargarRepDocs("Todos", "", Main.lblfecaja.Text, Main.lblfecaja.Text, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, "", "", "", True, False, Mone.ToString, 0) Then
            If RventasNew.Db1.Rows.Count > 0 Then

                ' The general totals come from label texts that the load filled, not from grid
                ' cells. Each row pairs LblTitN with LblCampoN and appends Lblmoneda's text to the
                ' title.
                sb.Append("<h2 style=""color:#039"">Totales Generales</h2>")
                sb.Append("<h5 style=""color:#900"">Discriminación de sumas de forma general</h5>")
                sb.Append("<table width=auto border='1'>")
                sb.Append(
                    "<tr>
<th bgcolor='#D0DFDF' align='right' scope='col'>Conceptos</th>
<th bgcolor='#D0DFDF' align='right' scope='col'>Monto Valor</th></tr>")

                ' Rows 1 to 23 follow one fixed order. Adding or removing a label pair means
                ' adding or removing its row here by hand.
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit1.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo1.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit2.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo2.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit3.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo3.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit4.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo4.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit5.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo5.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit6.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo6.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit7.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo7.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit8.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo8.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit9.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo9.Text & "</td></tr>")

                sb.Append("<tr><td align='right'>" & RventasNew.LblTit10.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo10.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit11.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo11.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit12.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo12.Text & "</td></tr>")

                sb.Append("<tr><td align='right'>" & RventasNew.LblTit13.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo13.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit14.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo14.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit15.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo15.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit16.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo16.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit17.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo17.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit18.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo18.Text & "</td></tr>")

                sb.Append("<tr><td align='right'>" & RventasNew.LblTit19.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo19.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit20.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo20.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit21.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo21.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.LblTit22.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo22.Text & "</td></tr>")

                sb.Append("<tr><td align='right'>" & RventasNew.LblTit23.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo23.Text & "</td></tr>")
                ' The final row has a fixed title rather than a LblTit label and shows
                ' LblCampo24's text. It is the only row whose title does not come from the form.
                sb.Append("<tr><td align='right'>" & "Total General + IGTF" & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo24.Text & "</td></tr>")


                sb.Append("</table>")
                sb.Append(ControlChars.CrLf)


                ' The fiscal table follows the same title-plus-currency pattern and reads the lt
                ' and lte labels instead.
                sb.Append("<h2 style=""color:#039"">Totales fiscales</h2>")
                sb.Append("<h5 style=""color:#900"">Discriminación de totales fiscales afectados</h5>")
                sb.Append("<table width=auto border='1'>")
                sb.Append(
                    "<tr>
<th bgcolor='#D0DFDF' align='right' scope='col'>Conceptos</th>
<th bgcolor='#D0DFDF' align='right' scope='col'>Monto Valor</th></tr>")


                ' Pairs ltN with lteN for N from 1 to 16. Each title gets Lblmoneda's text
                ' appended, just as in the general totals.
                sb.Append("<tr><td align='right'>" & RventasNew.lt1.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte1.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt2.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte2.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt3.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte3.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt4.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte4.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt5.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte5.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt6.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte6.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt7.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte7.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt8.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte8.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt9.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte9.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt10.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte10.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt11.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte11.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt12.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte12.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt13.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte13.Text & "</td></tr>")

                sb.Append("<tr><td align='right'>" & RventasNew.lt14.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte14.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt15.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte15.Text & "</td></tr>")
                sb.Append("<tr><td align='right'>" & RventasNew.lt16.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte16.Text & "</td></tr>")
                sb.Append("</table>")

            End If
        End If

        ' Close and Dispose run after every label has been read, whether or not the load succeeded.
        ' Moving them above the reads would leave nothing to read.
        RventasNew.Close()
        RventasNew.Dispose()

        Return sb.ToString()

    End Function

    'PARA HOTEL
    Public Function RepWeb_MovimientosDiariosOLD() As String
        Dim sb As New System.Text.StringBuilder()

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Runs BalanceEmpresa.preparartodo and tabulates db1 with a totals row and a currency
    ''' footnote. It returns "" when db1 has no rows after that call.
    ''' </summary>
    Public Function RepWeb_Administrativo() As String

        Dim sb As New System.Text.StringBuilder()
        BalanceEmpresa.preparartodo()

        If BalanceEmpresa.db1.RowCount = 0 Then Return ""

        sb.Length = 0
        sb.Append("<h2 style=""color:#039"">Reporte Administrativo</h2>")
        sb.Append("<h5 style=""color:#900"">Detalle de las transacciones relevantes.</h5>")
        sb.Append("<table width=auto border='1'>")
        sb.Append("<tr><th bgcolor='#D0D5FD'  scope='col'>#</th><th bgcolor='#D0D5FD' align='right' scope='col'>Descripci&oacute;n</th><th bgcolor='D0D5FD' align='right' scope='col'>Monto Valor A</th><th bgcolor='D0D5FD' align='right' scope='col'>Monto Valor B</th></tr>")

        Dim i As Integer = 0
        ' f is RowCount - 1, so an empty grid never reaches the loop; the guard above has already
        ' returned.
        Dim f As Integer = BalanceEmpresa.db1.RowCount - 1
        For i = 0 To f
            ' db1 columns 0, 1 and 2 fill Descripción, Monto Valor A and Monto Valor B. The row
            ' number is i + 1.
            sb.Append("<tr><td>" & i + 1 & "</td> <td align='right'>" & BalanceEmpresa.db1.Item(0, i).Value & "</td><td align='right'>" & BalanceEmpresa.db1.Item(1, i).Value & "</td><td align='right'>" & BalanceEmpresa.db1.Item(2, i).Value & "</td></tr>")
        Next

        ' Reads lbla and lblb as they stand after preparartodo instead of summing the rows here. A
        ' leading blank cell keeps the bold totals under the A and B columns.
        sb.Append("<tr><td>&nbsp;</td> <td align='right'><strong>Total General " + Mone.ToString() + "</strong></td><td align='right'><strong>" & BalanceEmpresa.lbla.Text & "</strong></td><td align='right'><strong>" & BalanceEmpresa.lblb.Text & "</strong></td></tr>")

        sb.Append("</table>")
        ' The footnote notes that amounts in currencies other than Mone's are folded into the Mone
        ' total.
        sb.Append("<h6>(**) En la suma aparecen las monedas distintas a (" & Mone.ToString & ") sumadas como parte del monto en " & Mone.ToString & "</h6>")

        Return sb.ToString()


    End Function

    ''' <summary>
    ''' Department sales for the day. ModMain.ReportePorDepartDiario must return True, and
    ''' aloma.Inf_DepMarProv_diario must then return True. Both get Name and 0. If either returns
    ''' False, the function returns "" at once.
    ''' </summary>
    Public Function RepWeb_MovimientosDepart() As String


        Dim sb As New System.Text.StringBuilder()
        Dim Name As String
        Name = "Itempo"

        If ModMain.ReportePorDepartDiario(Name, 0) Then
            If aloma.Inf_DepMarProv_diario(Name, 0) = False Then Return ""
        Else
            Return ""
        End If

        ' Lreports is closed and disposed both on this empty-grid path and after the table is
        ' built. Every path that reaches this check therefore releases it before returning.
        If Lreports.Dbh.RowCount = 0 Then
            Lreports.Close()
            Lreports.Dispose()
            Return ""
        End If

        sb.Length = 0
        sb.Append("<h2 style=""color:#039"">Reporte de Ventas por Departamentos</h2>")
        sb.Append("<h5 style=""color:#900"">Listado resumido de Ventas por departamentos.</h5>")
        sb.Append("<table width=auto border='1'>")
        ' The gross-total header embeds IVApais's text as well as Mone's. The cost column names
        ' Mone's text only.
        sb.Append("<tr><th bgcolor='#D0D5FD'  scope='col'>#</th><th bgcolor='#D0D5FD' scope='col'>ID</th><th bgcolor='#D0D5FD' align='right' scope='col'>Descripci&oacute;n</th><th bgcolor='#D0D5FD' align='right' scope='col'>Cantidades</th><th bgcolor='#D0D5FD' align='right' scope='col'>Total Bruto (S/" & IVApais.ToString & ") " + Mone.ToString() + "</th><th bgcolor='#D0D5FD' align='right' scope='col'>Costo Salidas " + Mone.ToString() + "</th></tr>")

        Dim i As Integer = 0
        Dim f As Integer = Lreports.Dbh.RowCount - 1

        For i = 0 To f
            ' Dbh columns 0 to 4 give ID, description, quantity, gross total and cost, each in its
            ' own cell after the row number.
            sb.Append("<tr><td>" & i + 1 & "</td><td align='right'>" & Lreports.Dbh.Item(0, i).Value & "</td><td align='right'>" & Lreports.Dbh.Item(1, i).Value & "</td><td align='right'>" & Lreports.Dbh.Item(2, i).Value & "</td>" & "<td align='right'>" & Lreports.Dbh.Item(3, i).Value & "</td><td align='right'>" & Lreports.Dbh.Item(4, i).Value & "</td></tr>")
        Next
        ' The two leading blank cells put the "Totales" caption under Descripción. lblp1, lblp2
        ' and lblp3 then line up under Cantidades, Total Bruto and Costo Salidas.
        sb.Append("<tr><td>&nbsp;</td><td>&nbsp;</td><td align='right'><strong>Totales " + Mone.ToString() + "</strong></td><td align='right'>" & Lreports.lblp1.Text & "</td><td align='right'>" & Lreports.lblp2.Text & "</td><td align='right'>" & Lreports.lblp3.Text & "</td></tr>")
        sb.Append("</table>")
        ' The footnote says that services sold with CTRL+S belong to no department and so are left
        ' out of these totals.
        sb.Append("<h6>(**) Los totales de ventas por departamentos no incluyen los montos vendidos por servicios CTRL+S, ya que estos no pertenecen a ningún departamento</h6>")


        ' Released only after the lblp labels have been read on the line above.
        Lreports.Close()
        Lreports.Dispose()

        Return sb.ToString()

    End Function

    ''' <summary>
    ''' Lists out-of-stock products from aloma.Rep_Product_VenceAgota_list(0). It returns "" when
    ''' that call returns False. When it succeeds but Dbh is empty, Lreports is closed and disposed
    ''' before returning "".
    ''' </summary>
    Public Function RepWeb_ProdAgotados() As String

        If aloma.Rep_Product_VenceAgota_list(0) = False Then Return ""
        If Lreports.Dbh.RowCount = 0 Then
            Lreports.Close()
            Lreports.Dispose()
            Return ""
        End If

        Dim sb As New System.Text.StringBuilder()
        sb.Length = 0

        sb.Append("<h2 style=""color:#039"">Productos Agotados</h2>")
        ' The heading shows the row count. With 3 rows it reads "Existen 3 Productos…" and the
        ' loop numbers the rows 1 to 3.
        sb.Append("<h5 style=""color:#900"">Existen " & Lreports.Dbh.RowCount & " Productos que alcanzaron la existencia agotada!</h5>")
        Dim c As Integer = 0

        ' Only the Código and description headers set a grey background. Every header and cell
        ' carries a ftit4 or ftit5 class for styling from outside this string.
        sb.Append("<table width=auto border='1'><tr><th class='ftit4' scope='col'>#</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Descripcón y Departamento</th><th scope='col' align='right' class='ftit4'>Existencia Actual</th><th scope='col' align='right' class='ftit4'>Existencia Minima</th></tr>")
        Dim f As Integer = Lreports.Dbh.Rows.Count - 1
        For c = 0 To f
            ' The description cell joins columns 1 and 2 with " - ", so values "A" and "B" show as
            ' "A - B". Columns 3 and 4 hold current and minimum stock, right-aligned.
            sb.Append("<tr><td class='ftit5'>" & c + 1 & "</td> <td class='ftit5'>" & Lreports.Dbh.Item(0, c).Value & "</td>" & "<td class='ftit5'>" & Lreports.Dbh.Item(1, c).Value & " - " & Lreports.Dbh.Item(2, c).Value & "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, c).Value & "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(4, c).Value & "</td>")
            sb.Append("</tr>")

        Next
        sb.Append("</table>")

        ' Released after every Dbh cell has been read, since the loop above depends on the grid
        ' still being available.
        Lreports.Close()
        Lreports.Dispose()

        Return sb.ToString()

    End Function


#End Region


End Class
