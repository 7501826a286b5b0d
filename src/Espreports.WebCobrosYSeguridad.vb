' Builds three HTML report fragments: overdue customer receivables, the day's security
' notifications, and sales by place. Each function first calls a query method on aloma, which must
' succeed before Lreports.Dbh is read. It then returns an empty string if that call fails or
' yields no rows, and otherwise appends a heading, a summary line and a bordered table row by row.
' Lreports is closed and disposed once its rows are read or found empty. Currency and tax labels
' come from the shared Mone, Monex1 and IVApais values.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Espreports


    Public Function RepWeb_ctasPorCobrar() As String
        ' The argument 1 is passed unchanged to the query. A False result returns an empty string
        ' before Lreports is touched.
        If aloma.Rep_ClientesCtasPorCobrar_List(1) = False Then
            Return ""
        Else
            ' With zero rows Lreports is still released before returning, so callers get an empty
            ' string both on query failure and on an empty result.
            If Lreports.Dbh.RowCount = 0 Then Lreports.Close() : Lreports.Dispose() : Return ""

            Dim cadena1 As New System.Text.StringBuilder
            cadena1.Length = 0
            cadena1.Append("<h2 style=""color:#039"">Documentos Vencidos por Cobrar a Clientes</h2>")
            ' The count in the summary is the same RowCount the loop walks through, so it matches
            ' the number of table rows.
            cadena1.Append("<h5 style=""color:#900"">Existen " & Lreports.Dbh.RowCount & " Documentos con fecha vencimiento superior a la fecha de hoy")
            Dim i As Integer = 0
            ' Header order fixes the cell order below. Document number and status are the last two
            ' headers, even though document number is data column 4.
            cadena1.Append("<table width=auto border='1'><tr><th class='ftit4' scope='col'>#</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Vencimiento</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Emisión</th><th scope='col' class='ftit4'>Cliente</th><th scope='col' align='right' class='ftit4'>Total " & Mone.ToString & "</th><th scope='col' align='right' class='ftit4'>Total en " & Monex1.ToString & "</th><th scope='col' align='right' class='ftit4'>Tasa de Cambio " & Mone.ToString & "</th><th scope='col' class='ftit4'>Nro. Documento</th><th scope='col' class='ftit4'>Status</th></tr>")
            Dim bgclass As String = ""
            For i = 0 To Lreports.Dbh.Rows.Count - 1
                ' Cells are taken from columns 0, 1, 2, 3, 5, 6, 4, 7 so that they line up with
                ' the headers. Column 4, the document number, is moved after the exchange rate.
                ' The first cell is i + 1, so rows are numbered from 1.
                cadena1.Append("<tr><td class='ftit5'>" & i + 1 & "</td><td class='ftit5'>" & Lreports.Dbh.Item(0, i).Value & "</td>" & "<td class='ftit5'>" & Lreports.Dbh.Item(1, i).Value & "</td><td class='ftit5'>" & Lreports.Dbh.Item(2, i).Value & "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, i).Value & "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(5, i).Value & "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(6, i).Value & "</td><td class='ftit5'>" & Lreports.Dbh.Item(4, i).Value & "</td><td class='ftit5'>" & Lreports.Dbh.Item(7, i).Value & "</td>")
                cadena1.Append("</tr>")
            Next
            cadena1.Append("</table>")
            ' Lreports is released only after the loop, because every row is read from
            ' Lreports.Dbh.
            Lreports.Close() : Lreports.Dispose()
            Return cadena1.ToString
        End If
    End Function

    Public Function RepWeb_security() As String
        'mes(00) + Ano
        Dim ff As Date = Today.Date
        ' The first argument is the two-digit month followed by the four-digit year, so month 7
        ' gives "07" then the year. The second is today's date as dd/MM/yyyy, with Format padding
        ' day and month to two digits.
        If aloma.Inf_Seguridad(Format(ff.Month, "00") & ff.Year, Format(ff.Day, "00") & "/" & Format(ff.Month, "00") & "/" & ff.Year, "") = False Then
            Return ""
        Else

            If Lreports.Dbh.RowCount = 0 Then Lreports.Close() : Lreports.Dispose() : Return ""

            Dim cadena1 As New System.Text.StringBuilder
            cadena1.Length = 0
            ' The heading date is the text of Main.lblfecaja, not the ff value used for the query.
            cadena1.Append("<h2 style=""color:#039"">Informe de Seguridad del día " & Main.lblfecaja.Text & "</h2>")
            cadena1.Append("<h5 style=""color:#900"">Notificaciones de seguridad del sistema</h5>")
            Dim i As Integer = 0
            cadena1.Append("<table width=auto border='1'><tr><th class='ftit4' scope='col'>#</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Fecha</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Hora</th><th scope='col' class='ftit4'>Usuario</th><th scope='col' class='ftit4'>Equipo</th><th scope='col' class='ftit4'>Descripci&oacute;n</th></tr>")
            Dim bgclass As String = ""
            For i = 0 To Lreports.Dbh.Rows.Count - 1
                Dim stt As String = ""
                ' Val turns the column 7 value into a number, and only a value of exactly 1 takes
                ' the "Vencido" branch.
                If Val(Lreports.Dbh.Item(7, i).Value) = 1 Then
                    stt = "Vencido"
                    bgclass = "bgcolor='#F76759'"
                Else
                    stt = "Por Vencer"
                    bgclass = "bgcolor='#F7A659'"
                End If
                ' Only columns 0 to 4 are written: date, time, user, machine and description, in
                ' that order.
                cadena1.Append("<tr><td class='ftit5'>" & i + 1 & "</td> <td class='ftit5'>" & Lreports.Dbh.Item(0, i).Value & "</td>" & "<td class='ftit5'>" & Lreports.Dbh.Item(1, i).Value & "</td><td class='ftit5'>" & Lreports.Dbh.Item(2, i).Value & "</td>" & "</td><td class='ftit5'>" & Lreports.Dbh.Item(3, i).Value & "</td>" & "</td><td class='ftit5'>" & Lreports.Dbh.Item(4, i).Value & "</td>")
                cadena1.Append("</tr>")
            Next
            cadena1.Append("</table>")
            Lreports.Close() : Lreports.Dispose()
            Return cadena1.ToString
        End If
    End Function


    Public Function RepWeb_MesBarDel() As String
        ' The label text is passed as both bounds, so the query covers the single day shown in
        ' Main.lblfecaja.
        If aloma.Rep_PorLugares(Main.lblfecaja.Text, Main.lblfecaja.Text) = False Then
            Return ""
        Else
            If Lreports.Dbh.RowCount = 0 Then Lreports.Close() : Lreports.Dispose() : Return ""

            Dim cadena1 As New System.Text.StringBuilder
            cadena1.Length = 0
            cadena1.Append("<h2 style=""color:#039"">Reporte de Ventas por Lugares/Puestos</h2>")
            cadena1.Append("<h5 style=""color:#900"">Contabilizados " & Lreports.Dbh.RowCount & " Lugares")
            Dim i As Integer = 0
            ' Tax-related headers join IVApais and Mone, so their wording follows whatever those
            ' values hold.
            cadena1.Append("<table width=auto border='1'><tr><th class='ftit4' scope='col'>#</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Puesto/Lugar</th><th scope='col' align='right' class='ftit4'>Total Bases Imp. " & Mone.ToString & "</th><th scope='col' align='right' class='ftit4'>Total Exento " & Mone.ToString & "</th><th scope='col' align='right' class='ftit4'>Total Bruto S/" & IVApais.ToString & " " & Mone.ToString & "</th><th scope='col' align='right' class='ftit4'>Total Dctos. " & Mone.ToString & "</th><th scope='col' align='right' class='ftit4'>Total Recargos " & Mone.ToString & "</th><th scope='col' align='right' class='ftit4'>" & "Total " & IVApais.ToString & " " & Mone.ToString & "</th><th scope='col' align='right' class='ftit4'>Total General " & Mone.ToString & "</th></tr>")
            Dim bgclass As String = ""
            For i = 0 To Lreports.Dbh.Rows.Count - 1
                ' Columns 0 to 7 are written in their natural order, one per header after the row
                ' number, and each row is closed in the same append.
                cadena1.Append("<tr><td class='ftit5'>" & i + 1 & "</td> <td class='ftit5'>" & Lreports.Dbh.Item(0, i).Value & "</td>" & "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(1, i).Value & "</td>" & "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(2, i).Value & "</td>" & "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, i).Value & "</td>" & "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(4, i).Value & "</td>" & "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(5, i).Value & "</td>" & "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(6, i).Value & "</td>" & "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(7, i).Value & "</td>" & "</tr>")
            Next
            cadena1.Append("</table>")
            ' As in the other reports, Lreports is disposed only after the table is complete.
            Lreports.Close() : Lreports.Dispose()
            Return cadena1.ToString
        End If
    End Function


#Disable Warning BC42105 ' Se ha llegado al final de la función sin devolver un valor
End Class
#Enable Warning BC42105 ' Se ha llegado al final de la función sin devolver un valor
