' Builds a global statistics report for a date range, covering posts, kitchen orders, account cuts
' and fiscal documents, and writes it as an HTML file shown in an embedded browser form.
' RepEstadisticaGlobaldePuestosyAcciones pulls one delimited string from
' Get_GlobalEstadisticoGlobalProcesosyAcciones, splits it into records and fields, and sums the
' fields into local counters. It checks each record's SHA-256 hash against a recomputed total,
' then writes the sections through HTM_print in a fixed order: StarHTM, then PrintHTM calls, then
' EndtHTM. VerificaSiestaOnoEstaenLista is a separate helper that accumulates values into
' VirtualGrid rows keyed by the text in column 0.
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Espreports

    ''' <summary>
    ''' Upserts into VirtualGrid by key ndatoA. Every row whose column 0 matches has ndatoB, ndatoC
    ''' and ndatoD added to columns 2–4, and its column 5 counter is raised by one; the loop does
    ''' not stop at the first match. Non-numeric cells count as 0. For example, a row holding 10, 5,
    ''' 1 with count 2, given ndatoB=4, ndatoC=0, ndatoD=0, becomes 14, 5, 1 with count 3. When
    ''' nothing matches, a new row is added with count 1, and the result tells the caller which case
    ''' happened.
    ''' </summary>
    Public Function VerificaSiestaOnoEstaenLista(ndatoA As String, nmonedal As String, ndatoB As Double, ndatoC As Double, ndatoD As Double) As Boolean
        Dim a As Integer
        VerificaSiestaOnoEstaenLista = False

        For a = 0 To VirtualGrid.Rows.Count - 1
            If VirtualGrid.Item(0, a).Value = ndatoA Then
                Dim kx As Double = 0.0
                Dim ky As Double = 0.0
                Dim kz As Double = 0.0
                If IsNumeric(VirtualGrid.Item(2, a).Value) = True Then kx = CDbl(VirtualGrid.Item(2, a).Value)
                If IsNumeric(VirtualGrid.Item(3, a).Value) = True Then ky = CDbl(VirtualGrid.Item(3, a).Value)
                If IsNumeric(VirtualGrid.Item(4, a).Value) = True Then kz = CDbl(VirtualGrid.Item(4, a).Value)
                VirtualGrid.Item(2, a).Value = kx + ndatoB
                VirtualGrid.Item(3, a).Value = ky + ndatoC
                VirtualGrid.Item(4, a).Value = kz + ndatoD
                VirtualGrid.Item(5, a).Value = Val(VirtualGrid.Item(5, a).Value) + 1.0
                VerificaSiestaOnoEstaenLista = True
            End If
        Next
        ' The result doubles as the "found" flag, so a new row is appended only when no existing
        ' row matched.
        If VerificaSiestaOnoEstaenLista = False Then
            VirtualGrid.Rows.Add(ndatoA, nmonedal, ndatoB, ndatoC, ndatoD, 1)
        End If
    End Function

    Friend Function RepEstadisticaGlobaldePuestosyAcciones(ndate1 As String, ndate2 As String) As Boolean

        ' Demo gate: this combination of flags shows the demo notice and returns before any query
        ' is run or any file is written.
        If Ltrue = False And LdemoX = 2 Then
            RepNoticiasfindDemoFree()
            Return False
        End If

        'Estadisticas de conteo puestos
        Dim npera = 0
        Dim nperr = 0
        Dim nperp = 0
        Dim nperd = 0
        'Estadisticas de Conteo relativas a puestos
        Dim npernc = 0
        Dim nperncr = 0
        Dim npernd = 0
        Dim npernde = 0

        ' Fields 9–12 of each record, the devolution counts for each of the four post types, in
        ' the same order as the counters above.
        Dim npercantidog = 0
        Dim npercantidor = 0
        Dim npercantidop = 0
        Dim npercantidound = 0

        ' Amount totals: nperCidog sums field 8 (closed posts) and nperCidor sums field 13
        ' (devolutions).
        Dim nperCidog As Double = 0.0
        Dim nperCidor As Double = 0.0

        'Estadsticas de comandas / ordenes a cocina
        Dim naccomandas = 0
        Dim naccoma As Double = 0.0
        Dim naccanuladas = 0

        Dim naccanulada As Double = 0.0
        'Estadisticas cuenta por pantalla o impreso
        Dim nppresent = 0
        Dim nppfiscal = 0
        Dim ndocfnd As Double = 0.0
        Dim ndocnepp As Double = 0.0

        'Estadisticas de documentos fiscales
        Dim ndocfacturas = 0
        Dim ndocfact As Double = 0.0

        Dim ndocntDebitoMm As Double = 0.0
        Dim ndocntDebito As Double = 0.0
        Dim ndeu = 0
        ' Counts records whose stored hash in field 28 does not match the recomputed one; it is
        ' printed at the end of the report.
        Dim ndoectrasplogxcerrar As Integer = 0
        ' Records are separated by "~" and fields by "|". Each record needs at least 29 fields, or
        ' the indexing below throws.
        Dim ndatossql As String = Get_GlobalEstadisticoGlobalProcesosyAcciones(ndate1, ndate2)
        Dim ndatosnodivididos As String() = ndatossql.Split("~")
        ' nx sums field 24. nrows counts the records actually summed and decides whether a report
        ' is produced.
        Dim nx = 0
        Dim nrows = 0
        Dim ObjCorreo As New Correo
        ' The loop stops before the last "~" segment, so only text followed by a "~" is read. A
        ' string with no "~" yields no records at all.
        If UBound(ndatosnodivididos) > 0 Then
            For h = 0 To UBound(ndatosnodivididos) - 1
                Dim ndatos As String() = ndatosnodivididos(h).Split("|")
                ' The first record whose leading field is not numeric ends parsing, and every
                ' record after it is ignored.
                If IsNumeric(ndatos(0)) = False Then Exit For

                ' Counts are summed with Val, which reads a non-numeric field as 0. The amount
                ' fields 8, 13, 15 and so on use CDbl, which throws on empty or non-numeric text
                ' instead.
                npera = npera + Val(ndatos(0))
                nperr = nperr + Val(ndatos(1))
                nperp = nperp + Val(ndatos(2))
                nperd = nperd + Val(ndatos(3))

                npernc = npernc + Val(ndatos(4))
                nperncr = nperncr + Val(ndatos(5))
                npernd = npernd + Val(ndatos(6))
                npernde = npernde + Val(ndatos(7))

                nperCidog += CDbl(ndatos(8))
                npercantidog = npercantidog + Val(ndatos(9))
                npercantidor = npercantidor + Val(ndatos(10))
                npercantidop = npercantidop + Val(ndatos(11))
                npercantidound = npercantidound + Val(ndatos(12))

                nperCidor += CDbl(ndatos(13))
                naccomandas = naccomandas + Val(ndatos(14))
                naccoma += CDbl(ndatos(15))
                naccanuladas = naccanuladas + Val(ndatos(16))

                naccanulada += CDbl(ndatos(17))
                nppfiscal = nppfiscal + Val(ndatos(18))
                ndocfnd += CDbl(ndatos(19))
                nppresent = nppresent + Val(ndatos(20))

                ndocnepp += CDbl(ndatos(21))
                ndocfacturas = ndocfacturas + Val(ndatos(22))
                ndocfact += CDbl(ndatos(23))
                nx = nx + Val(ndatos(24))

                ndocntDebito += CDbl(ndatos(25))
                ndeu = ndeu + Val(ndatos(26))
                ndocntDebitoMm += CDbl(ndatos(27))
                ' Only records with a non-empty field 28 are checked. The total adds fields 8, 9,
                ' 10, 12, 14, 16, 18, 20 and 22. For example, 100.5+3+1+0+5+1+2+4+6 gives 122.5,
                ' and the hash of CStr(122.5) is compared. CStr follows the current culture, so
                ' the stored hash must have been built from the same text form.
                If ndatos(28) <> "" Then
                    Dim totalc As Double = CDbl(ndatos(8)) + CDbl(ndatos(9)) + CDbl(ndatos(10)) + CDbl(ndatos(12)) + CDbl(ndatos(14)) + CDbl(ndatos(16)) + CDbl(ndatos(18)) + CDbl(ndatos(20)) + CDbl(ndatos(22))
                    Dim xhash As String = ObjCorreo.ObtenerHashSHA256(CStr(totalc))
                    If xhash <> ndatos(28) Then ndoectrasplogxcerrar = ndoectrasplogxcerrar + 1
                End If
                nrows = nrows + 1
            Next
        End If

        ' If no record was parsed, no file is created and the caller gets False.
        If nrows = 0 Then
            Return False
        End If
        Dim Objhtm As New HTM_print
        ' Builds the path RutaLocal\Update\tdnw + RifEmpresa + space + first two characters of
        ' lblfecaja + "7rep.htm". The "/" and "-" are removed from the joined string, including
        ' the company id. For example, "J123-4" with "05/…" gives "tdnwJ1234 057rep.htm".
        Dim Carchivohtm As String = RutaLocal.ToString + "Update\" + "tdnw" & Replace(Replace(RifEmpresa.ToString + " " + Microsoft.VisualBasic.Left(Main.lblfecaja.Text, 2), "/", ""), "-", "") + "7rep.htm"
        ' The HTML file must open successfully before any PrintHTM call. On failure the function
        ' returns False and writes nothing.
        Dim exito As Boolean = Objhtm.StarHTM(Carchivohtm)
        If exito = False Then
            Return False
        Else
            Objhtm.PrintHTM("Informe Global estadístico de Puestos, Acciones y Sucesos" + Main.lblfecaja.Text, "h2", 1, True, "")
            Objhtm.PrintHTM("Informe desde: " + ndate1 + " hasta: " + ndate2, "p", 0, True, "<br />")
            Objhtm.PrintHTM("Estadística de Puestos", "h2", 1, True, "")
            ' Table markup is sent raw with an empty tag, and header and data rows are sent with
            ' tag "tr". The open, header, rows, close order must be kept.
            Objhtm.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            Dim ctdc As String
            ctdc = "<th bgcolor='#CCCCCC' scope='col'>Puestos</th>" + vbCrLf + "    <th bgcolor='#CCCCCC' scope='col'>Aperturados</th><th scope='col' align='right' bgcolor='#CCCCCC'>Cerrados</th>" + vbCrLf + "<th scope='col' bgcolor='#CCCCCC'>Pendientes</th><th scope='col' bgcolor='#CCCCCC'>Cantidad Devoluciones</th><th scope='col' bgcolor='#CCCCCC'>Promedio</th>"
            Objhtm.PrintHTM(ctdc, "tr", 0, False, "")

            Dim ctdp As Double = 0
            ' Closed over opened as a percentage, left at 0 unless both are positive, so no
            ' division by zero occurs. For example, 40 opened and 30 closed gives 75%, with 10
            ' pending shown as the difference.
            If npera > 0 And npernc > 0 Then ctdp = npernc / npera * 100
            Dim ctdp2 As String = "<td>" + DevPuestoEspacioSTR(0) + "</td>" + vbCrLf + "    <td>" + npera.ToString + "</td><td>" + npernc.ToString + "</td><td align='center'>" + (npera - npernc).ToString + "</td><td align='center'>" + npercantidog.ToString + "</td><td align='right'>" + My_Formati(ctdp, decTot, 1) + "%</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            ctdp = 0
            If nperr > 0 And nperncr > 0 Then ctdp = nperncr / nperr * 100
            ' Each row pairs a DevPuestoEspacioSTR label index with its counter group: index 1
            ' uses fields 1, 5 and 10, index 2 uses fields 2, 6 and 11, and index 3 uses fields 3,
            ' 7 and 12.
            ctdp2 = "<td>" + DevPuestoEspacioSTR(1) + "</td>" + vbCrLf + "    <td>" + nperr.ToString + "</td><td>" + nperncr.ToString + "</td><td align='center'>" + (nperr - nperncr).ToString + "</td><td align='center'>" + npercantidor.ToString + "</td><td align='right'>" + My_Formati(ctdp, decTot, 1) + "%</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            ctdp = 0
            If nperp > 0 And npernd > 0 Then ctdp = npernd / nperp * 100
            ctdp2 = "<td>" + DevPuestoEspacioSTR(2) + "</td>" + vbCrLf + "    <td>" + nperp.ToString + "</td><td>" + npernd.ToString + "</td><td align='center'>" + (nperp - npernd).ToString + "</td><td align='center'>" + npercantidop.ToString + "</td><td align='right'>" + My_Formati(ctdp, decTot, 1) + "%</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            ctdp = 0
            If nperd > 0 And npernde > 0 Then ctdp = npernde / nperd * 100
            ctdp2 = "<td>" + DevPuestoEspacioSTR(3) + "</td>" + vbCrLf + "    <td>" + nperd.ToString + "</td><td>" + npernde.ToString + "</td><td align='center'>" + (nperd - npernde).ToString + "</td><td align='center'>" + npercantidound.ToString + "</td><td align='right'>" + My_Formati(ctdp, decTot, 1) + "%</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            Objhtm.PrintHTM("</table>", "", 0, False, "")
            ' Printed with CStr rather than My_Formati, so decTot rounding is not applied here,
            ' unlike the later totals.
            Objhtm.PrintHTM("Total Contabilizado por Puestos Cerrados " + Mone.ToString + " " + CStr(nperCidog), "p", 0, True, "")
            Objhtm.PrintHTM("Total de Correciones o devoluciones desde puestos " + (npercantidog + npercantidor + npercantidop + npercantidound).ToString, "p", 0, True, "")
            Objhtm.PrintHTM("Total Contabilizado por Devoluciones o correcciones desde Puestos " + Mone.ToString + " " + CStr(nperCidor), "p", 0, True, "")
            ctdp = 0
            ' Devolution amount as a percentage of the closed-post amount. It is 0 when either
            ' amount is zero.
            If nperCidog > 0 And nperCidor > 0 Then ctdp = nperCidor / nperCidog * 100
            Objhtm.PrintHTM("Total Promedio de devoluciones en relación a puestos cerrados " + My_Formati(ctdp, decTot, 1), "p", 0, True, "")

            Objhtm.PrintHTM("Estadística de Comandas / Ordenes a Cocina ", "h2", 1, True, "")
            Objhtm.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            ctdc = "<th bgcolor='#CCCCCC' scope='col'>Comandas enviadas</th><th scope='col' align='right' bgcolor='#CCCCCC'>Total Comandas " + Mone.ToString + "</th>" + vbCrLf + "<th bgcolor='#CCCCCC' scope='col'>Comandas anuladas</th><th scope='col' align='right' bgcolor='#CCCCCC'>Total Comandas " + Mone.ToString + "</th><th scope='col' align='center' bgcolor='#CCCCCC'>Promedio %</th>"
            Objhtm.PrintHTM(ctdc, "tr", 0, False, "")
            ctdp = 0
            ' Annulled orders as a share of sent orders by count. The paragraph further down
            ' repeats the ratio using amounts.
            If naccomandas > 0 And naccanuladas > 0 Then ctdp = naccanuladas / naccomandas * 100
            ctdp2 = "<td>" + naccomandas.ToString + "</td><td>" + CStr(naccoma) + "</td><td>" + naccanuladas.ToString + "</td><td>" + CStr(naccanulada) + "</td><td>" + My_Formati(ctdp, decTot, 1) + "%</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            Objhtm.PrintHTM("</table>", "", 0, False, "")
            Objhtm.PrintHTM("Total Contabilizado por Comandas Enviadas " + Mone.ToString + " " + My_Formati(naccoma, decTot, 1), "p", 0, True, "")
            Objhtm.PrintHTM("Total Contabilizado por Comandas Devueltas " + Mone.ToString + " " + My_Formati(naccanulada, decTot, 1), "p", 0, True, "")
            ctdp = 0
            If naccanulada > 0 And naccoma > 0 Then ctdp = naccanulada / naccoma * 100
            Objhtm.PrintHTM("Total Promedio de Comandas devueltas en relación a las enviadas " + My_Formati(ctdp, decTot, 1), "p", 0, True, "")


            Objhtm.PrintHTM("Estadística de Cortes de Cuenta emitidos o mostrados por pantalla ", "h2", 1, True, "")
            Objhtm.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            ctdc = "<th bgcolor='#CCCCCC' scope='col'>Cortes de Cuenta Impresos</th><th scope='col' align='right' bgcolor='#CCCCCC'>Total Corte " + Mone.ToString + "</th>" + vbCrLf + "<th bgcolor='#CCCCCC' scope='col'>Corte de Cuenta por Pantalla</th><th scope='col' align='right' bgcolor='#CCCCCC'>Total Corte " + Mone.ToString + "</th>"
            Objhtm.PrintHTM(ctdc, "tr", 0, False, "")
            ctdp2 = "<td>" + nppfiscal.ToString + "</td><td>" + CStr(ndocfnd) + "</td><td>" + nppresent.ToString + "</td><td>" + CStr(ndocnepp) + "</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            Objhtm.PrintHTM("</table>", "", 0, False, "")
            Objhtm.PrintHTM("Total Contabilizado por Cortes de Cuenta Impresos " + Mone.ToString + " " + My_Formati(ndocfnd, decTot, 1), "p", 0, True, "")
            Objhtm.PrintHTM("Total Contabilizado por Cortes de Cuenta por Pantalla " + Mone.ToString + " " + My_Formati(ndocnepp, decTot, 1), "p", 0, True, "")
            Objhtm.PrintHTM("Total Contabilizado por Todos los Cortes de Cuenta " + Mone.ToString + " " + My_Formati(ndocnepp + ndocfnd, decTot, 1), "p", 0, True, "")
            Objhtm.PrintHTM("Total de Veces que se preparó un Corte de Cuenta: " + (nppfiscal + nppresent).ToString + " Veces", "p", 0, True, "")
            ' The two shares split the total number of cuts and add up to 100 when any cut exists.
            ' For example, 3 printed and 1 shown gives 75 and 25. CStr prints them unrounded, so 2
            ' of 3 appears as 66.6666666666667.
            Dim npxporfisico = 0.0
            Dim npxpordig = 0.0
            Dim npntp As Integer = (nppresent + nppfiscal)
            If npntp > 0 Then
                npxporfisico = (nppfiscal / (npntp)) * 100
                npxpordig = (nppresent / (npntp)) * 100
            End If
            Objhtm.PrintHTM("Promedio de Veces que se imprimió el Corte de Cuenta: " + CStr(npxporfisico) + "%", "p", 0, True, "")
            Objhtm.PrintHTM("Promedio de Veces que se Mostró el Corte de Cuenta: " + CStr(npxpordig) + "%", "p", 0, True, "")

            Objhtm.PrintHTM("Estadística de Documentos fiscales procesados ", "h2", 1, True, "")
            Objhtm.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            ctdc = "<th bgcolor='#CCCCCC' scope='col'>Tipos de Documentos</th><th bgcolor='#CCCCCC' scope='col'>Cantidad</th><th scope='col' align='right' bgcolor='#CCCCCC'>Total Documento " + Mone.ToString + "</th>"
            Objhtm.PrintHTM(ctdc, "tr", 0, False, "")
            ctdp2 = "<td>Facturas</td><td>" + ndocfacturas.ToString + "</td><td>" + CStr(ndocfact) + "</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            ' The credit-note row takes its count from field 24 and its amount from field 25. The
            ' debit-note row below uses fields 26 and 27.
            ctdp2 = "<td>Notas de Crédito</td><td>" + nx.ToString + "</td><td>" + CStr(ndocntDebito) + "</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            ctdp2 = "<td>Notas de Débito</td><td>" + ndeu.ToString + "</td><td>" + CStr(ndocntDebitoMm) + "</td>"
            Objhtm.PrintHTM(ctdp2, "tr", 0, False, "")
            Objhtm.PrintHTM("</table>", "", 0, False, "")
            Objhtm.PrintHTM("Total Contabilizado por Facturas " + Mone.ToString + " " + My_Formati(ndocfact, decTot, 1), "p", 0, True, "")
            Objhtm.PrintHTM("Total Contabilizado por Notas de Crédito " + Mone.ToString + " " + My_Formati(ndocntDebito, decTot, 1), "p", 0, True, "")
            Objhtm.PrintHTM("Total Contabilizado por Notas de Debito " + Mone.ToString + " " + My_Formati(ndocntDebitoMm, decTot, 1), "p", 0, True, "")
            ' Net figure equals invoices plus debit notes minus credit notes. For example, 1000 +
            ' 50 − 120 = 930.
            Objhtm.PrintHTM("Total Facturas + Notas de debito - Notas Crédito " + Mone.ToString + " " + My_Formati(ndocfact + ndocntDebitoMm - ndocntDebito, decTot, 1), "p", 0, True, "")
            ctdp = 0
            ' Credit-note amount as a percentage of invoiced amount, left at 0 if either amount is
            ' zero.
            If ndocfact > 0 And ndocntDebito > 0 Then ctdp = ndocntDebito / ndocfact * 100
            Objhtm.PrintHTM("Promedios de Notas de Credito realizadas en relación a la Facturación: " + My_Formati(ctdp, decTot, 1) + " %", "p", 0, True, "")
            Objhtm.PrintHTM("Intrusiones y manipulación a la Base de datos Reconocidas: " + ndoectrasplogxcerrar.ToString, "h3", 0, True, "")

            ' Only when the file closes cleanly is it shown in web1 as an MDI child of Main and
            ' True returned. Otherwise the function ends without a Return and yields the Boolean
            ' default, False.
            Dim ex As Boolean = Objhtm.EndtHTM()
            If ex = True Then
                web1.Text = "Informe global estadístico de Acciones"
                web1.EsconderBarra(False)
                web1.wbro1.Navigate(Carchivohtm)
                web1.MdiParent = Main
                web1.Show()
                Return True
            Else
            End If
        End If

    End Function

End Class
