' Builds a daily notifications and alerts page as an HTML file and then opens it in an embedded
' browser window. RepNoticiasfind writes the page in a fixed order: license or demo status, a
' date-mismatch warning, table and bar occupancy, out-of-stock and expiring products, then overdue
' customer and supplier documents. Each product or document section runs a ReportsAll query, reads
' the rows left in Lreports.Dbh, and closes and disposes Lreports before the next query.
' VirtualGrid is an off-screen DataGridView used as a scratch table. PreparaVirtualGrid must reset
' it before the occupancy sections read it.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Imaging
Partial Public Class Espreports
    ''' <summary>
    ''' Never placed on a form; it only holds rows in memory for the occupancy sections.
    ''' </summary>
    Dim VirtualGrid As New DataGridView 'esta el grid virtual 
    Dim amores As New Prod_listados

    ''' <summary>
    ''' Supplies the Rep_* queries; each returns True when it has rows to show, and the rows are
    ''' then read through Lreports.Dbh.
    ''' </summary>
    Dim aloma As New ReportsAll
    ''' <summary>
    ''' Creates columns 0 through ilo, so ilo + 1 columns in all, and empties the rows. For example,
    ''' ilo = 3 gives four columns with headers list0 to list3.
    ''' </summary>
    Public Sub PreparaVirtualGrid(ilo As Integer)
        'aqui preparo las columnas en el virtual grid
        VirtualGrid.Columns.Clear()
        Dim ic As Integer
        For ic = 0 To ilo
            ' ic is passed as the column name, so later indexing by 0 to 3 matches these columns.
            VirtualGrid.Columns.Add(ic, "list" + ic.ToString)
        Next
        VirtualGrid.Rows.Clear()
        ' Without this, the grid would keep a blank new-row placeholder, and loops running to
        ' Rows.Count - 1 would read one extra empty row.
        VirtualGrid.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Writes every section through htm1 in the order shown and displays the file only if closing
    ''' it succeeds. If the file cannot be started, nothing is written or shown.
    ''' </summary>
    Friend Sub RepNoticiasfind()
        ' An unlicensed copy with LdemoX = 2 is sent to the free-demo variant. So when the demo
        ' branch below is reached with Ltrue False, LdemoX is never 2.
        If Ltrue = False And LdemoX = 2 Then
            RepNoticiasfindDemoFree()
        Else
            Dim inotF As Integer = 0
            Dim htm1 As New HTM_print
            ' Per-company, per-day file name. For example, RifEmpresa "J-123" with a caja date of
            ' "05/03/2024" takes "05" from the date, builds "J-123 05", strips "-" and "/", and
            ' gives "tdnwJ123 05.htm" under the Update folder.
            Dim rutan As String = RutaLocal.ToString + "Update\" + "tdnw" + Replace(Replace((RifEmpresa.ToString + " " + Left(Main.lblfecaja.Text, 2)), "/", ""), "-", "") + ".htm"
            Dim lstruethe As Boolean = htm1.StarHTM(rutan)
            ' Leaves before any section is written, so a file that failed to start is never
            ' navigated to.
            If lstruethe = False Then Exit Sub
            htm1.PrintHTM("Notificaciones y Alertas " + "del día " + Main.lblfecaja.Text, "span", 1, True, "<br />")
            htm1.PrintHTM("Versión del Programa Sistemas DordaBex - Hotel ", "span", 3, True, "")
            htm1.PrintHTM("1.0.29", "span", 1, True, "<br />")

            If Ltrue Then 'es una licencia
                ' & joins the three Val results as text, "1" "0" "29", and CInt turns that into
                ' 1029.
                Dim lver As Integer = CInt(Val("1") & Val("0") & Val("29"))
                If lver > 0 Then
                    htm1.PrintHTM("Versión Actualizada del Programa", "span", 5, False, "<br />")
                    htm1.PrintHTM("Para conocer los ultimos cambios de esta versión visite <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, False, "<br />")

                Else
                    htm1.PrintHTM("REQUIERE ACTUALIZACION!!!!!", "span", 2, False, "<br />")
                    htm1.PrintHTM("Es necesaria la Actualización el programa a la versión " + lver.ToString, "span", 2, False, "<br />")
                    htm1.PrintHTM("Puede descargar la ultima versión desde <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, True, "<br />")

                End If
            Else  'es una demo
                ' Reached only for unlicensed copies. LdemoX above 1 shows the running-demo text,
                ' and 1 or less shows only the purchase message.
                If LdemoX > 1 Then
                    htm1.PrintHTM("<img src=""" + RutaLocal.ToString + "/Ayuda/pi7.png"" align=""top"">", "span", 3, True, "<br />")
                    htm1.PrintHTM("Usted está disfrutando de Sistemas DordaBex - Hotel  en versión DEMOSTRATIVA de 30 días.", "span", 3, False, "<br />")
                    htm1.PrintHTM("Adquiera su Licencia Original de Sistemas DordaBex - Hotel  al mejor precio.", "span", 3, False, "<br />")
                    htm1.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, True, "<br />")

                Else 'ya se vencio la demo
                    htm1.PrintHTM("<img src=""" + RutaLocal.ToString + "/Ayuda/pi7.png"" align=""top"">", "span", 3, True, "<br />")
                    htm1.PrintHTM("Adquiera su Licencia Original de Sistemas DordaBex - Hotel  al mejor precio.", "span", 3, False, "<br />")
                    htm1.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, True, "<br />")

                End If
            End If
            ' The two labels are compared as text. When they differ, the warning wording depends
            ' on whether the day's state reads "Iniciado".
            If Main.lblfecaja.Text <> Main.LblFecat.Text Then 'SI ESTA EN DIFERENTES FECHAS
                htm1.PrintHTM("<br />Alerta en fecha del Programa", "span", 3, True, "<br />")
                If Main.lblestado.Text = "Iniciado" Then
                    htm1.PrintHTM("La fecha de la computadora no coincide con la fecha del programa, debe finalizar e iniciar el día", "span", 2, True, "<br />")
                Else
                    htm1.PrintHTM("Debe iniciar el día", "span", 2, True, "<br />")
                End If
            End If

            ' Four columns are needed because the loops below read column 0 (a count) and column 2
            ' (a status code).
            PreparaVirtualGrid(3)
            'LISTA DE MESAS LIBRES
            If StatusMesasyBarras("M"c) = True Then
                htm1.PrintHTM("<br />Informe de Mesas en Todo el Restaurante", "span", 3, True, "<br />")
                ' Each VirtualGrid row is one status group. Status 0 is free, 1 occupied, 2
                ' leaving and 3 reserved, and column 0 holds how many tables are in that group.
                Dim inumx As Integer = 0
                htm1.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                Dim titu As String = "<th class='ftit4' scope='col'>Detalle de las Mesas</th>"
                htm1.PrintHTM(titu, "tr", 0, False, "")
                Dim icount As Integer = 0
                For inumx = 0 To VirtualGrid.Rows.Count - 1
                    Dim cad As String = ""
                    ' A status outside 0 to 3 leaves cad empty, so that row prints as an empty
                    ' cell.
                    Select Case VirtualGrid(2, inumx).Value
                        Case 0
                            cad = VirtualGrid(0, inumx).Value & " Mesas Libres"
                        Case 1
                            cad = VirtualGrid(0, inumx).Value & " Mesas Ocupadas"
                        Case 2
                            cad = VirtualGrid(0, inumx).Value & " Mesas Por Retirarse"
                        Case 3
                            cad = VirtualGrid(0, inumx).Value & " Mesas Reservadas"
                    End Select
                    ' Free rows are left out of icount, so the available figure is MaxMesas minus
                    ' everything occupied, leaving or reserved.
                    If VirtualGrid(2, inumx).Value <> 0 Then icount = icount + VirtualGrid(0, inumx).Value
                    Dim strer As String = "<td class='ftit5'>" + cad + "</td>"
                    htm1.PrintHTM(strer, "tr", 0, False, "")
                Next
                htm1.PrintHTM("</tr></table>", "", 0, False, "")
                ' icount adds up every listed row except free ones. For example, MaxMesas = 20
                ' with an occupied row of 5 and a free row of 3 shows 15.
                htm1.PrintHTM("<br />Existen " + (MaxMesas - icount).ToString + " Mesas Disponibles!", "span", 2, True, "<br />")
            End If
            'LISTA DE Barras LIBRES
            If StatusMesasyBarras("B"c) = True Then
                htm1.PrintHTM("<br />Informe de Barras en Todo el Restaurante", "span", 3, True, "<br />")
                ' Same layout as the tables section but for bars, checked against MaxBarras.
                Dim inumx As Integer = 0
                htm1.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
                Dim titu As String = "<th class='ftit4' scope='col'>Detalle de las Barras</th>"
                htm1.PrintHTM(titu, "tr", 0, False, "")
                Dim icount As Integer = 0
                For inumx = 0 To VirtualGrid.Rows.Count - 1
                    Dim cad As String = ""
                    Select Case VirtualGrid(2, inumx).Value
                        Case 0
                            cad = VirtualGrid(0, inumx).Value & " Barras Libres"
                        Case 1
                            cad = VirtualGrid(0, inumx).Value & " Barras Ocupadas"
                        Case 2
                            cad = VirtualGrid(0, inumx).Value & " Barras Por Retirarse"
                        Case 3
                            cad = VirtualGrid(0, inumx).Value & " Barras Reservadas"
                    End Select
                    Dim strer As String = "<td class='ftit5'>" + cad + "</td>"
                    htm1.PrintHTM(strer, "tr", 0, False, "")
                    ' Same rule as for tables. For example, MaxBarras = 8 with 2 occupied and 1
                    ' reserved gives icount = 3 and shows 5 available.
                    If VirtualGrid(2, inumx).Value <> 0 Then icount = icount + VirtualGrid(0, inumx).Value
                Next
                htm1.PrintHTM("</tr></table>", "", 0, False, "")
                htm1.PrintHTM("<br />Existen " + (MaxBarras - icount).ToString + " Barras Disponibles!", "span", 2, True, "<br />")
            End If


            ' Argument 0 asks for out-of-stock products. The rows left in Lreports.Dbh are then
            ' read by column: 0 code, 1 description, 2 department, 3 current stock, 4 minimum
            ' stock.
            If aloma.Rep_Product_VenceAgota_list(0) Then

                htm1.PrintHTM("<br />Existen productos agotados", "span", 3, True, "<br />")
                ' RowCount is read before the loop, so the stated total matches the number of rows
                ' printed.
                htm1.PrintHTM("Existen " + Lreports.Dbh.RowCount.ToString + " Productos que alcanzaron la existencia agotada!", "span", 2, True, "<br />")
                Dim inumx As Integer = 0
                htm1.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

                Dim titu As String = "<th class='ftit4' scope='col'>#</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Descripcón y Departamento</th>" + _
                                    "<th scope='col' align='right' class='ftit4'>Existencia Actual</th>" + _
                                    "<th scope='col' align='right' class='ftit4'>Existencia Minima</th>"
                htm1.PrintHTM(titu, "tr", 0, False, "")

                For inumx = 0 To Lreports.Dbh.Rows.Count - 1
                    ' The row number is inumx + 1, so numbering starts at 1. Description and
                    ' department share one cell, joined by " - ".
                    Dim strer As String = "<td class='ftit5'>" + (inumx + 1).ToString + "</td> " + _
                        "<td class='ftit5'>" & Lreports.Dbh(0, inumx).Value & "</td>" & _
                        "<td class='ftit5'>" & Lreports.Dbh(1, inumx).Value & " - " & Lreports.Dbh(2, inumx).Value & "</td>" & _
                        "<td align='right' class='ftit5'>" & Lreports.Dbh(3, inumx).Value & "</td>" & _
                        "<td align='right' class='ftit5'>" & Lreports.Dbh(4, inumx).Value & "</td>"
                    htm1.PrintHTM(strer, "tr", 0, False, "")

                Next
                htm1.PrintHTM("</tr></table>", "", 0, False, "")
                ' Lreports is closed and disposed after each section, before the next Rep_* call
                ' reuses it.
                Lreports.Close()
                Lreports.Dispose()
            End If
            ' Argument 1 asks for expired or soon-to-expire products. Column 5 is the expiry date
            ' and column 6 is the status text that picks the highlight color.
            If aloma.Rep_Product_VenceAgota_list(1) Then

                htm1.PrintHTM("<br />Existen productos Vencidos o Proximos a Vencer", "span", 3, True, "<br />")
                htm1.PrintHTM("Existen " + Lreports.Dbh.RowCount.ToString + " Productos cuya fecha de vencimiento es Inferior a la fecha de Hoy o su vencimiento esta dentro de un (1) Mes!", "span", 2, True, "<br />")
                Dim inumx As Integer = 0
                htm1.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

                Dim titu As String = "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>#</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Descripcón y Departamento</th>" + _
                                    "<th scope='col' align='right' bgcolor='#CCCCCC' class='ftit4'>Existencia</th>" + _
                                    "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Fecha Vence</th>" + _
                                    "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Status Vence</th>"
                htm1.PrintHTM(titu, "tr", 0, False, "")

                Dim styles As String = ""
                For inumx = 0 To Lreports.Dbh.Rows.Count - 1
                    ' Only the last two cells take the color: red for "Vencido" and orange for
                    ' "Por Vencer".
                    If Lreports.Dbh(6, inumx).Value = "Vencido" Then
                        styles = "bgcolor='#F76759'"
                    ElseIf Lreports.Dbh(6, inumx).Value = "Por Vencer" Then
                        styles = "bgcolor='#F7A659'"
                    End If
                    Dim strer As String = "<td class='ftit5'>" + (inumx + 1).ToString + "</td> " + _
                    "<td class='ftit5'>" & Lreports.Dbh(0, inumx).Value & "</td>" & _
                    "<td class='ftit5'>" & Lreports.Dbh(1, inumx).Value & " - " & Lreports.Dbh(2, inumx).Value & "</td>" & _
                    "<td align='right' class='ftit5'>" & Lreports.Dbh(3, inumx).Value & "</td>" & _
                    "<td " & styles & "class='ftit5'>" & Lreports.Dbh(5, inumx).Value & "</td>" & _
                    "<td " & styles & "class='ftit5'>" & Lreports.Dbh(6, inumx).Value & "</td>"
                    htm1.PrintHTM(strer, "tr", 0, False, "")

                Next
                htm1.PrintHTM("</tr></table>", "", 0, False, "")
                Lreports.Close()
                Lreports.Dispose()
            End If

            ' Argument 1 asks for overdue customer documents. Column 4, the document number, is
            ' printed after the exchange-rate column 6, so the display order of cells differs from
            ' the column order.
            If aloma.Rep_ClientesCtasPorCobrar_List(1) Then


                htm1.PrintHTM("<br />Existen Documentos Vencidos por Cobrar a Clientes", "span", 3, True, "<br />")
                htm1.PrintHTM("Existen " + Lreports.Dbh.RowCount.ToString + " Documentos con fecha vencimiento superior a la fecha de hoy!", "span", 2, True, "<br />")
                Dim inumx As Integer = 0
                htm1.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

                ' The header names Mone and Monex1 so that the two total columns and the rate show
                ' their currency labels.
                Dim titu As String = "<tr><th class='ftit4' scope='col'>#</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Vencimiento</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Emisión</th>" + _
                                    "<th scope='col' class='ftit4'>Cliente</th>" + _
                                    "<th scope='col' align='right' class='ftit4'>Total " + Mone.ToString + "</th>" + _
                                    "<th scope='col' align='right' class='ftit4'>Total en " + Monex1.ToString + "</th>" + _
                                    "<th scope='col' align='right' class='ftit4'>Tasa de Cambio " + Mone.ToString + "</th>" + _
                                    "<th scope='col' class='ftit4'>Nro. Documento</th>" + _
                                    "<th scope='col' class='ftit4'>Status</th></tr>"
                htm1.PrintHTM(titu, "tr", 0, False, "")

                For inumx = 0 To Lreports.Dbh.Rows.Count - 1
                    ' Cells are printed in column order 0, 1, 2, 3, 5, 6, 4, 7 to match the nine
                    ' headers above.
                    Dim strer As String = "<td class='ftit5'>" + (inumx + 1).ToString + "</td><td class='ftit5'>" & _
                    Lreports.Dbh(0, inumx).Value & "</td>" & _
                    "<td class='ftit5'>" & Lreports.Dbh(1, inumx).Value & "</td>" & _
                    "<td class='ftit5'>" & Lreports.Dbh(2, inumx).Value & "</td>" & _
                    "<td align='right' class='ftit5'>" & Lreports.Dbh(3, inumx).Value & "</td>" & _
                    "<td align='right' class='ftit5'>" & Lreports.Dbh(5, inumx).Value & "</td>" & _
                    "<td align='right' class='ftit5'>" & Lreports.Dbh(6, inumx).Value & "</td>" & _
                    "<td class='ftit5'>" & Lreports.Dbh(4, inumx).Value & "</td>" & _
                    "<td class='ftit5'>" & Lreports.Dbh(7, inumx).Value & "</td>"
                    htm1.PrintHTM(strer, "tr", 0, False, "")
                Next

                htm1.PrintHTM("</tr></table>", "", 0, False, "")
                Lreports.Close()
                Lreports.Dispose()
            End If
            ' Same pattern for overdue supplier documents, with six columns: due date, issue date,
            ' name, total and document number.
            If aloma.Rep_ProveedoresCtasPorPagar_list(1) Then
                htm1.PrintHTM("<br />Existen Documentos Vencidos por Pagar a Proveedores", "span", 3, True, "<br />")
                htm1.PrintHTM("Existen " + Lreports.Dbh.RowCount.ToString + " Documentos con fecha vencimiento superior a la fecha de hoy!", "span", 2, True, "<br />")
                Dim inumx As Integer = 0
                htm1.PrintHTM("<table width=auto border='1'>", "", 0, False, "")

                Dim titu As String = "<th class='ftit4' scope='col'>#</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Vencimiento</th>" + _
                                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Emisión</th>" + _
                                    "<th scope='col' class='ftit4'>Cliente</th>" + _
                                    "<th scope='col' align='right' class='ftit4'>Total " + Mone.ToString + "</th>" + _
                                    "<th scope='col' class='ftit4'>Nro. Documento</th>"
                htm1.PrintHTM(titu, "tr", 0, False, "")

                For inumx = 0 To Lreports.Dbh.Rows.Count - 1
                    Dim strer As String = "<td class='ftit5'>" + (inumx + 1).ToString + "</td> <td class='ftit5'>" & _
                        Lreports.Dbh(0, inumx).Value & "</td>" & _
                        "<td class='ftit5'>" & Lreports.Dbh(1, inumx).Value & "</td>" & _
                        "<td class='ftit5'>" & Lreports.Dbh(2, inumx).Value & "</td>" & _
                        "</td><td align='right' class='ftit5'>" & Lreports.Dbh(3, inumx).Value & "</td>" & _
                        "</td><td class='ftit5'>" & Lreports.Dbh(4, inumx).Value & "</td>"
                    htm1.PrintHTM(strer, "tr", 0, False, "")

                Next
                htm1.PrintHTM("</tr></table>", "", 0, False, "")
                Lreports.Close()
                Lreports.Dispose()
            End If
            ' The page opens only if the file closed properly. web1 becomes a child window of
            ' Main, with its bar shown, and navigates its browser to the file just written.
            If htm1.EndtHTM = True Then
                web1.Text = "Notificaciones y Alertas"
                web1.EsconderBarra(False)
                web1.wbro1.Navigate(rutan)
                web1.MdiParent = Main
                web1.Show()
            End If

        End If
    End Sub
End Class
