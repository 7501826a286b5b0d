Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Web
Partial Public Class Espreports
    ''' <summary>
    ''' Writes one user's activity report for day ndate to an HTML file and shows it in web1.
    ''' nuserlo is the user, where empty or "Caja Unica" means the single till. nequipol is the
    ''' equipment, appended to the user only for the session query. parametrer is the pipe-delimited
    ''' till state. Sections print in a fixed order: funds, sales documents, operator transactions,
    ''' balances, transfers, mobile payments, foreign currency, cheques and the cash count. A
    ''' section with no data prints a "Sin ..." line instead of a table.
    ''' </summary>
    Friend Sub VitacoradeUsuario(nuserlo As String, nequipol As String, ndate As String, parametrer As String)
        Dim xsd As Integer = 0
        ' The display name starts as an exact copy of the caller's text, so any user other than
        ' the empty one is shown on the page and in the window title exactly as it was passed in.
        Dim nuserlob As String = nuserlo

        ' nuserlob is used only for display and nuserlo is the query key. An empty user displays
        ' as "Caja Unica", and a user passed as "Caja Unica" is queried as the empty string. Both
        ' forms therefore reach the same data under the same heading.
        If nuserlob = "" Then
            nuserlob = "Caja Unica"
        End If
        ' This test looks only at nuserlo, after nuserlob was already settled, so the two
        ' adjustments never affect each other. An empty user and a user passed as Caja Unica end
        ' up with the same query key and the same output file name, vit.htm.
        If nuserlo = "Caja Unica" Then
            nuserlo = ""
        End If

        ' The session query is keyed by user and equipment joined with no separator. The till
        ' summary and the other-payment queries use the user alone. Every result is split into
        ' lines, and each line is split into pipe-separated fields further down.
        Dim movi() As String = Split(aloma.GetUserTransSess(nuserlo & nequipol, ndate), vbNewLine) 'Todos los Movimientos del Usuario
        ' The cash-count lines are read only in the last section of the page, where each line
        ' starts with a tag field. Split on vbNewLine breaks only on a carriage return followed by
        ' a line feed. A result that used bare line feeds would therefore stay one element, and
        ' like every list here it would then be treated as having no data.
        Dim movCaja() As String = Split(aloma.GetUserCuadreCaja(nuserlo, ndate), vbNewLine) 'Todos los Totales del Usuario para el cuadre

        ' The month key for the other-payment queries comes from the till date shown on the main
        ' form, not from ndate. It is a two-digit month, a dash and the four-digit year, so month
        ' 7 gives "07-" followed by the year. Converting the label text to Date throws if the text
        ' is not a valid date.
        Dim nFechaS As Date = Main.lblfecaja.Text
        Dim nmes1 As String = Format(nFechaS.Month, "00") & "-" & nFechaS.Year
        ' Per the comments, the last argument selects the payment kind: 0 transfers, 1 cheques, 2
        ' foreign currency, 3 mobile payment. The report prints them in a different order:
        ' transfers, mobile payment, foreign currency, cheques.
        Dim mov() As String = Split(aloma.GetUserOtherPay(nuserlo, nmes1, ndate, 0), vbNewLine) 'Movimientos de Otros Pagos en Transferencias
        ' All four lists are read with the same 13-field layout in their detail sections. The
        ' record format returned for every kind therefore has to match as long as those four loops
        ' stay alike.
        Dim mov2() As String = Split(aloma.GetUserOtherPay(nuserlo, nmes1, ndate, 1), vbNewLine) 'Movimientos de Otros Pagos en Cheques
        Dim mov3() As String = Split(aloma.GetUserOtherPay(nuserlo, nmes1, ndate, 2), vbNewLine) 'Movimientos de Otros Pagos en Monedas Extranjeras
        Dim mov4() As String = Split(aloma.GetUserOtherPay(nuserlo, nmes1, ndate, 3), vbNewLine) 'Movimientos de Otros Pagos en Pago Movil

        ' A single writer carries the whole page. Every section below writes through this
        ' instance, so the order of PrintHTM calls in this method is the order of the report.
        Dim rhtm_1 As New HTM_print
        ' The file name is "vit" plus the user with "/" and "-" removed, so the single till writes
        ' vit.htm in the Update folder. The same path is built again when the page is opened at
        ' the end, and the two must stay identical. If StarHTM reports failure, nothing is written
        ' and no window opens.
        Dim connhtm As Boolean = rhtm_1.StarHTM(RutaLocal.ToString & "Update\vit" & Replace(Replace(nuserlo, "/", ""), "-", "") & ".htm")
        ' StarHTM is checked only after all six queries above have run. A failure here leaves web1
        ' untouched: it gets no title, no navigation and no Show.
        If Not connhtm Then
            Return
        End If

        ' Calls follow one pattern. Table openers, whole rows and closers pass complete markup
        ' with an empty tag. Text lines use "span". Bare cells use "tr", which only the funds
        ' table does. The fourth argument is True only on this title and on the table footer rows.
        rhtm_1.PrintHTM("Exploración de Usuario", "span", Tamaño.Small2, True, "<br /><br />")
        ' The heading uses nuserlob, so the single till appears as Caja Unica here even though its
        ' data was fetched with an empty key.
        rhtm_1.PrintHTM("Usuario: <strong>" & nuserlob & "</strong>", "span", Tamaño.Small4, False, "<br />")

        ' parametrer fields: 0 operator status, 1 shift start, 2 to 21 balances by payment
        ' category and currency, 22 to 24 cash funds per currency. An empty string splits into one
        ' element, which skips both the funds and the balance sections. Otherwise the code reads
        ' up to index 24, so 25 fields are required.
        Dim caja As String() = Split(parametrer, "|")
        If UBound(caja) > 0 Then
            ' Field 1 prints before field 0, so these two lines appear on the page in the reverse
            ' of their field order.
            rhtm_1.PrintHTM("Inicio del turno: <strong>" & caja(1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            rhtm_1.PrintHTM("Status actual del Operador: <strong>" & caja(0) & "</strong>", "span", Tamaño.Small4, False, "<br />")

            ' An empty span followed by a line break acts as vertical space. The same pair of
            ' calls, spacer then heading, opens every section of the report.
            rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
            rhtm_1.PrintHTM("Fondos de Caja", "span", Tamaño.Small2, False, "<br />")

            Dim SumParcial As Double = 0
            ' Non-numeric fields add nothing. The sum only decides whether the funds table or the
            ' no-funds line is printed.
            If IsNumeric(caja(22)) Then SumParcial += caja(22)
            If IsNumeric(caja(23)) Then SumParcial += caja(23)
            If IsNumeric(caja(24)) Then SumParcial += caja(24)

            If SumParcial > 0 Then
                ' Only positive funds get a row. The numbers 1 to 3 are fixed per currency, so a
                ' currency without funds leaves a gap in the numbering.
                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                ' The three header cells match the three cells each fund row passes with the "tr"
                ' tag.
                Dim coulid As String = "<th bgcolor='#CCCCCC' scope='col'>#</th>" & _
                "<th bgcolor='#CCCCCC' scope='col'>Concepto</th>" & _
                "<th align='right' scope='col' bgcolor='#CCCCCC'>Total</th>"
                rhtm_1.PrintHTM(coulid, "tr", Tamaño.Small1, False, "")

                ' Each amount cell prints the field text as received rather than through
                ' My_Formati. Funds therefore keep whatever number format the caller put into
                ' parametrer, unlike the amounts in the other tables.
                If caja(22) > 0 Then
                    Dim html_opti As String = "<td class='ftit5'>1</td>" & _
                            " <td class='ftit5'>Efectivo en " & Mone.ToString & "</td>" & _
                            "<td class='ftit5'>" & caja(22) & "</td>"
                    rhtm_1.PrintHTM(html_opti, "tr", Tamaño.Small1, False, "")
                End If
                If caja(23) > 0 Then
                    Dim html_opti As String = "<td class='ftit5'>2</td>" & _
                            " <td class='ftit5'>Efectivo en " & Monex1.ToString & "</td>" & _
                            "<td class='ftit5'>" & caja(23) & "</td>"
                    rhtm_1.PrintHTM(html_opti, "tr", Tamaño.Small1, False, "")
                End If
                If caja(24) > 0 Then
                    Dim html_opti As String = "<td class='ftit5'>3</td>" & _
                            " <td class='ftit5'>Efectivo en " & Monex2.ToString & "</td>" & _
                            "<td class='ftit5'>" & caja(24) & "</td>"
                    rhtm_1.PrintHTM(html_opti, "tr", Tamaño.Small1, False, "")
                End If
                ' Every table in this method ends with this same call, including tables whose last
                ' row has already closed its tr.
                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
            Else
                rhtm_1.PrintHTM("Sin saldo en los fondos de Caja", "span", Tamaño.Small3, False, "<br />")
            End If

        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Movimientos por Ventas y otros Ingresos", "span", Tamaño.Small2, False, "<br />")

        ' Loads the day's documents into RventasNew.Db1, with ndate as both start and end of the
        ' range and amounts in the Mone currency. The table reads grid columns 4 time, 1 document
        ' type, 3 document, 5 client, 7 condition and 8 amount. If the grid's column order
        ' changes, these indexes must follow it.
        RventasNew.CargarRepDocs(nuserlo, "", ndate, ndate, "EL DIA", "Todos", "", "", "", False, False, Mone.ToString, 0)
        ' This section reads the form's grid Db1 after CargarRepDocs has filled it, not a returned
        ' string. A zero row count after the load prints the no-income line instead of a table.
        If RventasNew.Db1.RowCount > 0 Then
            rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
            ' Seven header cells. Each row prints seven cells, and the footer spans six columns
            ' before its total cell.
            rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Tipo Doc.</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Documento</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Cliente</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Condición</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto " & Mone.ToString & "</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")

            Dim i As Integer = 0
            ' Counters and sums pair up by document type. iFactura and dFactura take FCT, iNota
            ' and dNota NTE, iCd and dCd NCD, iPc and dPc NDB, iPd and dPd ADM, and izis with
            ' dFactse COB. Example: rows FCT 100, FCT 50 and NTE 30 give iFactura 2, dFactura 150,
            ' iNota 1, dNota 30 and a footer total of 180.
            Dim iFactura As Integer = 0
            Dim iNota As Integer = 0
            Dim iCd As Integer = 0
            Dim iPc As Integer = 0
            Dim iPd As Integer = 0
            Dim dFactura As Double = 0
            Dim dNota As Double = 0
            Dim dCd As Double = 0
            Dim dPc As Double = 0
            Dim dPd As Double = 0
            Dim dFasum As Double = 0
            Dim dFactse As Double = 0
            Dim izis As Integer = 0
            ' When the loop completes, i equals RowCount, which is why the footer can print i as
            ' the number of operations.
            For i = 0 To RventasNew.Db1.RowCount - 1
                ' Every grid row is printed, so the # column runs from 1 to RowCount with no gaps.
                ' Grid values go into the cells as the grid holds them. Only the footer and the
                ' summary amounts pass through My_Formati.
                rhtm_1.PrintHTM("<tr>" & _
                                    "<td>" & i + 1 & "</td> " & _
                                    "<td align='left'>" & RventasNew.Db1.Item(4, i).Value & "</td>" & _
                                    "<td align='left'>" & RventasNew.Db1.Item(1, i).Value & "</td>" & _
                                    "<td align='left'>" & RventasNew.Db1.Item(3, i).Value & "</td>" & _
                                    "<td align='left' class='ftit5'>" & RventasNew.Db1.Item(5, i).Value & "</td>" & _
                                    "<td align='left'>" & RventasNew.Db1.Item(7, i).Value & "</td>" & _
                                    "<td align='right'>" & RventasNew.Db1.Item(8, i).Value & "</td>" & _
                                    "</tr>", "", Tamaño.Small1, False, "")
                ' Document type codes counted here: FCT, NTE, NCD, NDB, ADM and COB. Each feeds one
                ' summary line printed after the table. The amount in column 8 is converted
                ' implicitly to Double.
                If RventasNew.Db1.Item(1, i).Value = "FCT" Then
                    iFactura += 1
                    dFactura += RventasNew.Db1.Item(8, i).Value
                End If
                ' The six type tests are separate Ifs on the same cell. Because the codes differ,
                ' a row matches at most one of them, and a row that matches none still appears in
                ' the table and in dFasum.
                If RventasNew.Db1.Item(1, i).Value = "NTE" Then
                    iNota += 1
                    dNota += RventasNew.Db1.Item(8, i).Value
                End If
                If RventasNew.Db1.Item(1, i).Value = "NCD" Then
                    iCd += 1
                    dCd += RventasNew.Db1.Item(8, i).Value
                End If
                If RventasNew.Db1.Item(1, i).Value = "NDB" Then
                    iPc += 1
                    dPc += RventasNew.Db1.Item(8, i).Value
                End If
                If RventasNew.Db1.Item(1, i).Value = "ADM" Then
                    iPd += 1
                    dPd += RventasNew.Db1.Item(8, i).Value
                End If
                If RventasNew.Db1.Item(1, i).Value = "COB" Then
                    izis += 1
                    dFactse += RventasNew.Db1.Item(8, i).Value
                End If
                ' dFasum adds every row, including document types outside the five counted above,
                ' so the per-type lines need not add up to the footer total.
                dFasum += RventasNew.Db1.Item(8, i).Value

            Next
            ' The footer spans the first six columns and puts the formatted day total under the
            ' amount column.
            rhtm_1.PrintHTM("<tr><td align='right' th colspan='6' bgcolor='#AED6F1'>Total Operaciones <strong>" & i & "</strong> por " & Mone.ToString & "</td>" & _
                            "<td align='right' bgcolor='#AED6F1'>" & My_Formati(dFasum, decTot, 1) & "</td></tr>", "", Tamaño.Small1, True, "")
            rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")

            ' A summary line appears only when its document type occurred at least once.
            If iFactura > 0 Then
                ' Each summary line shows one type's count and sum. The amount goes through
                ' My_Formati with the shared decTot setting, the same call used for every
                ' formatted amount in the report.
                rhtm_1.PrintHTM("Facturas Realizadas <strong>" & iFactura & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(dFactura, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If iNota > 0 Then
                rhtm_1.PrintHTM("Notas de Entrega Realizadas <strong>" & iNota & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(dNota, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If iCd > 0 Then
                rhtm_1.PrintHTM("Notas de Crédito Realizadas <strong>" & iCd & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(dCd, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If iPc > 0 Then
                rhtm_1.PrintHTM("Notas de Debito Realizas <strong>" & iPc & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(dPc, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If iPd > 0 Then
                rhtm_1.PrintHTM("Ingresos por Aumento de Saldo a favor o Abonos de Apartados <strong>" & iPd & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(dPd, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If izis > 0 Then
                rhtm_1.PrintHTM("Ingresos por Cobros de Facturas a Crédito <strong>" & izis & "</strong> por " & Mone.ToString & " <strong>" & My_Formati(dFactse, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
        Else
            rhtm_1.PrintHTM("Sin Ingreso por movimientos", "span", Tamaño.Small3, False, "<br />")
        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Transacciones de Operador", "span", Tamaño.Small2, False, "<br />")

        ' Split always returns at least one element, so this test requires two or more lines. Each
        ' line is then printed only if it has at least two pipe-separated fields.
        If UBound(movi) > 0 Then

            rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
            ' Five header cells. The footer row spans all five with a single cell that holds only
            ' the count.
            rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Concepto</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Ingresos</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Egresos</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")

            ' This i is scoped to this If block. It is separate from the counter declared in the
            ' documents section.
            Dim i As Integer
            ' Six running totals, income and expense for each of the three currencies. They are
            ' filled only from lines that pass the field-count test below.
            Dim TotIngreso As Double = 0
            Dim TotEgreso As Double = 0
            Dim TotMonex1I As Double = 0
            Dim TotMonex1E As Double = 0
            Dim TotMonex2I As Double = 0
            Dim TotMonex2E As Double = 0
            Dim Totsum As Integer = 0
            ' The loop walks every element, including the empty one left when the result ends with
            ' a line break. That element splits into a single field and is skipped.
            For i = 0 To UBound(movi)
                ' Fields: 0 concept, 1 currency name, 2 income, 3 expense. Non-numeric amounts
                ' count as zero. The # column shows the raw line index plus one, so skipped lines
                ' leave gaps, while Totsum counts only the printed rows.
                Dim masmo() As String = Split(movi(i), "|")
                If UBound(masmo) > 0 Then
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    ' ving and vegr are declared with an initializer inside the loop, so they
                    ' return to 0 on each pass. A non-numeric field therefore never inherits the
                    ' previous line's amount.
                    If IsNumeric(masmo(2)) Then ving = masmo(2)
                    If IsNumeric(masmo(3)) Then vegr = masmo(3)
                    rhtm_1.PrintHTM("<tr><td>" & i + 1 & "</td>" & _
                        "<td align='left'>" & masmo(0) & "</td>" & _
                        "<td align='left'>" & masmo(1) & "</td>" & _
                        "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" & _
                        "<td align='right'>" & My_Formati(vegr, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                    Totsum += 1
                    ' Rows in Monex1 or Monex2 go to their own totals. Any other currency text,
                    ' including the base currency, is summed as base currency.
                    If masmo(1) = Monex1.ToString Then
                        ' Example: two lines whose currency text equals Monex1, with incomes of 10
                        ' and 5 and expenses of 0 and 2, leave TotMonex1I at 15 and TotMonex1E at
                        ' 2. The base-currency totals stay untouched.
                        TotMonex1I += ving
                        TotMonex1E += vegr
                    ElseIf masmo(1) = Monex2.ToString Then
                        TotMonex2I += ving
                        TotMonex2E += vegr
                    Else
                        TotIngreso += ving
                        TotEgreso += vegr
                    End If
                End If
            Next
            ' Totsum counts only printed rows. This footer can therefore be lower than the number
            ' of lines returned when some lines lacked fields.
            rhtm_1.PrintHTM("<tr><td align='right' th colspan='5' bgcolor='#AED6F1'>Total Transacciones <strong>" & Totsum & "</strong> </td></tr>", "", Tamaño.Small1, True, "")
            rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")

            ' Totals print only when positive, so a currency whose rows are all zero produces no
            ' line.
            If TotIngreso > 0 Then
                ' All three income lines print before any expense line, each group in base,
                ' Monex1, Monex2 order.
                rhtm_1.PrintHTM("Ingresos en " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(TotIngreso, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If TotMonex1I > 0 Then
                rhtm_1.PrintHTM("Ingresos en " & Monex1.ToString & " por " & Monex1.ToString & " <strong>" & My_Formati(TotMonex1I, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If TotMonex2I > 0 Then
                rhtm_1.PrintHTM("Ingresos en " & Monex2.ToString & " por " & Monex2.ToString & " <strong>" & My_Formati(TotMonex2I, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If

            If TotEgreso > 0 Then
                rhtm_1.PrintHTM("Egresos en " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(TotEgreso, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If TotMonex1E > 0 Then
                rhtm_1.PrintHTM("Egresos en " & Monex1.ToString & " por " & Monex1.ToString & " <strong>" & My_Formati(TotMonex1E, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If TotMonex2E > 0 Then
                rhtm_1.PrintHTM("Egresos en " & Monex2.ToString & " por " & Monex2.ToString & " <strong>" & My_Formati(TotMonex2E, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If

        Else
            rhtm_1.PrintHTM("Sin transacciones de Operador", "span", Tamaño.Small3, False, "<br />")
        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Saldos en Caja", "span", Tamaño.Small2, False, "<br />")
        ' Each balance field adds to its currency's total (tsu base, tsm1 Monex1, tsm2 Monex2) and
        ' prints a row only when positive. Labels come from amores.DevCategoriaMedioPagoSTR.
        ' Fields 2-4 are category 1, 5-7 category 2, 8-10 category 3 and 11-13 category 4, each in
        ' base, Monex1, Monex2 order. Fields 19-21 are mobile payment, also labelled category 4.
        ' Field 14 is category 0, fields 15 to 17 are categories 5 to 7, and field 18 is "Extra";
        ' these last five are in the base currency only.
        If UBound(caja) > 0 Then
            rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
            ' Four header cells. The footer spans all four.
            rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Detalle</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Saldo</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")

            ' ic numbers only the printed rows, so the numbering has no gaps and the footer shows
            ' how many balances were positive. vn1, vn2 and vp2 keep the category 1 balances per
            ' currency for the cash lines after the table.
            Dim ic As Integer = 0
            Dim vp1 As Double = 0
            Dim vp2 As Double = 0
            Dim vn1 As Double = 0
            Dim vn2 As Double = 0
            Dim tsu As Double = 0 'Total Ingresos en Mone 1
            Dim tsm1 As Double = 0 'Total Ingresos en Mone 2
            Dim tsm2 As Double = 0 'Total Ingresos en Mone 3
            ' vp1 starts at 0, so this first read needs no Else branch. Every later read has one,
            ' so a non-numeric field cannot carry the previous field's value into the next row.
            If IsNumeric(caja(2)) Then vp1 = caja(2)
            ' The add to tsu sits inside this test as well. Zero and negative balances are
            ' therefore left out of the summed totals as well as the table.
            If vp1 > 0 Then
                vn1 = vp1
                tsu += vp1
                ' The # cell is ic + 1, and ic grows only after a row prints. The first printed
                ' balance is always numbered 1, whichever field it came from.
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(3)) Then vp1 = caja(3) Else vp1 = 0
            If vp1 > 0 Then
                vn2 = vp1
                tsm1 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td>" & _
                                "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(4)) Then vp1 = caja(4) Else vp1 = 0
            If vp1 > 0 Then
                vp2 = vp1
                tsm2 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td>" & _
                                "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            ' Fields 5 to 7 repeat the cash pattern for category 2, as do fields 8 to 13 for
            ' categories 3 and 4. Only the category 1 fields also set vn1, vn2 or vp2 for the cash
            ' lines after the table.
            If IsNumeric(caja(5)) Then vp1 = caja(5) Else vp1 = 0
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(6)) Then vp1 = caja(6) Else vp1 = 0
            If vp1 > 0 Then
                tsm1 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td>" & _
                                "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(7)) Then vp1 = caja(7) Else vp1 = 0
            If vp1 > 0 Then
                tsm2 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td>" & _
                                "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(8)) Then vp1 = caja(8) Else vp1 = 0
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(9)) Then vp1 = caja(9) Else vp1 = 0
            If vp1 > 0 Then
                tsm1 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td>" & _
                                "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(10)) Then vp1 = caja(10) Else vp1 = 0
            If vp1 > 0 Then
                tsm2 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td>" & _
                                "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(11)) Then vp1 = caja(11) Else vp1 = 0
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(12)) Then vp1 = caja(12) Else vp1 = 0
            If vp1 > 0 Then
                tsm1 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(13)) Then vp1 = caja(13) Else vp1 = 0
            If vp1 > 0 Then
                tsm2 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            'En Pago Movil
            If IsNumeric(caja(19)) Then vp1 = caja(19) Else vp1 = 0
            ' Mobile-payment rows print after category 4 and before fields 14 to 18, so the table
            ' order differs from the field order in parametrer.
            If vp1 > 0 Then
                tsu += vp1
                ' Mobile-payment rows take the category 4 label. On the page they can be told
                ' apart from fields 11 to 13 only by their position.
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(20)) Then vp1 = caja(20) Else vp1 = 0
            If vp1 > 0 Then
                tsm1 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(21)) Then vp1 = caja(21) Else vp1 = 0
            If vp1 > 0 Then
                tsm2 += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            '----Delivery
            If IsNumeric(caja(14)) Then vp1 = caja(14) Else vp1 = 0
            ' Fields 14 to 18 all add to tsu and print with the base currency name, whatever their
            ' category.
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(0) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            '----APartados Moneda 1
            If IsNumeric(caja(15)) Then vp1 = caja(15) Else vp1 = 0
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(5) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(16)) Then vp1 = caja(16) Else vp1 = 0
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(6) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If
            If IsNumeric(caja(17)) Then vp1 = caja(17) Else vp1 = 0
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(7) & "</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If

            If IsNumeric(caja(18)) Then vp1 = caja(18) Else vp1 = 0
            ' This row uses the literal label Extra instead of a category lookup.
            If vp1 > 0 Then
                tsu += vp1
                rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>Extra</td>" & _
                                "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                ic += 1
            End If

            ' The cash balances in fields 2 to 4 include the opening funds in fields 22 to 24. The
            ' income lines below therefore print balance minus funds, and the "Ingresos + Fondos"
            ' lines print the raw balance. Example: a base-currency cash balance of 1500 with 200
            ' of funds prints 1300 as income, 200 as funds and 1500 as the combined total.
            Dim tfon As Double = 0 'Total de Fondos en efectivo Moneda 1
            Dim tfoA As Double = 0 'Total de Fondos en efectivo Moneda 2
            Dim tfoB As Double = 0 'Total de Fondos en efectivo Moneda 3
            ' The funds are needed per currency for the subtractions below. SumParcial from the
            ' funds section holds only their combined sum.
            If IsNumeric(caja(22)) Then tfon = caja(22)
            If IsNumeric(caja(23)) Then tfoA = caja(23)
            If IsNumeric(caja(24)) Then tfoB = caja(24)
            ' The footer colspan of 4 matches the four columns of the balance table.
            rhtm_1.PrintHTM("<tr><td align='right' th colspan='4' bgcolor='#AED6F1'>Total Transacciones <strong>" & ic & "</strong> </td></tr>", "", Tamaño.Small1, True, "")
            rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
            ' The test is on the raw balance, not on the difference. A cash balance of 150 with
            ' 200 of funds therefore prints -50 as income.
            If vn1 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(vn1 - tfon, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If vn2 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Monex1.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(vn2 - tfoA, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If vp2 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos por Ventas y Otros conceptos en EFECTIVO " & Monex2.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(vp2 - tfoB, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
            ' The funds lines depend only on fields 22 to 24, so they print even when the matching
            ' cash balance is zero.
            If tfon > 0 Then
                rhtm_1.PrintHTM("Total Fondos en EFECTIVO " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(tfon, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If tfoA > 0 Then
                rhtm_1.PrintHTM("Total Fondos en EFECTIVO " & Monex1.ToString & " por " & Monex1.ToString & " <strong>" & My_Formati(tfoA, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If tfoB > 0 Then
                rhtm_1.PrintHTM("Total Fondos en EFECTIVO " & Monex2.ToString & " por " & Monex2.ToString & " <strong>" & My_Formati(tfoB, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            ' This spacer separates the funds lines from the combined and summed totals that
            ' follow.
            rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
            If vn1 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(vn1, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If vn2 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Monex1.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(vn2, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If vp2 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos + Fondos en EFECTIVO " & Monex2.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(vp2, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If

            ' Example: a base cash balance of 1500, a category 2 base balance of 300 and an Extra
            ' of 50 give a tsu of 1850. The funds held inside the cash balance are not subtracted
            ' here.
            If tsu > 0 Then
                rhtm_1.PrintHTM("Total Ingresos Sumados en " & Mone.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(tsu, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If tsm1 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos Sumados en " & Monex1.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(tsm1, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
            If tsm2 > 0 Then
                rhtm_1.PrintHTM("Total Ingresos Sumados en " & Monex2.ToString & " por " & Mone.ToString & " <strong>" & My_Formati(tsm2, decTot, 1) & "</strong>", "span", Tamaño.Small4, False, "<br />")
            End If
        Else
            rhtm_1.PrintHTM("Sin Saldos definidos en Caja", "span", Tamaño.Small3, False, "<br />")
        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Detalle de Movimientos por Transferencias", "span", Tamaño.Small2, False, "<br />")
        ' Each detail row needs 13 pipe-separated fields: 0 date, 1 time, 2 operation, 3
        ' transaction date, 4 transaction, 5 bank, 6 reference, 7 currency, 8 amount, 9 exchange
        ' rate, 10 total at that rate, 11 order, 12 description. Lines with fewer than two fields
        ' are skipped, and the # column uses the raw line index plus one.
        If UBound(mov) > 0 Then
            rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
            rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
            ' ivector serves both the detail loop and the summary loop of this section.
            Dim ivector As Integer
            ' itrans counts the rows actually printed. The footer count can therefore be lower
            ' than the last # shown.
            Dim itrans As Integer = 0
            ' VirtualGrid is prepared again before each of the four detail sections. The loop then
            ' passes each printed row's bank, currency, amount, rate and converted total to
            ' VerificaSiestaOnoEstaenLista, and the summary table after the loop reads the grid.
            PreparaVirtualGrid(5)
            For ivector = 0 To UBound(mov)
                ' Fields are split on the pipe character with no trimming. Spaces around a field
                ' stay in the printed cell and in the values passed on to the summary.
                Dim masmo() As String = Split(mov(ivector), "|")
                If UBound(masmo) > 0 Then
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    ' ving holds the amount, vegr the exchange rate and vtre the converted total.
                    ' Non-numeric text leaves them at 0, and those zeros are still passed on to
                    ' the summary.
                    If IsNumeric(masmo(8)) Then ving = masmo(8)
                    If IsNumeric(masmo(9)) Then vegr = masmo(9)
                    If IsNumeric(masmo(10)) Then vtre = masmo(10)
                    ' Text fields print raw. Only the three numeric fields are formatted.
                    rhtm_1.PrintHTM("<tr><td>" & ivector + 1 & "</td>" &
                        "<td align='left'>" & masmo(0) & "</td>" &
                         "<td align='left'>" & masmo(1) & "</td>" &
                          "<td align='left'>" & masmo(2) & "</td>" &
                           "<td align='left'>" & masmo(3) & "</td>" &
                           "<td align='left'>" & masmo(4) & "</td>" &
                        "<td align='left'>" & masmo(5) & "</td>" &
                         "<td align='left'>" & masmo(6) & "</td>" &
                          "<td align='left'>" & masmo(7) & "</td>" &
                        "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" &
                        "<td align='right'>" & My_Formati(vegr, decTot, 1) & "</td>" &
                        "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" &
                        "<td align='left'>" & masmo(11) & "</td>" &
                        "<td align='left'>" & masmo(12) & "</td>" &
                        "</tr>", "", Tamaño.Small1, False, "")
                    itrans += 1
                    ' This call comes once per printed row, after the row is written. Lines
                    ' skipped by the field-count test never reach the summary.
                    VerificaSiestaOnoEstaenLista(masmo(5), masmo(7), ving, vegr, vtre)

                End If
            Next
            ' A colspan of 14 spans every column of the detail table.
            rhtm_1.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & itrans & "</strong> </td></tr>", "", Tamaño.Small1, True, "")
            rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")

            'Datos Resumen
            If VirtualGrid.Rows.Count > 0 Then
                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                ' Six header cells. Each summary row below prints six cells in the same order.
                rhtm_1.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
                ' Each summary row reads VirtualGrid as column 0 bank, 1 currency, 2 amount, 3
                ' exchange rates added up, 4 total at the exchange rate and 5 number of
                ' operations. The average rate is column 3 divided by column 5. Example: two
                ' operations at 35.5 and 36.5 hold 72 in column 3 and 2 in column 5, and print 36.
                For ivector = 0 To VirtualGrid.Rows.Count - 1
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    Dim nint As Integer = 0
                    ' Column 1 fills the second cell, under the Moneda header, while column 0
                    ' fills the first.
                    Dim Banc As String = VirtualGrid.Item(1, ivector).Value
                    If IsNumeric(VirtualGrid.Item(2, ivector).Value) Then ving = VirtualGrid.Item(2, ivector).Value
                    If IsNumeric(VirtualGrid.Item(3, ivector).Value) Then vegr = VirtualGrid.Item(3, ivector).Value
                    If IsNumeric(VirtualGrid.Item(4, ivector).Value) Then vtre = VirtualGrid.Item(4, ivector).Value
                    ' Val reads the leading numeric part of the cell's text. The Double it returns
                    ' is rounded when it is stored in the Integer nint.
                    If IsNumeric(VirtualGrid.Item(5, ivector).Value) Then nint = Val(VirtualGrid.Item(5, ivector).Value)
                    ' Grid rows with an empty first column are left out of the summary.
                    If VirtualGrid.Item(0, ivector).Value <> "" Then
                        rhtm_1.PrintHTM("<tr>" & _
                    "<td align='left'>" & VirtualGrid.Item(0, ivector).Value & "</td>" & _
                    "<td align='left'>" & Banc & "</td>" & _
                    "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vegr / nint, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" & _
                    "<td align='left'>" & nint & "</td>" & _
                    "</tr>", "", Tamaño.Small1, False, "")
                    End If
                Next
                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
            End If

        Else
            rhtm_1.PrintHTM("Sin detalles específicos de Transferencias", "span", Tamaño.Small3, False, "<br />")
        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Detalle de Movimientos por Pago Movil", "span", Tamaño.Small2, False, "<br />")
        ' Same record layout, summary grid and column spans as the transfer section. Only the
        ' source list and the footer text differ.
        If UBound(mov4) > 0 Then
            rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
            rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
            Dim ivector As Integer
            Dim itrans As Integer = 0
            ' As in the transfer section, this call must come before the loop, because the rows
            ' passed on inside it are what the summary after the loop reads.
            PreparaVirtualGrid(5)
            ' The loop mirrors the transfer loop line for line. A change to the record layout
            ' there needs the same change here.
            For ivector = 0 To UBound(mov4)
                Dim masmo() As String = Split(mov4(ivector), "|")
                If UBound(masmo) > 0 Then
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    If IsNumeric(masmo(8)) Then ving = masmo(8)
                    If IsNumeric(masmo(9)) Then vegr = masmo(9)
                    If IsNumeric(masmo(10)) Then vtre = masmo(10)
                    rhtm_1.PrintHTM("<tr><td>" & ivector + 1 & "</td>" &
                        "<td align='left'>" & masmo(0) & "</td>" &
                         "<td align='left'>" & masmo(1) & "</td>" &
                          "<td align='left'>" & masmo(2) & "</td>" &
                           "<td align='left'>" & masmo(3) & "</td>" &
                           "<td align='left'>" & masmo(4) & "</td>" &
                        "<td align='left'>" & masmo(5) & "</td>" &
                         "<td align='left'>" & masmo(6) & "</td>" &
                          "<td align='left'>" & masmo(7) & "</td>" &
                        "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" &
                        "<td align='right'>" & My_Formati(vegr, decTot, 1) & "</td>" &
                        "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" &
                        "<td align='left'>" & masmo(11) & "</td>" &
                        "<td align='left'>" & masmo(12) & "</td>" &
                        "</tr>", "", Tamaño.Small1, False, "")
                    itrans += 1
                    VerificaSiestaOnoEstaenLista(masmo(5), masmo(7), ving, vegr, vtre)
                End If
            Next
            rhtm_1.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total de Pago Movil <strong>" & itrans & "</strong> </td></tr>", "", Tamaño.Small1, True, "")
            rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")

            'Datos Resumen
            If VirtualGrid.Rows.Count > 0 Then
                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                rhtm_1.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
                ' This summary is read the same way as the transfer summary, including the rule
                ' that rows with an empty first column are left out.
                For ivector = 0 To VirtualGrid.Rows.Count - 1
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    Dim nint As Integer = 0
                    Dim Banc As String = VirtualGrid.Item(1, ivector).Value
                    If IsNumeric(VirtualGrid.Item(2, ivector).Value) Then ving = VirtualGrid.Item(2, ivector).Value
                    If IsNumeric(VirtualGrid.Item(3, ivector).Value) Then vegr = VirtualGrid.Item(3, ivector).Value
                    If IsNumeric(VirtualGrid.Item(4, ivector).Value) Then vtre = VirtualGrid.Item(4, ivector).Value
                    If IsNumeric(VirtualGrid.Item(5, ivector).Value) Then nint = Val(VirtualGrid.Item(5, ivector).Value)
                    If VirtualGrid.Item(0, ivector).Value <> "" Then
                        rhtm_1.PrintHTM("<tr>" & _
                    "<td align='left'>" & VirtualGrid.Item(0, ivector).Value & "</td>" & _
                    "<td align='left'>" & Banc & "</td>" & _
                    "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vegr / nint, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" & _
                    "<td align='left'>" & nint & "</td>" & _
                    "</tr>", "", Tamaño.Small1, False, "")
                    End If
                Next
                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
            End If

        Else
            rhtm_1.PrintHTM("Sin detalles específicos de Pago Movil", "span", Tamaño.Small3, False, "<br />")
        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Detalle de Movimientos por Otras Monedas", "span", Tamaño.Small2, False, "<br />")
        ' Same record layout and summary as the transfer section, fed from the foreign currency
        ' list.
        If UBound(mov3) > 0 Then
            rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
            rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
            Dim ivector As Integer
            Dim itrans As Integer = 0
            PreparaVirtualGrid(5)
            ' mov3 is the kind-2 list fetched at the top. The loop body is the same as the
            ' transfer loop.
            For ivector = 0 To UBound(mov3)
                Dim masmo() As String = Split(mov3(ivector), "|")
                If UBound(masmo) > 0 Then
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    If IsNumeric(masmo(8)) Then ving = masmo(8)
                    If IsNumeric(masmo(9)) Then vegr = masmo(9)
                    If IsNumeric(masmo(10)) Then vtre = masmo(10)
                    rhtm_1.PrintHTM("<tr><td>" & ivector + 1 & "</td>" &
                        "<td align='left'>" & masmo(0) & "</td>" &
                         "<td align='left'>" & masmo(1) & "</td>" &
                          "<td align='left'>" & masmo(2) & "</td>" &
                           "<td align='left'>" & masmo(3) & "</td>" &
                           "<td align='left'>" & masmo(4) & "</td>" &
                        "<td align='left'>" & masmo(5) & "</td>" &
                         "<td align='left'>" & masmo(6) & "</td>" &
                          "<td align='left'>" & masmo(7) & "</td>" &
                        "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" &
                        "<td align='right'>" & My_Formati(vegr, decTot, 1) & "</td>" &
                        "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" &
                        "<td align='left'>" & masmo(11) & "</td>" &
                        "<td align='left'>" & masmo(12) & "</td>" &
                        "</tr>", "", Tamaño.Small1, False, "")
                    itrans += 1
                    VerificaSiestaOnoEstaenLista(masmo(5), masmo(7), ving, vegr, vtre)
                End If
            Next
            rhtm_1.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & itrans & "</strong> </td></tr>", "", Tamaño.Small1, True, "")
            rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")


            'Datos Resumen
            If VirtualGrid.Rows.Count > 0 Then
                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                rhtm_1.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
                For ivector = 0 To VirtualGrid.Rows.Count - 1
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    Dim nint As Integer = 0
                    Dim Banc As String = VirtualGrid.Item(1, ivector).Value
                    If IsNumeric(VirtualGrid.Item(2, ivector).Value) Then ving = VirtualGrid.Item(2, ivector).Value
                    If IsNumeric(VirtualGrid.Item(3, ivector).Value) Then vegr = VirtualGrid.Item(3, ivector).Value
                    If IsNumeric(VirtualGrid.Item(4, ivector).Value) Then vtre = VirtualGrid.Item(4, ivector).Value
                    If IsNumeric(VirtualGrid.Item(5, ivector).Value) Then nint = Val(VirtualGrid.Item(5, ivector).Value)
                    If VirtualGrid.Item(0, ivector).Value <> "" Then
                        rhtm_1.PrintHTM("<tr>" & _
                    "<td align='left'>" & VirtualGrid.Item(0, ivector).Value & "</td>" & _
                    "<td align='left'>" & Banc & "</td>" & _
                    "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vegr / nint, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" & _
                    "<td align='left'>" & nint & "</td>" & _
                    "</tr>", "", Tamaño.Small1, False, "")
                    End If
                Next
                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
            End If

        Else
            rhtm_1.PrintHTM("Sin detalles específicos de Otras Monedas", "span", Tamaño.Small3, False, "<br />")
        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Detalle de Movimientos por Cheques", "span", Tamaño.Small2, False, "<br />")
        ' Same record layout and summary as the transfer section, fed from the cheque list.
        If UBound(mov2) > 0 Then
            rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
            rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Hora</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Operaci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Fecha Trans.</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Transacci&oacute;n</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='right' scope='col'>T. al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Pedido</th>" & _
                        "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripci&oacute;n</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
            Dim ivector As Integer
            Dim itrans As Integer = 0
            PreparaVirtualGrid(5)
            ' mov2 holds the kind-1 list, which prints last among the four detail sections.
            For ivector = 0 To UBound(mov2)
                Dim masmo() As String = Split(mov2(ivector), "|")
                If UBound(masmo) > 0 Then
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    If IsNumeric(masmo(8)) Then ving = masmo(8)
                    If IsNumeric(masmo(9)) Then vegr = masmo(9)
                    If IsNumeric(masmo(10)) Then vtre = masmo(10)
                    rhtm_1.PrintHTM("<tr><td>" & ivector + 1 & "</td>" & _
                        "<td align='left'>" & masmo(0) & "</td>" & _
                         "<td align='left'>" & masmo(1) & "</td>" & _
                          "<td align='left'>" & masmo(2) & "</td>" & _
                           "<td align='left'>" & masmo(3) & "</td>" & _
                           "<td align='left'>" & masmo(4) & "</td>" & _
                        "<td align='left'>" & masmo(5) & "</td>" & _
                         "<td align='left'>" & masmo(6) & "</td>" & _
                          "<td align='left'>" & masmo(7) & "</td>" & _
                        "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" & _
                        "<td align='right'>" & My_Formati(vegr, decTot, 1) & "</td>" & _
                        "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" & _
                        "<td align='left'>" & masmo(11) & "</td>" & _
                        "<td align='left'>" & masmo(12) & "</td>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
                    itrans += 1
                    VerificaSiestaOnoEstaenLista(masmo(5), masmo(7), ving, vegr, vtre)

                End If
            Next
            rhtm_1.PrintHTM("<tr><td align='right' th colspan='14' bgcolor='#AED6F1'>Total Transacciones <strong>" & itrans & "</strong> </td></tr>", "", Tamaño.Small1, True, "")
            rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")

            'Datos Resumen
            If VirtualGrid.Rows.Count > 0 Then
                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                rhtm_1.PrintHTM("<tr><th bgcolor='#AED6F1' align='left' scope='col'>Banco</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Moneda</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Monto</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Promedio Tasa Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='right' scope='col'>Total al Cambio " & Mone.ToString & "</th>" & _
                        "<th bgcolor='#AED6F1' align='left' scope='col'>Operaciones</th>" & _
                        "</tr>", "", Tamaño.Small1, False, "")
                For ivector = 0 To VirtualGrid.Rows.Count - 1
                    Dim ving As Double = 0
                    Dim vegr As Double = 0
                    Dim vtre As Double = 0
                    Dim nint As Integer = 0
                    Dim Banc As String = VirtualGrid.Item(1, ivector).Value
                    If IsNumeric(VirtualGrid.Item(2, ivector).Value) Then ving = VirtualGrid.Item(2, ivector).Value
                    If IsNumeric(VirtualGrid.Item(3, ivector).Value) Then vegr = VirtualGrid.Item(3, ivector).Value
                    If IsNumeric(VirtualGrid.Item(4, ivector).Value) Then vtre = VirtualGrid.Item(4, ivector).Value
                    If IsNumeric(VirtualGrid.Item(5, ivector).Value) Then nint = Val(VirtualGrid.Item(5, ivector).Value)
                    If VirtualGrid.Item(0, ivector).Value <> "" Then
                        rhtm_1.PrintHTM("<tr>" & _
                    "<td align='left'>" & VirtualGrid.Item(0, ivector).Value & "</td>" & _
                    "<td align='left'>" & Banc & "</td>" & _
                    "<td align='right'>" & My_Formati(ving, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vegr / nint, decTot, 1) & "</td>" & _
                    "<td align='right'>" & My_Formati(vtre, decTot, 1) & "</td>" & _
                    "<td align='left'>" & nint & "</td>" & _
                    "</tr>", "", Tamaño.Small1, False, "")
                    End If

                Next
                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
            End If

        Else
            rhtm_1.PrintHTM("Sin detalles específicos de Cheques", "span", Tamaño.Small3, False, "<br />")
        End If

        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
        rhtm_1.PrintHTM("Cuadre de Caja Operador", "span", Tamaño.Small2, False, "<br />")
        ' Each cash-count line starts with a tag. "x21" carries totals by payment category and
        ' currency, and "x22" carries the note and coin breakdown. Lines with any other tag print
        ' nothing.
        If UBound(movCaja) > 0 Then
            ' Lines are handled in the order returned. Several x21 or x22 lines would each print
            ' their own table, one after another.
            For ivector = 0 To UBound(movCaja)
                Dim datos1() As String = Split(movCaja(ivector), "|")
                ' datos1(0) always exists, because Split returns at least one element. An empty
                ' line therefore reaches this test and simply matches neither tag.
                If datos1(0) = "x21" Then
                    ' Reads fields 1 to 16. Fields 1-3 are category 1, 4-6 category 2, 7-9
                    ' category 3 and 10-12 category 4, each in base, Monex1, Monex2 order. Then
                    ' field 13 is category 0 in base currency, 14 category 5 in Monex1, 15
                    ' category 6 in Monex2 and 16 category 7 in Monex2.
                    If UBound(datos1) > 10 Then
                        ' The table opens only after the field-count test. A short x21 line
                        ' therefore prints nothing at all, not even an empty table or a spacer.
                        rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                        rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                                    "<th bgcolor='#D0DFDF' align='left' scope='col'>Concepto</th>" & _
                                    "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" & _
                                    "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th>" & _
                                    "</tr>", "", Tamaño.Small1, False, "")
                        ' ic numbers the printed rows and ends as the footer count. It starts at
                        ' zero for every x21 line.
                        Dim ic As Integer = 0
                        Dim vp1 As Double = 0
                        ' Unlike the balance table, these rows add to no running total. The
                        ' section shows the amounts and a row count only.
                        If IsNumeric(datos1(1)) Then vp1 = datos1(1)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td>" & _
                                            "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(2)) Then vp1 = datos1(2)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td>" & _
                                            "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(3)) Then vp1 = datos1(3)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(1) & "</td>" & _
                                            "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(4)) Then vp1 = datos1(4)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td>" & _
                                            "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(5)) Then vp1 = datos1(5)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td>" & _
                                            "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(6)) Then vp1 = datos1(6)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(2) & "</td>" & _
                                            "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(7)) Then vp1 = datos1(7)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td>" & _
                                            "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(8)) Then vp1 = datos1(8)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td>" & _
                                            "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(9)) Then vp1 = datos1(9)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(3) & "</td>" & _
                                            "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(10)) Then vp1 = datos1(10)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                            "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(11)) Then vp1 = datos1(11)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                            "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(12)) Then vp1 = datos1(12)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(4) & "</td>" & _
                                            "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(13)) Then vp1 = datos1(13)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(0) & "</td>" & _
                                            "<td align='left'>" & Mone.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(14)) Then vp1 = datos1(14)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(5) & "</td>" & _
                                            "<td align='left'>" & Monex1.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(15)) Then vp1 = datos1(15)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(6) & "</td>" & _
                                            "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        If IsNumeric(datos1(16)) Then vp1 = datos1(16)
                        If vp1 > 0 Then
                            rhtm_1.PrintHTM("<tr><td>" & ic + 1 & "</td><td align='left'>" & amores.DevCategoriaMedioPagoSTR(7) & "</td>" & _
                                            "<td align='left'>" & Monex2.ToString & "</td><td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                            ic += 1
                        End If
                        rhtm_1.PrintHTM("<tr><td align='right' th colspan='5' bgcolor='#AED6F1'>Total Transacciones <strong>" & ic & "</strong> </td></tr>", "", Tamaño.Small1, True, "")
                        rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
                        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
                    End If
                ElseIf datos1(0) = "x22" Then
                    ' An x22 line with no field 1 prints nothing.
                    If UBound(datos1) > 0 Then
                        ' Field 1 holds three blocks separated by "*~": base currency, Monex1 and
                        ' Monex2. All three must be present for any breakdown to print.
                        Dim desglose() As String = Split(datos1(1), "*~")
                        If UBound(desglose) > 1 Then
                            ' The same flag is set back to False before the Monex1 and Monex2
                            ' blocks, so each block's decision depends only on its own text.
                            Dim seguridad As Boolean = False
                            ' A block is shown only when it has more than one character, so an
                            ' empty or single-character block prints nothing for that currency.
                            If desglose(0) <> "" Then If desglose(0).Length > 1 Then seguridad = True
                            If seguridad Then
                                ' The caption prints before the table, so each currency block
                                ' reads as caption, then table, then footer.
                                rhtm_1.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Mone.ToString, "span", Tamaño.Small4, False, "<br />")
                                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                                ' Four header cells. The footer's three-column span plus its total
                                ' cell fill the same four columns.
                                rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                                    "<th bgcolor='#D0DFDF' align='left' scope='col'>Cantidad</th>" & _
                                     "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" & _
                                    "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th>" & _
                                    "</tr>", "", Tamaño.Small1, False, "")
                                ' Entries are separated by "@", and each entry is split on "Çç"
                                ' into count, face value and line total. Empty entries and entries
                                ' with fewer than three parts are skipped, but the # column still
                                ' uses the entry's position.
                                Dim solod() As String = Split(desglose(0), "@")
                                ' Here ic adds up piece counts instead of counting rows, so the
                                ' footer shows how many notes or coins were entered.
                                Dim ic As Integer = 0
                                ' vp1 adds up the line totals as given, not count times face
                                ' value. An entry of 10Çç20Çç150 adds 150, not 200.
                                Dim vp1 As Double = 0
                                For norder = 0 To UBound(solod)
                                    ' A trailing "@" leaves an empty last element, and this test
                                    ' skips it.
                                    If solod(norder) <> "" Then
                                        Dim secun() As String = Split(solod(norder), "Çç")
                                        If UBound(secun) > 1 Then
                                            ' A non-numeric face value or line total becomes 0, so
                                            ' the row still prints and adds nothing to the total.
                                            If Not IsNumeric(secun(1)) Then secun(1) = 0
                                            If Not IsNumeric(secun(2)) Then secun(2) = 0
                                            ' The face value and line total go through My_Formati.
                                            ' The count in secun(0) prints exactly as received.
                                            rhtm_1.PrintHTM("<tr><td>" & norder + 1 & "</td><td align='left'>" & secun(0) & "</td>" & _
                                                            "<td align='left'>" & My_Formati(secun(1), decTot, 1) & "</td><td align='right'>" & My_Formati(secun(2), decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                                            ' Val reads only leading digits, so a count of "5x"
                                            ' adds 5 and plain text adds 0. Example: entries
                                            ' 10Çç20Çç200 and 3Çç5Çç15 give 13 pieces and a total
                                            ' of 215.
                                            ic += Val(secun(0))
                                            ' secun(2) now holds either text that passed IsNumeric
                                            ' or the 0 set above, and it is converted implicitly
                                            ' to Double here.
                                            vp1 += secun(2)
                                        End If
                                    End If
                                Next
                                ' The footer names the currency after the piece count and puts the
                                ' summed total in the fourth column.
                                rhtm_1.PrintHTM("<tr><td align='right' th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & ic & "</strong> Por " & Mone.ToString & "</td>" & _
                                                "<td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, True, "")
                                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
                            End If
                            seguridad = False
                            If desglose(1) <> "" Then If desglose(1).Length > 1 Then seguridad = True
                            If seguridad Then
                                rhtm_1.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Monex1.ToString, "span", Tamaño.Small4, False, "<br />")
                                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                                    "<th bgcolor='#D0DFDF' align='left' scope='col'>Cantidad</th>" & _
                                     "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" & _
                                    "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th>" & _
                                    "</tr>", "", Tamaño.Small1, False, "")
                                ' Same entry format and rules as the base-currency block, for
                                ' Monex1.
                                Dim solod() As String = Split(desglose(1), "@")
                                ' ic and vp1 are new locals in this block. The Monex1 totals start
                                ' from zero and share nothing with the base-currency block.
                                Dim ic As Integer = 0
                                Dim vp1 As Double = 0
                                For norder = 0 To UBound(solod)
                                    If solod(norder) <> "" Then
                                        Dim secun() As String = Split(solod(norder), "Çç")
                                        If UBound(secun) > 1 Then
                                            If Not IsNumeric(secun(1)) Then secun(1) = 0
                                            If Not IsNumeric(secun(2)) Then secun(2) = 0
                                            rhtm_1.PrintHTM("<tr><td>" & norder + 1 & "</td><td align='left'>" & secun(0) & "</td>" & _
                                                            "<td align='left'>" & My_Formati(secun(1), decTot, 1) & "</td><td align='right'>" & My_Formati(secun(2), decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                                            ic += Val(secun(0))
                                            vp1 += secun(2)
                                        End If
                                    End If
                                Next
                                rhtm_1.PrintHTM("<tr><td align='right' th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & ic & "</strong> Por " & Monex1.ToString & "</td>" & _
                                                "<td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, True, "")
                                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
                            End If
                            seguridad = False
                            ' desglose(2) exists because UBound(desglose) > 1 was checked above.
                            ' Any blocks after the third are ignored.
                            If desglose(2) <> "" Then If desglose(2).Length > 1 Then seguridad = True
                            If seguridad Then
                                rhtm_1.PrintHTM("Discriminación de Billetes o Monedas en Efectivo en " & Monex2.ToString, "span", Tamaño.Small4, False, "<br />")
                                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("<table width=auto border='1'>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("<tr><th bgcolor='#D0DFDF'  scope='col'>#</th>" & _
                                    "<th bgcolor='#D0DFDF' align='left' scope='col'>Cantidad</th>" & _
                                     "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto</th>" & _
                                    "<th bgcolor='#D0DFDF' align='right' scope='col'>Total</th>" & _
                                    "</tr>", "", Tamaño.Small1, False, "")
                                ' Same entry format and rules as the base-currency block, for
                                ' Monex2.
                                Dim solod() As String = Split(desglose(2), "@")
                                ' Fresh totals again, this time for the Monex2 block.
                                Dim ic As Integer = 0
                                Dim vp1 As Double = 0
                                For norder = 0 To UBound(solod)
                                    If solod(norder) <> "" Then
                                        Dim secun() As String = Split(solod(norder), "Çç")
                                        If UBound(secun) > 1 Then
                                            If Not IsNumeric(secun(1)) Then secun(1) = 0
                                            If Not IsNumeric(secun(2)) Then secun(2) = 0
                                            rhtm_1.PrintHTM("<tr><td>" & norder + 1 & "</td><td align='left'>" & secun(0) & "</td>" & _
                                                            "<td align='left'>" & My_Formati(secun(1), decTot, 1) & "</td><td align='right'>" & My_Formati(secun(2), decTot, 1) & "</td></tr>", "", Tamaño.Small1, False, "")
                                            ic += Val(secun(0))
                                            vp1 += secun(2)
                                        End If
                                    End If
                                Next
                                rhtm_1.PrintHTM("<tr><td align='right' th colspan='3' bgcolor='#AED6F1'>Total billetes o monedas <strong>" & ic & "</strong> Por " & Monex2.ToString & "</td>" & _
                                                "<td align='right'>" & My_Formati(vp1, decTot, 1) & "</td></tr>", "", Tamaño.Small1, True, "")
                                rhtm_1.PrintHTM("</tr></table>", "", Tamaño.Small1, False, "")
                                rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")
                            End If
                        End If
                    End If
                End If
            Next

        Else
            rhtm_1.PrintHTM("Sin cuadre de caja de Operador", "span", Tamaño.Small3, False, "<br />")
        End If

        ' This closing spacer follows the last section and is written before the file is finished.
        rhtm_1.PrintHTM("", "span", Tamaño.Small2, False, "<br />")


        ' The page opens only if EndtHTM reports that the file was finished. The window is made a
        ' child of the main MDI form.
        If rhtm_1.EndtHTM Then
            ' The title uses the display name, so the single till shows as Caja Unica whether it
            ' was passed empty or by that name.
            web1.Text = "Vitacora de Usuario " & nuserlob
            web1.EsconderBarra(False)
            ' This path must match the one given to StarHTM, or the browser opens a different
            ' file.
            web1.wbro1.Navigate(RutaLocal.ToString & "Update\vit" & Replace(Replace(nuserlo, "/", ""), "-", "") & ".htm")
            web1.MdiParent = Main
            ' Show is the last step, and it runs only when EndtHTM returned True.
            web1.Show()
        End If
    End Sub


End Class
