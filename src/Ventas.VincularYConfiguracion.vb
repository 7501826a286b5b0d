' Links a restaurant order to a room account, refreshes the order's prices from current product
' data, saves and restores local menu preferences in a text file, and prepares a generic service
' item. The link menu handler checks the order and opens the Vincular dialog with the place type,
' number and total. ListoVincular receives an account number and a currency, copies each dbcuenta
' row to the room place type "H", adds a surcharge line, reloads the place and adds the linked
' amount to cuentavinc. LocalSaveConf writes numbered preference lines that LocalIniciaConf reads
' back by position, so both must keep the same line order.
Imports System.Drawing.Printing
Imports Hotel.Canvas
Imports Hotel.ModMain
Imports Hotel.FuncionesLite
Imports System.Security.Cryptography
Imports Hotel.ModHotel
Imports System.Windows.Forms.DataVisualization.Charting
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order goes to the link dialog only when no edit is in progress, the operator check
    ''' passes, there is no delivery block, the total is above zero and the grid has rows.
    ''' </summary>
    Private Sub VincularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VincularToolStripMenuItem.Click
        If inEdit Then
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then
            Exit Sub
        End If
        If Isdelivery Then
            MsgBox("¡Ya fue Facturado,  Existe un Bloqueo hasta que se confirme la entrega del despacho!", 48 + 0, "Esperando Confirmación de Entrega")
        Else
            If CDbl(lbltotalVenta.Text) <= 0 Then
                MsgBox("¡No hay nada que Vincular!", 48 + 0, "Cuenta Vacia")
            Else
                If dbcuenta.RowCount = 0 Then
                    MsgBox("¡No hay nada que Vincular!", 48 + 0, "Cuenta Vacia") : Exit Sub
                End If
                MsgBox("¡Una vez vinculada la cuenta de restaurante a la cuenta de habitación no se puede cancelar la operación", 48 + 0, "Advertencia Importante")
                Dim A As Short
                ' MsgBox returns 7 (MsgBoxResult.No) when the user declines, so only Yes continues
                ' to the dialog.
                A = MsgBox("¿Confirme la vinculación de los consumos del restaurant a una cuenta de Habitación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Vincular a Nro de Cuenta")
                If A = 7 Then Exit Sub
                DisplayLCD("Total a Vincular ", Mone.ToString & Space(1) & Format(CDbl(lbltotalVenta.Text), "0.00"))
                EscribeInVisorPublicity(False, "", "", "")
                Vincular.lbltipo.Text = lblTipoPlace.Text
                Vincular.lblnromesa.Text = lblNroPlace.Text
                ' The dialog's total is the sale total plus lblretiroefec, formatted with decTot
                ' decimals. For example, a sale of 100.00 and 20.00 in lblretiroefec show as
                ' 120.00.
                Vincular.lbltcuenta.Text = My_Formati(CDbl(lbltotalVenta.Text) + CDbl(lblretiroefec.Text), decTot, 1)

                ' The modal dialog blocks here until it closes, and any linking happens while it
                ' is open.
                Vincular.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' ncta is the room account id, and monedap is a currency name that is compared with Mone to
    ''' decide whether amounts are converted.
    ''' </summary>
    Friend Function ListoVincular(ncta As Integer, monedap As String) As Boolean
        Dim paraBarr As Boolean = False
        ' Place type 2 marks a bar, and EstructurarComandas receives that flag before the order
        ' rows are deleted.
        Dim idpuestot = DevTiposPuestosINT(lblTipoPlace.Text)
        If idpuestot = 2 Then 'para bar
            paraBarr = True
        End If
        EstructurarComandas(paraBarr, 0)
        ' The restaurant order rows are deleted before anything is copied, and the rows are then
        ' read back from the dbcuenta grid, not from the database. If the delete fails, nothing is
        ' copied and the function returns False. A row that cannot be copied goes back to the
        ' restaurant order, and the function returns False with it left on the table. The account
        ' number is stored one lower than the number shown in lblcuenta.
        If CrearVarios("delete from npedido where lmesa=" & Val(lblNroPlace.Text) & " and ltipoi=" & idpuestot & " and lcuenta=" & Val(lblcuenta.Text) - 1 & ";", 0) = True Then 'no aplica el factor x numero de cuenta
            Dim p As Integer, pr1 As Double, pr2 As Double, noex As Double, idcod As String
            Dim ucnt As Integer = 0
            ' From here on, idpuestot holds the room type, so each insert targets the room. The
            ' write-back on failure recomputes the original type from lblTipoPlace.
            idpuestot = DevTiposPuestosINT("H")
            For p = 0 To dbcuenta.Rows.Count - 1
                pr1 = CDbl(dbcuenta.Item(3, p).Value)
                pr2 = CDbl(dbcuenta.Item(4, p).Value)
                noex = CDbl(dbcuenta.Item(9, p).Value)
                ' Conversion happens only when the chosen currency differs from Mone. All three
                ' amounts use the same exchange rate from DevMonedaValorcambioDeCobroDBL.
                If Not monedap = Mone.ToString Then 'Convertir
                    'precio de costo
                    pr1 = PriceInDifMoneyDownS(CDbl(dbcuenta.Item(3, p).Value), DevMonedaValorcambioDeCobroDBL(monedap))
                    'precio de venta
                    pr2 = PriceInDifMoneyDownS(CDbl(dbcuenta.Item(4, p).Value), DevMonedaValorcambioDeCobroDBL(monedap))
                    noex = PriceInDifMoneyDownS(CDbl(dbcuenta.Item(9, p).Value), DevMonedaValorcambioDeCobroDBL(monedap))
                End If
                ' Each copied row gets a new code, so the room item does not reuse the restaurant
                ' row code in column 26. The write-back below uses column 26 to keep the original.
                idcod = ItemCodeSignatureUnique() 'garantiza un c0d unico
                ' The row goes to place number ncta with account 0. Its quantity comes from column
                ' 0, and service and discount come from the form labels, not from the row.
                If AddProductenPlaces(ncta, idpuestot, 0, CDbl(dbcuenta.Item(0, p).Value), dbcuenta.Item(1, p).Value, dbcuenta.Item(2, p).Value, pr1, pr2, DevTaxNameINT(dbcuenta.Item(5, p).Value), dbcuenta.Item(6, p).Value,
                               dbcuenta.Item(7, p).Value, Val(dbcuenta.Item(8, p).Value), noex, Val(dbcuenta.Item(10, p).Value), dbcuenta.Item(11, p).Value, dbcuenta.Item(12, p).Value, dbcuenta.Item(13, p).Value,
                               dbcuenta.Item(14, p).Value, YoSoy, dbcuenta.Item(15, p).Value, CDbl(lblmiserv.Text), CDbl(lblmidesc.Text), CDbl(dbcuenta.Item(19, p).Value),
        CInt(Val(dbcuenta.Item(20, p).Value)), dbcuenta.Item(21, p).Value, Val(dbcuenta.Item(24, p).Value), Val(dbcuenta.Item(25, p).Value), idcod, Val(lblidDisc.Text)) = False Then
                    ' A failed insert is reported, the row is written back to the restaurant order
                    ' and the loop moves on to the next row.
                    MsgBox("Error al registrar producto en Pedido, Informe a su gerente acerca de este error", 48 + 0, "Error al generar Pedido")
                    ReportarInicidencia()
                    ' The write-back restores the original place, type and account (lblcuenta
                    ' minus one) with the grid's unconverted prices and the original row code.
                    AddProductenPlaces(Val(lblNroPlace.Text), DevTiposPuestosINT(lblTipoPlace.Text), Val(lblcuenta.Text) - 1, CDbl(dbcuenta.Item(0, p).Value), dbcuenta.Item(1, p).Value, dbcuenta.Item(2, p).Value, CDbl(dbcuenta.Item(3, p).Value), CDbl(dbcuenta.Item(4, p).Value), DevTaxNameINT(dbcuenta.Item(5, p).Value), dbcuenta.Item(6, p).Value,
                               dbcuenta.Item(7, p).Value, Val(dbcuenta.Item(8, p).Value), CDbl(dbcuenta.Item(9, p).Value), Val(dbcuenta.Item(10, p).Value), dbcuenta.Item(11, p).Value, dbcuenta.Item(12, p).Value, dbcuenta.Item(13, p).Value,
                               dbcuenta.Item(14, p).Value, YoSoy, dbcuenta.Item(15, p).Value, CDbl(lblmiserv.Text), CDbl(lblmidesc.Text), CDbl(dbcuenta.Item(19, p).Value),
        CInt(Val(dbcuenta.Item(20, p).Value)), dbcuenta.Item(21, p).Value, Val(dbcuenta.Item(24, p).Value), Val(dbcuenta.Item(25, p).Value), dbcuenta.Item(26, p).Value, Val(lblidDisc.Text))
                    ' ucnt counts failed copies, and any nonzero count makes the function return
                    ' False after the totals are updated.
                    ucnt += 1
                End If
                ' A log entry is written for every row, whether it was copied or not, with pr1
                ' after any conversion.
                TrazasLogs("Inclusión de Item Producto|Pedido: " & LblPedido.Text & "|" & CDbl(dbcuenta.Item(0, p).Value) & " x " & LblCode.Text & " " & lblfind.Text & " x " & My_Formati(pr1, decTot, 1))
                ContornearHere(idcod) : Grid_Autoscrolling(dbcuenta)
            Next

            ' A positive surcharge adds one "SERVICIOS" line with quantity 1 and the same value as
            ' cost and price. For example, 10.00 with lblporser 10 gives "SERV - RECARGO DEL 10%"
            ' at 10.00. A failure here counts in ucnt but nothing is written back.
            If CDbl(lblserv1.Text) > 0 Then
                Dim m1 As Double = CDbl(lblserv1.Text) : If Not monedap = Mone.ToString Then m1 = PriceInDifMoneyDownS(CDbl(lblserv1.Text), DevMonedaValorcambioDeCobroDBL(monedap))
                idcod = ItemCodeSignatureUnique() 'garantiza un c0d unico
                If Not AddProductenPlaces(ncta, idpuestot, 0, 1, "SERVICIOS", "SERV - RECARGO DEL " & lblporser.Text & "%", m1, m1, DevTaxNameINT(0), DevUniMedidaStr(0), "Extras", 4, 0, 0, 0, "", "", "", YoSoy, "", 0, 0, CDbl(lbllitros.Text), CInt(Val(lblgrados.Text)), lblespecie.Text, 0, 0, idcod, 0) Then ucnt += 1
            End If
            ' The total is read before RecargarPuestos reloads the place into the labels; what the
            ' reload still finds on the table (the rows written back) is taken off it, and the rest
            ' is converted to the chosen currency. When ncta is 0 or less, the items are still
            ' copied but no room total is updated.
            Dim totalVinculado As Double = CDbl(lbltotalVenta.Text)
            RecargarPuestos()
            EscribeInVisorPublicity(True, lblncliente.Text, lbltotalVenta.Text, lbltotalarticulos.Text)
            ' For example, a total of 120.00 before the reload with 20.00 written back leaves
            ' 100.00 to charge to the room, converted when the currency differs.
            Dim mio5b = totalVinculado - CDbl(lbltotalVenta.Text) : If Not monedap = Mone.ToString Then mio5b = PriceInDifMoneyDownS(mio5b, DevMonedaValorcambioDeCobroDBL(monedap))
            'cargar total a la cuenta habitación
            If ncta > 0 Then
                ' The amount is added to cmontorestaurant instead of replacing it, so several
                ' links to the same account accumulate.
                Dim comm = "UPDATE cuentavinc SET cmontorestaurant=cmontorestaurant+" & PrepararMontosDBLparaDB(mio5b) & " WHERE cctaid=" & ncta
                If CrearVarios(comm, 0) = True Then

                End If
            End If
            ' After a failed copy the table keeps on screen what stayed on it, and the linking is
            ' reported as failed.
            If ucnt > 0 Then Return False
            ' The screen is reset only when every row and the surcharge were copied.
            Local_Clears()
            LimpiarClientes()
            lblmidesc.Text = 0
            lblcupnro.Text = ""
            ' In VB, And binds tighter than Or, so each place type is paired only with its own
            ' flag before the default service value is restored.
            If lblTipoPlace.Text = "Mesa" And YesMes Or lblTipoPlace.Text = "Barra" And YesBar Or lblTipoPlace.Text = "Delivery" And YesDeliv Then
                lblmiserv.Text = d10
            End If
            ' The totals are recalculated for the now empty order before success is reported.
            AutoSumaFac()
            TipTon = False
            Return True
        End If
        ' This is reached only when the initial delete of the restaurant rows fails.
        Return False
    End Function

    Private Sub ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Click
        If dbcuenta.RowCount = 0 Then Exit Sub
        ActualizarPricesIn()
    End Sub

    Private Sub ActualizarPricesIn()
        If dbcuenta.RowCount = 0 Then Exit Sub

        'verificar puesto
        Dim lid As Short = DevTiposPuestosINT(Microsoft.VisualBasic.Left(lblTipoPlace.Text, 1))
        ' For types 0, 1, 3 and 6 with a place number above 0, CheckTableOn must confirm the place
        ' before any price changes. A number of 0 or less skips the check.
        If lid = 0 Or lid = 1 Or lid = 3 Or lid = 6 Then 'mesa u hab u otros
            If Val(lblNroPlace.Text) > 0 Then 'si es de hora provisional permitir cambos de precios
                If Not CheckTableOn(lblTipoPlace.Text, Val(lblNroPlace.Text)) = True Then
                    MsgBox("¡Intento de fraude por desbloqueo arbitrario de Puesto!", 48 + 0, "Puesto (" & lblTipoPlace.Text & ") Abierto")
                    Exit Sub
                End If
            End If
        End If
        Dim p As Integer, c As Integer = 0
        For p = 0 To dbcuenta.RowCount - 1
            ' ObtenerPricesUpdated receives the product code from column 1 and column 8, and
            ' returns pipe-separated fields. Field 0 equal to 1 means new prices are available,
            ' and fields 10 and 11 are quantity thresholds.
            Dim rr As String() = Split(ObtenerPricesUpdated(dbcuenta.Item(1, p).Value, Val(dbcuenta.Item(8, p).Value)), "|")
            If Val(rr(0)) = 1 Then
                Dim nPT As Short = CInt(Val(rr(1))), mcost As Double = CDbl(rr(2)), mpv1 As Double = CDbl(rr(3)), mpv2 As Double = CDbl(rr(4)), gm As Double = CDbl(rr(5)), cons As Double = CDbl(rr(6)), ivas As Double = CDbl(rr(7)), perdesc As Double = 0
                c = CInt(c + 1)
                ' Later checks override earlier ones: price 1, then price 2 at quantity threshold
                ' rr(10), then rr(5) at threshold rr(11). For example, quantity 12 with thresholds
                ' 6 and 12 ends on rr(5).
                Dim newpv = mpv1
                If mpv2 > 0 And Val(rr(10)) > 1 And CDbl(dbcuenta.Item(0, p).Value) >= Val(rr(10)) Then newpv = CDbl(My_Formati(mpv2, decTot, 0))
                If gm > 0 And Val(rr(11)) > 1 And CDbl(dbcuenta.Item(0, p).Value) >= Val(rr(11)) Then newpv = CDbl(My_Formati(gm, decTot, 0))
                ' PredBs2, or a Tag of 2 saved as the box's default price, forces price 2 whenever
                ' it is above zero, overriding the quantity tiers.
                If PredBs2 Then
                    If mpv2 > 0 Then newpv = CDbl(mpv2)
                End If
                If Val(TodosLosPreciosToolStripMenuItem.Tag) = 2 Then
                    If mpv2 > 0 Then newpv = mpv2
                End If
                Dim ratep As Double = DevTaxNowValorDbl(dbcuenta.Item(5, p).Value)
                ' This strips tax from a tax-inclusive price. The rate is formatted as "00.00",
                ' any comma or dot is removed, and the result is read after "1.". For example, 16 gives a
                ' divisor of 1.16, so 116.00 becomes 100.00, and 5 gives "05.00" and a divisor of
                ' 1.05.
                If YesIva Then newpv = CDbl(My_Formati(CDbl(newpv) / Val("1." & Replace(Replace(Format(ratep, "00.00"), ",", ""), ".", "")), decTot, 0))
                ' Only the price changes. The row keeps its quantity and is matched by its code in
                ' column 26 on the current place, type and adjusted account.
                Dim qtyN As Double = CDbl(dbcuenta.Item(0, p).Value)
                ModificarExisteItemUpDown(dbcuenta.Item(26, p).Value, qtyN, newpv, Val(lblNroPlace.Text), DevTiposPuestosINT(lblTipoPlace.Text), DevNumeroCuentaAjustadoInt(Val(lblcuenta.Text)))
            End If
        Next

        ' The reload shows the stored prices in the grid. The message counts every row for which
        ' new prices were returned.
        RecargarPuestos()
        MsgBox("¡Se actualizaron " & c & " Precios del Pedido actual!", 64 + 0, "Precios actualizados")
    End Sub

    ''' <summary>
    ''' When the file is missing, nothing is reset and the menus keep their current states.
    ''' </summary>
    Sub LocalIniciaConf()
        If My.Computer.FileSystem.FileExists(RutaLocal.ToString & "COVLOCAL.DAT") = False Then
            Exit Sub
        End If

        ' opts holds 11 values, indexes 0 to 10. Mid(line, 2) drops the leading "y" that
        ' LocalSaveConf writes on every line.
        Dim opts(10) As String, i As Integer

        mnushowmsgothers.CheckState = 0 : EscogerCantidadToolStripMenuItem.CheckState = 0
        PredefinirPagosMultiplesToolStripMenuItem.CheckState = 0
        TodosLosPreciosToolStripMenuItem.CheckState = 0 '& otros predeterminados de inicio
        TodosLosPreciosToolStripMenuItem.CheckState = 0 : SoloPrecio1ToolStripMenuItem.CheckState = 0
        SoloPrecio2ToolStripMenuItem.CheckState = 0
        EnMonedaActualToolStripMenuItem.CheckState = 0 : EnMonedaAToolStripMenuItem.CheckState = 0 : EnMonedaBToolStripMenuItem.CheckState = 0
        mnushowmsgothers.CheckState = 0 : MnuEscogerPrecios.CheckState = 0
        mnumoneda1.CheckState = 0 : mnumoneda2.CheckState = 0 : mnumoneda3.CheckState = 0
        mnuConsult1.Checked = False : MnuConsult2.Checked = False : MnuConsult3.Checked = False
        Try
            ' File number 1 is used for both reading and writing the preferences.
            FileOpen(1, (RutaLocal.ToString & "COVLOCAL.DAT"), OpenMode.Input)
            Do While Not EOF(1)
                Dim line As String = LineInput(1)
                opts(i) = Mid(line, 2)
                i = i + 1
            Loop
            PredefinirPagosMultiplesToolStripMenuItem.CheckState = Val(opts(0)) 'predeterminar pagos multiples
            EscogerCantidadToolStripMenuItem.CheckState = Val(opts(1)) 'predterminar cant en cajon Cantidad

            ' Three-digit flags come from three saved check states. "010" selects the second
            ' option, "001" the third, and any other value the first.
            If opts(2) = "010" Then 'predeterminar tipo moneda
                mnumoneda2.Checked = True
                lblmoneda.Text = Monex1.ToString
            ElseIf opts(2) = "001" Then
                mnumoneda3.Checked = True
                lblmoneda.Text = Monex2.ToString
            Else
                mnumoneda1.Checked = True
                lblmoneda.Text = Mone.ToString
            End If
            If OtraMonedaFac = False Then
                If mnumoneda2.Visible = False Or mnumoneda3.Visible = False Then
                    mnumoneda1.Checked = True
                End If
            End If
            mnushowmsgothers.CheckState = Val(opts(3)) 'mostrar msg otros MOSTRAR OTROS
            MnuEscogerPrecios.CheckState = Val(opts(4)) 'Precios Directos
            ' Without OtraMonedaFac, the currency falls back to Mone with only the first menu
            ' checked, whatever opts(2) held.
            If OtraMonedaFac = False Then
                lblmoneda.Text = Mone.ToString
                mnumoneda1.CheckState = 1
                mnumoneda2.CheckState = 0
                mnumoneda3.CheckState = 0
            End If
            ' The default price per box applies only when SiDifPriceXCaja is set, and is otherwise
            ' forced to 0. It is kept in the Tag that ActualizarPricesIn and LocalSaveConf read.
            Dim nn As Short = CInt(Val(opts(5))) 'Precios predeterminado por caja
            If SiDifPriceXCaja = True Then
                If nn = 1 Then
                    SoloPrecio1ToolStripMenuItem.CheckState = 1
                ElseIf nn = 2 Then
                    SoloPrecio2ToolStripMenuItem.CheckState = 1
                End If
            Else
                nn = 0
            End If
            TodosLosPreciosToolStripMenuItem.Tag = nn
            If opts(6) = "010" Then 'la moneda para iniciar (pagos)
                EnMonedaAToolStripMenuItem.Checked = True
            ElseIf opts(6) = "001" Then
                EnMonedaBToolStripMenuItem.Checked = True
            Else
                EnMonedaActualToolStripMenuItem.Checked = True
            End If

            ' MonedaAlgoritmo becomes 1 or 2 for the second or third consult option, and 0
            ' otherwise.
            If opts(7) = "010" Then
                MnuConsult2.Checked = True : MonedaAlgoritmo = 1
            ElseIf opts(7) = "001" Then
                MnuConsult3.Checked = True : MonedaAlgoritmo = 2
            Else
                mnuConsult1.Checked = True : MonedaAlgoritmo = 0
            End If
            FileClose(1)   ' Cierra el archivo.

        Catch ex As Exception
            ' On a read error the file is closed, and any states already applied stay as they are.
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' The line order must match the indexes LocalIniciaConf reads. CheckState converts to 0 for
    ''' Unchecked, 1 for Checked and 2 for Indeterminate.
    ''' </summary>
    Friend Sub LocalSaveConf()
        Try
            FileOpen(1, (RutaLocal.ToString & "COVLOCAL.DAT"), OpenMode.Output)
            'predeterminar pagos multiples
            PrintLine(1, ("y" & CInt(PredefinirPagosMultiplesToolStripMenuItem.CheckState)))
            'predterminar cant en cajon Cantidad
            PrintLine(1, ("y" & CInt(EscogerCantidadToolStripMenuItem.CheckState)))
            'predeterminar tipo moneda
            PrintLine(1, ("y" & CInt(mnumoneda1.CheckState) & CInt(mnumoneda2.CheckState) & CInt(mnumoneda3.CheckState)))

            'mostrar otros
            PrintLine(1, ("y" & CInt(mnushowmsgothers.CheckState)))
            'precios
            PrintLine(1, ("y" & CInt(MnuEscogerPrecios.CheckState)))
            'precio predeterminado
            PrintLine(1, "y" & TodosLosPreciosToolStripMenuItem.Tag)

            PrintLine(1, ("y" & CInt(EnMonedaActualToolStripMenuItem.CheckState) & CInt(EnMonedaAToolStripMenuItem.CheckState) & CInt(EnMonedaBToolStripMenuItem.CheckState)))
            PrintLine(1, ("y" & CInt(mnuConsult1.CheckState) & CInt(MnuConsult2.CheckState) & CInt(MnuConsult3.CheckState)))

            ' These three filler lines bring the file to 11 lines, which fills opts(0) to opts(10)
            ' exactly when it is read back.
            PrintLine(1, "y" & 0)
            PrintLine(1, "y" & 0)
            PrintLine(1, "y" & 0)

            FileClose(1)   ' Cierra el archivo.
        Catch ex As Exception
            ' Write errors are swallowed after the file is closed.
            FileClose(1)
        End Try


    End Sub

    ''' <summary>
    ''' Restores the last code kept in txtsearch.Tag, which BuscarporGenericoF10 sets after its
    ''' price dialog.
    ''' </summary>
    Private Sub RepetirUltimoCódigoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RepetirUltimoCódigoToolStripMenuItem.Click
        txtsearch.Text = Me.txtsearch.Tag
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' The toggled state is saved as the fourth line of the preferences file by LocalSaveConf.
    ''' </summary>
    Private Sub mnushowmsgothers_Click(sender As Object, e As EventArgs) Handles mnushowmsgothers.Click
        If mnushowmsgothers.CheckState = CheckState.Checked Then
            mnushowmsgothers.CheckState = CheckState.Unchecked
        Else
            mnushowmsgothers.CheckState = CheckState.Checked
        End If

    End Sub

    ''' <summary>
    ''' Fills the search labels with a generic "SERVICIO" item and opens the pricegeneric dialog.
    ''' For contributors, De picks tax name 0 or 1, and others always get tax name 0. It refuses
    ''' while a product is located, because comparing with Nothing is also true for an empty label.
    ''' </summary>
    Friend Sub BuscarporGenericoF10(De As Short)
        If lblfind.Text <> Nothing Then
            MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", 64 + 0, "Alternar Tipos")
            Exit Sub
        End If
        Limpiarctrls()
        lbltipe1.Text = "Servicios"
        txtsearch.Text = "SERVICIO" : LblCode.Text = "SERVICIO" : lblfind.Text = "PRODUCTOS VARIOS" : lbldepartamento.Text = "Servicios" : lbltipounidad.Text = DevUniMedidaStr(0)
        lblotracambia.Text = 0
        If IsContribuyente = True Then
            If De = 0 Then
                LblIvaTipo.Text = ModMain.DevTaxNameSTR(0)
            Else
                LblIvaTipo.Text = ModMain.DevTaxNameSTR(1)
            End If
        Else
            LblIvaTipo.Text = ModMain.DevTaxNameSTR(0)
        End If

        lblfindCmd.Text = 0
        lblfindDen.Text = 4
        lblfindexiste.Text = "~"
        lblfindcosto.Text = 0
        Label16.Text = "Existencia" : Label13.Text = "Tipo" : Label15.Text = IVApais.ToString
        ct1.Text = "" : ct1.Tag = "0" : ct2.Text = "" : ct2.Tag = "0" : ct3.Text = "" : ct3.Tag = "0"
        lbllitros.Text = 0 : lblgrados.Text = 0 : lblespecie.Text = ""
        Me.TxtPrecio.Items.Clear()

        pricegeneric.Text = "Producto " & LblIvaTipo.Text
        pricegeneric.ShowDialog()

        ' The code is kept for the repeat-last-code menu. When quantity entry is disabled, a
        ' quantity of 1 is applied at once through EmularQuanty.
        txtsearch.Tag = txtsearch.Text : Timer1.Enabled = True
        If txtcant.Enabled Then
            txtcant.Focus()
        Else
            txtcant.Text = 1 : EmularQuanty()
        End If
    End Sub

    ''' <summary>
    ''' Beyond the located-product check, this path is blocked by DesactivarCTRS and always asks for
    ''' tax name 1 for contributors.
    ''' </summary>
    Private Sub AgregarProductoGenericoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarProductoGenericoToolStripMenuItem.Click
        If lblfind.Text <> Nothing Then
            MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", 64 + 0, "Alternar Tipos")
            Exit Sub
        End If
        If DesactivarCTRS = True Then
            MsgBox("¡Función No Disponible o Bloqueda!", 48 + 0, "Configuración del Programa")
            Exit Sub
        End If

        BuscarporGenericoF10(1)
    End Sub

End Class
