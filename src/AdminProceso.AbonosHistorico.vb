' Handles the money side of closing and archiving a hotel account held on this form. It posts each
' service row to stock or service controls and checks a fiscal-printer amount limit. It takes and
' refunds deposits on the current account and adds catalogue services to it by code. It archives
' the account as an XML snapshot plus append-only tab-separated text lines. The methods share the
' form's grids (dbservicios, dbhuespedes, dbreser, dbrestaurante, dbcars) and labels, so each
' method reads whatever account is currently loaded. The deposit buttons act only when tlsave is
' disabled and lblidcta holds a nonzero id.
Imports System.IO
Imports System.IO.Ports
Imports System.Web.UI
Imports System.Drawing.Printing
Imports System.Xml

Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts every row of dbservicios through the Stock call chosen by the type in column 8, and
    ''' returns False if any row's call did not return 1; an empty grid returns True. Rows posted
    ''' successfully through Set_Combo_Vender or Set_Vender also add Vende_ContorneaR's result to
    ''' CostoContornos.
    ''' </summary>
    Private Function ListoServiciosFin(Npedido As Integer) As Boolean
        Dim MIS As New Stock
        Dim j As Integer
        Dim nsalio As Integer
        ' lblprd holds a discount percentage applied to every row; implicit conversion throws if
        ' the label text is not numeric.
        Dim DctoP As Double = lblprd.Text
        For j = 0 To dbservicios.Rows.Count - 1
            ' Discounted unit price, e.g. column-4 price 200 with DctoP 10 gives 200 - 20 = 180.
            Dim suprice As Double = (dbservicios.Item(4, j).Value - CDbl(dbservicios.Item(4, j).Value * DctoP / 100))
            Dim PcostoP As Double = 0
            ' PcostoP only feeds the failure log text below; it stays 0 when column 9 is not
            ' numeric.
            If IsNumeric(dbservicios.Item(9, j).Value) Then PcostoP = My_Formati(dbservicios.Item(9, j).Value, decTot, 0)
            Dim Botonpresionado As Integer = 0
            ' Val returns 0 for blank or non-numeric type text, which sends the row to the final
            ' Else branch (Set_Vender).
            Dim ntipo As Short = Val(dbservicios.Item(8, j).Value)
            If ntipo = 1 Then
                Botonpresionado = MIS.Set_Combo_Vender(dbservicios.Item(1, j).Value, dbservicios.Item(0, j).Value, My_Formati(suprice, decTot, 0), NFacturaGeneral, 1, Npedido) 'ingresamos 1 por cada servicio
                If Botonpresionado = 1 Then
                    CostoContornos += Vende_ContorneaR(dbservicios, j, Npedido)
                Else
                    nsalio += 1
                End If
            ElseIf ntipo = 4 Then
                ' The UCase comparison makes the description match case-insensitive; such type-4
                ' rows are reported exactly like type-5 rows, all others go to
                ' Set_VenderIServicios.
                If UCase(dbservicios.Item(1, j).Value) = "SERVICIO" Then
                    Dim propor As Double = DevTaxNowValorDbl(dbservicios.Item(5, j).Value)
                    ' Tax on the discounted price from the rate named in column 5, e.g. suprice
                    ' 180 at 16 percent gives 28.8.
                    Dim uIva2 As Double = (suprice * propor) / 100
                    Botonpresionado = MIS.Reportar_ServiciosCtrls(Main.lblfecaja.Text, dbservicios.Item(1, j).Value, dbservicios.Item(2, j).Value, "Venta", NFacturaGeneral, dbservicios.Item(0, j).Value, My_Formati(suprice, decTot, 0), 0, My_Formati(uIva2, decTot, 0))
                Else
                    Botonpresionado = MIS.Set_VenderIServicios(dbservicios.Item(1, j).Value, dbservicios.Item(0, j).Value, NFacturaGeneral, My_Formati(suprice, decTot, 0), Npedido)
                End If
                If Botonpresionado <> 1 Then
                    nsalio += 1
                End If
            ElseIf ntipo = 5 Then
                Dim propor As Double = DevTaxNowValorDbl(dbservicios.Item(5, j).Value)
                Dim uIva2 As Double = (suprice * propor) / 100
                Botonpresionado = MIS.Reportar_ServiciosCtrls(Main.lblfecaja.Text, dbservicios.Item(1, j).Value, dbservicios.Item(2, j).Value, "Venta", NFacturaGeneral, dbservicios.Item(0, j).Value, My_Formati(suprice, decTot, 0), 0, My_Formati(uIva2, decTot, 0))
                If Botonpresionado <> 1 Then
                    nsalio += 1
                End If
            Else
                ' Every type other than 1, 4 and 5, including 0, is sold through Set_Vender with
                ' quantity 1.
                Botonpresionado = MIS.Set_Vender(dbservicios.Item(1, j).Value, dbservicios.Item(0, j).Value, My_Formati(suprice, decTot, 0), NFacturaGeneral, 1, Npedido) 'ingresamos 1 por cada servicio
                If Botonpresionado = 1 Then
                    CostoContornos += Vende_ContorneaR(dbservicios, j, Npedido)
                Else
                    nsalio += 1
                End If
            End If
            ' nsalio counts failures over all rows so far; the log line uses only the current row's result.
            If Botonpresionado <> 1 Then
                ' Logs description, code, discounted price and cost for the failed row; processing
                ' continues with the next row instead of stopping.
                Errores_locales(0, "No se proceso la salida de inventario", "En " & dbservicios.Item(1, j).Value & "-" & dbservicios.Item(0, j).Value & "-" & My_Formati(suprice, decTot, 0) & "-" & PcostoP)
            End If
        Next
        ' A single failed row makes the whole posting report failure, even though earlier rows
        ' were already posted.
        If nsalio > 0 Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True only when fiscal printing is on and GET_Restricci_Money returns nonzero for the
    ''' printer id and the account total in lbltotaltodo.
    ''' </summary>
    Private Function Comprobar_MaxMoneyinFiscal() As Boolean
        ' Without a fiscal printer no limit applies, so the check always passes as False.
        If Pfiscal = False Then Return False
        Dim dsc As New Fiscales
        Dim diferido As Integer = 0
        If dsc.GET_Restricci_Money(ImpFact.ToString, lbltotaltodo.Text, 1) <> 0 Then
            diferido += 1
        End If

        If diferido > 0 Then
            'una forma de chequear si podriamos estar facturando mas del LIMIT
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Deposit entry is refused while edits are pending (tlsave enabled), when no account is
    ''' loaded, or when the status is Historica or Finalizada.
    ''' </summary>
    Private Sub tlaumentarsaldo_Click(sender As Object, e As EventArgs) Handles tlaumentarsaldo.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Historica" Or lblstatus.Text = "Finalizada" Then
            MsgBox("¡Esta reservación ya no esta disponible para aplicar Abonos o pagos!", vbExclamation, "Abono o Pago no disponible")
            Exit Sub
        End If
        Dim t As Short = MsgBox("¿Confirme que desea realizar un Abono a la cuenta actual?", vbQuestion + vbYesNo, "Abono o deposito a Favor")
        ' 7 is the value MsgBox returns for No.
        If t = 7 Then Exit Sub
        PrepararAbono()
        ' Reloads the account so the labels show the balance after the new deposit.
        FindCuentaLocal(Val(lblidcta.Text))
    End Sub

    ''' <summary>
    ''' Builds an income document for the account, using lbltotalcuenta as amount, lblTpreReserva,
    ''' the client id in lblci, the account's currency id and the collection exchange rate of
    ''' currency 1.
    ''' </summary>
    Public Sub PrepararAbono()
        PrepararDocsIngresosNew(8, 1, Me.lbltotalcuenta.Text, "Ingreso por Abono a Cuenta " & Me.lblidcta.Text, "", 0, Main.lblfecaja.Text, 0, Me.lblTpreReserva.Text, 0, 0, 0, False, Val(lblidcta.Text), lblci.Text, DevMonedaID(lblmonedaProceso.Text), UsuarioEnMemoriaTemporal, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
    End Sub


    ''' <summary>
    ''' Refunds a deposit under the same guards as a deposit, and additionally requires a nonzero
    ''' deposited amount in lblabonado.
    ''' </summary>
    Private Sub tldisminuyesaldo_Click(sender As Object, e As EventArgs) Handles tldisminuyesaldo.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Historica" Or lblstatus.Text = "Finalizada" Then
            MsgBox("¡Esta Cuenta ya no esta disponible para aplicar Abonos o pagos!", vbExclamation, "Abono o Pago no disponible")
            Exit Sub
        End If
        ' Normalising non-numeric text to 0 keeps the numeric comparison on the next check from
        ' throwing.
        If IsNumeric(lblabonado.Text) = False Then
            lblabonado.Text = 0
        End If
        If lblabonado.Text = 0 Then
            MsgBox("¡No hay ningún abono en la Cuenta actual!", vbExclamation, "No hay Abonos previos")
            Exit Sub
        End If
        Dim t As Short = MsgBox("¿Confirme que desea DEVOLVER un Abono de la Cuenta actual?", vbQuestion + vbYesNo, "Abono o deposito de saldo a Favor")
        If t = 7 Then Exit Sub
        ' The refunded amount is the whole value in lblpvppagado, and the document is recorded
        ' under the shift operator rather than the temporary user used for deposits.
        PrepararDocsEgresosNew(0, 8, 1, Me.lblpvppagado.Text, "Reintegro de Abono a Cuenta Nro. " & Me.lblidcta.Text, "", "0", Main.lblfecaja.Text, 0, Me.lblpvppagado.Text, 0, 0, 0, False, Val(lblidcta.Text), "", DevMonedaID(lblmonedaProceso.Text), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
    End Sub

    ''' <summary>
    ''' Writes Cta_&lt;Idcta&gt;.xml under Cuentas\Hist, replacing any earlier file with that name,
    ''' and returns False after showing the message if writing fails. The file name uses the
    ''' parameter, while the IdCta attribute below is taken from lblidcta.
    ''' </summary>
    Private Function Save_HistoricoXml(ByVal Idcta As Integer) As Boolean
        ' The folder is created first because the writer cannot open a file in a missing
        ' directory.
        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Cuentas\Hist\") = False Then
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Cuentas\Hist\")
        End If
        Dim rutero As String = RutaMain.ToString & EmpFolder & "Cuentas\Hist\Cta_" & Idcta & ".xml"
        ' The writer is opened outside the Try, so an error opening the file reaches the caller
        ' instead of returning False.
        Dim AccesoDB As New XmlTextWriter(rutero, System.Text.Encoding.Default)
        Try
            AccesoDB.WriteStartDocument()
            ' Indented formatting set after WriteStartDocument still applies to every element
            ' written afterwards.
            AccesoDB.Formatting = Formatting.Indented
            AccesoDB.WriteComment("Sistemas DordaBex - Hotel  Versión 1.0.28 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example " & Today.Date)
            AccesoDB.WriteComment("Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")")
            ' ReservaMain contains one header element, DatosdeReserva, built from the form labels
            ' and controls, followed by one section per grid.
            AccesoDB.WriteStartElement("ReservaMain") ' raiz principal o encabezado
            AccesoDB.WriteAttributeString("IdCta", Val(lblidcta.Text)) 'attrib
            AccesoDB.WriteAttributeString("FechaReserva", lblfechareserva.Text)
            AccesoDB.WriteStartElement("DatosdeReserva")
            AccesoDB.WriteElementString("NroReserva", lblidreserva.Text) 'save data
            AccesoDB.WriteElementString("CtHabitas", nhabitaciones.Value)
            AccesoDB.WriteElementString("PrStatus", lblstatus.Text)
            AccesoDB.WriteElementString("FechaIn", date1.Value)
            AccesoDB.WriteElementString("FechaOut", date2.Value)
            AccesoDB.WriteElementString("NhAdultos", nadultos.Value)
            AccesoDB.WriteElementString("NhKids", nkids.Value)
            AccesoDB.WriteElementString("Nnights", lblnoches.Text)
            AccesoDB.WriteElementString("Nfracc", lblcuantoes.Text)
            AccesoDB.WriteElementString("Nestadia", cmbestadia.Text)
            AccesoDB.WriteElementString("Extras", lblextras.Text)
            AccesoDB.WriteElementString("HtimeIn", lblhingreso.Text)
            AccesoDB.WriteElementString("HtimeOut", lblhsalida.Text)
            AccesoDB.WriteElementString("IDCliente", lblidcliente.Text)
            AccesoDB.WriteElementString("NombreCliente", lblnombreCliente.Text)
            AccesoDB.WriteElementString("Identifica", lblidentifica.Text)
            AccesoDB.WriteElementString("DirCliente", lbldircliente.Text)
            AccesoDB.WriteElementString("TelCliente", lbltelcliente.Text)
            AccesoDB.WriteElementString("CiCliente", lblci.Text)
            AccesoDB.WriteElementString("EmailCliente", lblemailcliente.Text)
            AccesoDB.WriteElementString("IdHuesped", lblidhuesp.Text)
            AccesoDB.WriteElementString("MontoPreserva", lblTpreReserva.Text)
            AccesoDB.WriteElementString("MontoAbono", lblPreAbono.Text)
            AccesoDB.WriteElementString("MonedaReserva", lblmonereserv.Text)
            AccesoDB.WriteElementString("TieneCarros", chkcarro.CheckState)
            AccesoDB.WriteElementString("AquienFactura", lblaquienfactura.Text)
            AccesoDB.WriteElementString("TotalCuenta", lbltotaltodo.Text)
            AccesoDB.WriteElementString("TotalTodoOtr", lblpvptotal.Text)
            AccesoDB.WriteElementString("TotalAbono", lblabonado.Text)
            AccesoDB.WriteElementString("TotalAbonoOtr", lblpvppagado.Text)
            AccesoDB.WriteElementString("TotalDcto", lbldesc1.Text)
            AccesoDB.WriteElementString("TotalServicio", lblserv1.Text)
            AccesoDB.WriteEndElement()
            AccesoDB.WriteStartElement("DatosdeHabitaciones")
            ' Each grid row becomes one element whose cell values are joined with a trailing pipe,
            ' e.g. cells 12, Doble, 80 give "12|Doble|80|"; an empty cell contributes just "|".
            For i = 0 To dbreser.Rows.Count - 1
                Dim sb As New System.Text.StringBuilder
                sb.Length = 0 ' vaciar memoria
                For u As Integer = 0 To dbreser.ColumnCount - 1
                    sb.Append(dbreser.Item(u, i).Value & "|")
                Next
                AccesoDB.WriteElementString("DatosHab", sb.ToString)
            Next
            AccesoDB.WriteEndElement()
            AccesoDB.WriteStartElement("DatosdeHuespedes")
            For i = 0 To dbhuespedes.Rows.Count - 1
                Dim sb As New System.Text.StringBuilder
                sb.Length = 0 ' vaciar memoria
                ' The guest grid, like the vehicle grid below, skips column 0, while the room,
                ' restaurant and service grids write every column.
                For u As Integer = 1 To dbhuespedes.ColumnCount - 1
                    sb.Append(dbhuespedes.Item(u, i).Value & "|")
                Next
                AccesoDB.WriteElementString("DatosHuesp", sb.ToString)
            Next
            AccesoDB.WriteEndElement()
            AccesoDB.WriteStartElement("DatosdeRestaurante")
            For i = 0 To dbrestaurante.Rows.Count - 1
                Dim sb As New System.Text.StringBuilder
                sb.Length = 0 ' vaciar memoria
                For u As Integer = 0 To dbrestaurante.ColumnCount - 1
                    sb.Append(dbrestaurante.Item(u, i).Value & "|")
                Next
                AccesoDB.WriteElementString("DatosRest", sb.ToString)
            Next
            AccesoDB.WriteEndElement()
            AccesoDB.WriteStartElement("DatosdeServicios")
            For i = 0 To dbservicios.Rows.Count - 1
                Dim sb As New System.Text.StringBuilder
                sb.Length = 0 ' vaciar memoria
                For u As Integer = 0 To dbservicios.ColumnCount - 1
                    sb.Append(dbservicios.Item(u, i).Value & "|")
                Next
                AccesoDB.WriteElementString("DatosServ", sb.ToString)
            Next
            AccesoDB.WriteEndElement()
            AccesoDB.WriteStartElement("DatosdeVehiculos")
            For i = 0 To dbcars.Rows.Count - 1
                Dim sb As New System.Text.StringBuilder
                sb.Length = 0 ' vaciar memoria
                For u As Integer = 1 To dbcars.ColumnCount - 1
                    sb.Append(dbcars.Item(u, i).Value & "|")
                Next
                AccesoDB.WriteElementString("DatosCars", sb.ToString)
            Next
            AccesoDB.WriteEndElement()
            ' The two closing calls must match the open ReservaMain element and the document, or
            ' the file is left as invalid XML.
            AccesoDB.WriteEndElement() 'teminamos elemento main

            AccesoDB.WriteEndDocument() 'terminamos el documento
            ' Flush pushes buffered output to disk before the file is closed.
            AccesoDB.Flush() 'guardamos los cambios
            AccesoDB.Close() 'cerramos al fichero
            Return True
        Catch ex As Exception
            ' Closing in the error path releases the file handle; whatever was written before the
            ' error stays in the file.
            AccesoDB.Close() 'cerramos al fichero
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Function Save_HistoricList() As Boolean
        ' Appends one tab-separated line, prefixed with "X", to a hstChout_ file named from the
        ' last seven characters of the cash date with slashes turned into dashes.
        Dim rutero As String = RutaMain.ToString & EmpFolder & "Clientes\hstChout_" & Microsoft.VisualBasic.Right(Replace(Main.lblfecaja.Text, "/", "-"), 7) & "v.shc"
        Try
            ' File number 1 is fixed, so this must not run while another routine holds number 1
            ' open.
            FileOpen(1, rutero, OpenMode.Append)
            ' Fields, in order: cash date, account, check-in date and time, check-out date and
            ' time, rooms, nights, guests, total, guest name, client name.
            PrintLine(1, "X" & Main.lblfecaja.Text & vbTab & lblidcta.Text & vbTab & lblfingreso.Text & vbTab & lblhingreso.Text & vbTab &
                      lblfsalida.Text & vbTab & lblhsalida.Text & vbTab & nhabitaciones.Value & vbTab & lblnoches.Text & vbTab &
                      lblhuespedes.Text & vbTab & lblpvptotal.Text & vbTab & lblnamehuesp.Text & vbTab & lblnombreCliente.Text)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one "!"-prefixed line per guest to an ht_ file named from the last seven characters
    ''' of ndatelo, returning False on any file error.
    ''' </summary>
    Public Function SavehuespedlistAdd(ndatelo As String) As Boolean
        Dim rutero As String = RutaMain.ToString & EmpFolder & "Clientes\ht_" & Microsoft.VisualBasic.Right(Replace(ndatelo, "/", "-"), 7) & "v.shc"
        Try
            FileOpen(1, rutero, OpenMode.Append)
            Dim I As Integer = 0
            For I = 0 To dbhuespedes.Rows.Count - 1
                Dim sb As New System.Text.StringBuilder
                sb.Length = 0 ' vaciar memoria
                For u As Integer = 1 To dbhuespedes.ColumnCount - 1
                    ' Columns 1 onward are each followed by a tab, so the check-out date from
                    ' date2 lands as the last field, e.g. "!" & ndatelo, tab, name, tab, id, tab,
                    ' then the date.
                    sb.Append(dbhuespedes.Item(u, I).Value & vbTab)
                Next
                PrintLine(1, "!" & ndatelo & vbTab & sb.ToString & date2.Value)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Showhelp1("admin", "")
    End Sub

    ''' <summary>
    ''' Looks up one service by code and, if found, adds it to the current account as a line priced
    ''' in the account's currency. It returns True only when the add succeeds; an unknown code
    ''' returns False but still refreshes the grid and totals.
    ''' </summary>
    Friend Function BuscaporinServicios(bfind As String) As Boolean
        'conexion a la data
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The code is passed as a parameter rather than concatenated into the SQL text.
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, sventa1, sporc1, sventa2, sporc2, smedida, siva, smoneydif FROM servicios where scode = @scode "
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@scode", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim resultado As Boolean = False

            If MyData.Rows.Count > 0 Then
                Dim txt(10) As String
                txt(0) = MyData.Rows(0).Item("scode").ToString
                txt(1) = MyData.Rows(0).Item("sdescribe").ToString
                txt(2) = MyData.Rows(0).Item("sdepartamento").ToString
                txt(3) = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString))
                ' Non-contributors always get the tax name for rate 0, whatever the service
                ' defines.
                If IsContribuyente = False Then txt(3) = DevTaxNameSTR(0)
                txt(4) = MyData.Rows(0).Item("smedida").ToString
                Dim smonedif As Short = Val(MyData.Rows(0).Item("smoneydif").ToString)
                Dim pcompra As Double = 0
                If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then pcompra = MyData.Rows(0).Item("scosto").ToString
                Dim misListaNums As Integer = 4
                Dim Preciomatriz As Double = 0
                Dim PrecioEspecialMatriz As Double = 0
                ' The column text is compared numerically; non-numeric or empty text throws and
                ' ends in the Catch, returning False.
                If MyData.Rows(0).Item("sventa1").ToString > 0 Then
                    Preciomatriz = Reemplazardecimales(MyData.Rows(0).Item("sventa1").ToString)
                Else
                    Preciomatriz = 0
                End If
                If MyData.Rows(0).Item("sventa2").ToString > 0 Then
                    PrecioEspecialMatriz = Reemplazardecimales(MyData.Rows(0).Item("sventa2").ToString)
                Else
                    PrecioEspecialMatriz = 0
                End If
                ' Parses as (smonedif = account currency) = False, so conversion runs only when
                ' the service's currency differs from the account's.
                If smonedif = DevMonedaID(lblmonedaProceso.Text) = False Then
                    ' Sale price, special price and cost are all converted with the internal
                    ' exchange rate of the service's currency.
                    Preciomatriz = PriceInDifMoneyUPS(Preciomatriz, DevMonedaValorcambioInternaDBL(DevMonedaSTR(smonedif)))
                    PrecioEspecialMatriz = PriceInDifMoneyUPS(PrecioEspecialMatriz, DevMonedaValorcambioInternaDBL(DevMonedaSTR(smonedif)))
                    pcompra = PriceInDifMoneyUPS(pcompra, DevMonedaValorcambioInternaDBL(DevMonedaSTR(smonedif)))
                End If
                ' When PredBs2 is set, a positive special price replaces the regular one.
                If PredBs2 = True And PrecioEspecialMatriz > 0 Then
                    Preciomatriz = PrecioEspecialMatriz
                End If
                Dim ivalocal As Double = DevTaxNowValorDbl(txt(3))
                Dim uprice As Double = 0
                Dim uskyprice As Double = 0
                Dim suprice As Double = My_Formati(Preciomatriz, decTot, 0)
                ' When prices include tax, YesIva strips that tax so the stored unit price is net.
                If YesIva Then
                    ' Strips tax from a tax-inclusive price: ivalocal 16 gives a divisor of
                    ' 1.16, and 116 / 1.16 = 100.
                    suprice = My_Formati(suprice / (1 + ivalocal / 100), decTot, 0)
                End If
                ' uIva is fixed at 1, so the second price passed below always equals suprice.
                Dim uIva As Double = 1
                uskyprice = My_Formati(suprice * uIva, decTot, 0)
                uprice = My_Formati(pcompra, decTot, 0)
                ' The line is added to account lblidcta as a service entry, with the net price,
                ' tax id, unit, department and converted cost.
                If AddProductenPlaces(Val(lblidcta.Text), 4, 1, uIva, txt(0), txt(1), My_Formati(suprice, decTot, 0), My_Formati(uskyprice, decTot, 0), DevTaxNameINT(txt(3)), txt(4), txt(2), misListaNums, My_Formati(uprice, decTot, 0), 0, 0, "", "", "", YoSoy, "", 0, 0, 0, 0, "", 0, 0) = True Then
                    resultado = True
                Else
                    resultado = False
                End If

            End If
            ' The connection is closed before LlenarServicios and SumarCuentas reload the service
            ' grid and recompute totals.
            CN_Close(CoN)
            LlenarServicios(Val(lblidcta.Text))
            SumarCuentas()
            Return resultado
        Catch ex As Exception
            ' On any error only the connection is closed; the grid and totals are not refreshed.
            CN_Close(CoN)
            Return False
        End Try
    End Function
End Class
