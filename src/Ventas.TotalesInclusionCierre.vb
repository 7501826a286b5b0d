Imports MySql.Data.MySqlClient

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

#Region "Totales"
    ''' <summary>
    ''' Sums the account's grid into the total labels, as Facturador does for its bill: the
    ''' amounts (column 4) by tax band (tax names 1 to 4, the exempt name, any other name in the
    ''' fifth base), the discount percent of the place (lblmidesc) off every base, the tax of
    ''' bands 1 to 3 (band 4 carries none in the sale model), the service percent of the place
    ''' (lblmiserv) where the place type charges it, and the IGTF already added (lbligtf). Rows
    ''' with side items are shown in coral.
    ''' </summary>
    Friend Sub AutoSumaFac()
        Dim b1, b2, b3, b4, bex, b5, cantidad, costo As Double
        For fila As Integer = 0 To dbcuenta.Rows.Count - 1
            Dim importe As Double = NumeroDe(dbcuenta.Item(4, fila).Value)
            Dim impuesto As String = CStr(If(dbcuenta.Item(5, fila).Value, ""))
            If impuesto = DevTaxNameSTR(1) Then
                b1 += importe
            ElseIf impuesto = DevTaxNameSTR(2) Then
                b2 += importe
            ElseIf impuesto = DevTaxNameSTR(3) Then
                b3 += importe
            ElseIf impuesto = DevTaxNameSTR(4) Then
                b4 += importe
            ElseIf impuesto = DevTaxNameSTR(0) Or impuesto = "" Then
                bex += importe
            Else
                b5 += importe
            End If
            Dim cant As Double = NumeroDe(dbcuenta.Item(0, fila).Value)
            cantidad += cant
            costo += NumeroDe(dbcuenta.Item(9, fila).Value) * cant
            If CStr(dbcuenta.Item(12, fila).Value) <> "" Or CStr(dbcuenta.Item(13, fila).Value) <> "" Or CStr(dbcuenta.Item(14, fila).Value) <> "" Then
                ColorearUnaLinea(dbcuenta, fila, Color.LightCoral)
            Else
                ColorearUnaLinea(dbcuenta, fila, Color.White)
            End If
        Next
        ColorearInterFilas(dbcuenta, Color.Gainsboro)
        Dim subtotal As Double = CDbl(My_Formati(b1 + b2 + b3 + b4 + bex + b5, decTot, 0))

        Dim porDesc As Double = NumeroDe(lblmidesc.Text)
        Dim desc As Double = (b1 + b2 + b3 + b4 + bex + b5) * porDesc / 100
        b1 = CDbl(My_Formati(b1 - b1 * porDesc / 100, decTot, 0))
        b2 = CDbl(My_Formati(b2 - b2 * porDesc / 100, decTot, 0))
        b3 = CDbl(My_Formati(b3 - b3 * porDesc / 100, decTot, 0))
        b4 = CDbl(My_Formati(b4 - b4 * porDesc / 100, decTot, 0))
        bex = CDbl(My_Formati(bex - bex * porDesc / 100, decTot, 0))
        b5 = CDbl(My_Formati(b5 - b5 * porDesc / 100, decTot, 0))
        Dim i1 As Double = CDbl(My_Formati(b1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot, 0))
        Dim i2 As Double = CDbl(My_Formati(b2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot, 0))
        Dim i3 As Double = CDbl(My_Formati(b3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot, 0))
        Dim impuestos As Double = CDbl(My_Formati(i1 + i2 + i3, decTot, 0))
        Dim bases As Double = CDbl(My_Formati(b1 + b2 + b3 + b4, decTot, 0))
        Dim neto As Double = bases + bex + b5

        ' The service is charged on the discounted amount, without tax, for the place types that
        ' have it on.
        lblporser.Text = 0
        Dim servicio As Double = 0
        Dim porServ As Double = NumeroDe(lblmiserv.Text)
        If (lblTipoPlace.Text = "Mesa" And YesMes) Or (lblTipoPlace.Text = "Barra" And YesBar) Or (lblTipoPlace.Text = "Delivery" And YesDeliv) Then
            If porServ > 0 Then
                lblporser.Text = porServ
                servicio = CDbl(My_Formati(neto * porServ / 100, decTot, 0))
            End If
        End If

        Label12.Text = "No Aplica"
        lbldescribeiva.Text = IVApais.ToString & " Exonerado"
        lbldescribeiva.Tag = 0
        If IsContribuyente Then
            If i1 = 0 And i2 = 0 And i3 = 0 Then
                Label12.Text = "No Aplica"
            ElseIf i1 > 0 And i2 = 0 And i3 = 0 Then
                Label12.Text = "Base Imp. " & Iva1 & " % " & Mone.ToString
                lbldescribeiva.Text = IVApais.ToString & " " & Iva1 & " %" : lbldescribeiva.Tag = Iva1
            ElseIf i2 > 0 And i1 = 0 And i3 = 0 Then
                Label12.Text = "Base Imp. " & Iva2 & " % " & Mone.ToString
                lbldescribeiva.Text = IVApais.ToString & " " & Iva2 & " %" : lbldescribeiva.Tag = Iva2
            ElseIf i3 > 0 And i1 = 0 And i2 = 0 Then
                Label12.Text = "Base Imp. " & Iva3 & " % " & Mone.ToString
                lbldescribeiva.Text = IVApais.ToString & " " & Iva3 & " %" : lbldescribeiva.Tag = Iva3
            Else
                Label12.Text = "Total Bases Imp. " & Mone.ToString
                lbldescribeiva.Text = "Varias Tasas " & IVApais.ToString & " %" : lbldescribeiva.Tag = Iva1
            End If
        End If

        lblb1.Text = My_Formati(b1, decTot, 1)
        lblb2.Text = My_Formati(b2, decTot, 1)
        lblb3.Text = My_Formati(b3, decTot, 1)
        lblb4.Text = My_Formati(b4, decTot, 1)
        lblb5.Text = My_Formati(b5, decTot, 1)
        lblexento.Text = My_Formati(bex, decTot, 1)
        lblsubTotal.Text = My_Formati(subtotal, decTot, 1)
        lbli1.Text = My_Formati(i1, decTot, 1)
        lbli2.Text = My_Formati(i2, decTot, 1)
        lbli3.Text = My_Formati(i3, decTot, 1)
        lbliva4.Text = My_Formati(0, decTot, 1)
        lblotroimp.Text = lbliva4.Text
        lblbases.Text = My_Formati(bases, decTot, 1)
        LblTotalImpuestos.Text = My_Formati(impuestos, decTot, 1)
        Lblprd.Text = My_Formati(porDesc, decTot, 0)
        LblDesc1.Text = My_Formati(desc, decTot, 1)
        lblserv1.Text = My_Formati(servicio, decTot, 1)
        lbltotalarticulos.Text = FormatearTotalesenCantidades(My_Formati(cantidad, 3, 1))
        lblcosto.Text = My_Formati(costo, decTot, 0)
        lbltotalVenta.Text = My_Formati(neto + impuestos + servicio + NumeroDe(lbligtf.Text), decTot, 1)
        Lc1.Text = lbltotalVenta.Text
    End Sub
#End Region

#Region "Inclusión de productos"
    ''' <summary>
    ''' Enter in the search box: a weighed label or a broken-down ticket when the search mode or
    ''' the code's prefix says so, else the code is looked up as a service or a product and, when
    ''' found, added with the quantity typed (or 1), unless the quantity is to be chosen first.
    ''' </summary>
    Friend Sub EjecutarTxtSearckProcess()
        txtsearch.Text = Replace(Trim(txtsearch.Text), "'", "")
        If txtsearch.Text = "" Then Exit Sub
        If ComoBuscoAqui = 1 Then
            ActuaLaBalanza()
            Exit Sub
        ElseIf ComoBuscoAqui = 2 Then
            ActuaElTicketDesglose()
            Exit Sub
        End If
        If Len(txtsearch.Text) > 12 And IsNumeric(Strings.Left(txtsearch.Text, 2)) Then
            If hCodiBool And HcheckBalC And Val(Strings.Left(txtsearch.Text, 2)) = HValorcheckBalC Then
                ActuaLaBalanza()
                Exit Sub
            End If
            If Hbaldesglose And HcheckBalB And Val(Strings.Left(txtsearch.Text, 2)) = HValorcheckBalB Then
                ActuaElTicketDesglose()
                Exit Sub
            End If
        End If
        Dim encontrado As Boolean
        If lbltipe1.Text = "Servicios" Then
            encontrado = BuscaporinServicios(txtsearch.Text)
        Else
            encontrado = BuscaPorProductos(txtsearch.Text)
        End If
        If Not encontrado Or LblCode.Text = "" Then Exit Sub
        If EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked And txtcant.Enabled Then
            txtcant.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtcant.Text) Then txtcant.Text = 1
        ProMaked(False)
    End Sub

    ''' <summary>
    ''' Adds the product found with the quantity of txtcant. A product sold by weight (KG) takes
    ''' its quantity from the scale when one is set up, unless the caller already gave the
    ''' quantity (cantidadDada, as the quick-search window does).
    ''' </summary>
    Friend Sub ProMaked(ByVal cantidadDada As Boolean)
        Dim conBalanza As Boolean = Not (BalTipo.ToString = "" Or BalTipo.ToString = "No Definida")
        If conBalanza And Not cantidadDada And lbltipounidad.Text = "KG" Then
            Dim peso As String = New Balanzas_all().PesoOnly_BalanzaNumber()
            If peso = "X" Then
                MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Balanza")
                Exit Sub
            ElseIf peso = "" Then
                MsgBox("Tiempo de respuesta agotado para la solicitud." & vbCrLf & "Verificar que la balanza este encendida." & vbCrLf & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Exclamation, "Balanza")
                Exit Sub
            ElseIf Not IsNumeric(peso) OrElse CDbl(Reemplazardecimales(peso)) <= 0 Then
                MsgBox("¡Balanza Desnivelada o sin Peso!", MsgBoxStyle.Exclamation, "Balanza")
                Exit Sub
            End If
            txtcant.Text = Reemplazardecimales(peso)
        End If
        EmularQuanty()
    End Sub

    ''' <summary>
    ''' The line of the product found, as EmularQuanty committed it: the order number is taken if
    ''' the account has none, a place not yet in use is registered, the price follows the quantity
    ''' price levels (unless the customer's price level is fixed), the consulting currency, the
    ''' tax included in prices and the product discount; the line goes to npedido, its side items
    ''' are asked for and the account is reloaded.
    ''' </summary>
    Private Sub AddItem(ByVal Cuantos As Double)
        Dim MiTaxNow As Double = DevTaxNowValorDbl(LblIvaTipo.Text)
        ValidarNumerodePedido()
        Dim tipoPuesto As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        Dim nroPuesto As Integer = CInt(Val(lblNroPlace.Text))
        If Not SiExiste(nroPuesto, CShort(tipoPuesto)) Then
            EN_UsoAll(CChar(Strings.Left(lblTipoPlace.Text & "M", 1)), nroPuesto, 1, Main.lblfecaja.Text, Main.LblHora.Text, LblMesname.Text, CInt(Val(LblIdCl.Text)),
                      LblRifCL.Text, lblncliente.Text, LblDirCL.Text, LblTelCL.Text, NumeroDe(lblmidesc.Text), NumeroDe(LblDesc1.Text), NumeroDe(lblmiserv.Text),
                      NumeroDe(lblserv1.Text), LblDespachador.Text, CInt(Val(LblPedido.Text)), LblEmailCL.Text)
        End If

        Dim MiPrecio1 As Double = CDbl(My_Formati(NumeroDe(TxtPrecio.Text), decTot, 0))
        If Not (Val(LblIdCl.Text) > 0 And Val(LblLimitarPrecio.Text) > 0) Then
            If IPrecio2 > 0 And NumeroDe(lblfind8.Text) > 1 And Cuantos >= NumeroDe(lblfind8.Text) Then MiPrecio1 = CDbl(My_Formati(IPrecio2, decTot, 0))
            If IPrecio3 > 0 And NumeroDe(lblfind9.Text) > 1 And Cuantos >= NumeroDe(lblfind9.Text) Then MiPrecio1 = CDbl(My_Formati(IPrecio3, decTot, 0))
        End If
        If MonedaAlgoritmo > 0 Then
            MiPrecio1 = PriceInDifMoneyUPS(MiPrecio1, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo)))
        End If
        If YesIva Then
            MiPrecio1 = CDbl(My_Formati(MiPrecio1 / Val("1." & Replace(Replace(Format(MiTaxNow, "00.00"), ",", ""), ".", "")), decTot, 0))
        End If
        Dim dcto As Double = NumeroDe(lbldcto_prod.Text)
        If dcto > 0 Then
            MiPrecio1 = CDbl(My_Formati(MiPrecio1 - MiPrecio1 * dcto / 100, decTot, 0))
            If MiPrecio1 < 0 Then MiPrecio1 = 0
        End If
        Dim importe As Double = CDbl(My_Formati(MiPrecio1 * Cuantos, decTot, 0))
        Dim firma As String = ItemCodeSignatureUnique()
        If Not AddProductenPlaces(nroPuesto, tipoPuesto, DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text))), Cuantos, LblCode.Text, lblfind.Text, MiPrecio1, importe,
                                  DevTaxNameINT(LblIvaTipo.Text), lbltipounidad.Text, lbldepartamento.Text, CInt(Val(lblfindDen.Text)), NumeroDe(lblfindcosto.Text),
                                  CInt(Val(lblfindCmd.Text)), "0", "", "", "", YoSoy, "", NumeroDe(lblmiserv.Text), NumeroDe(lblmidesc.Text), NumeroDe(lbllitros.Text),
                                  CInt(Val(lblgrados.Text)), lblespecie.Text, 0, 0, firma, CInt(Val(lblidDisc.Text))) Then
            MsgBox("Error al registrar producto en Pedido, Informe a su gerente acerca de este error", MsgBoxStyle.Exclamation, "Error al generar Pedido")
            ReportarInicidencia()
        Else
            ContornearHere(firma)
        End If
        RecargarPuestos()
        TrazasLogs("Inclusión de Item Producto|Pedido: " & LblPedido.Text & "|" & Cuantos & " x " & LblCode.Text & " " & lblfind.Text & " x " & My_Formati(MiPrecio1, decTot, 1))
        EditandoPrecioN = False
        Limpiarctrls()
        txtsearch.Text = ""
        txtcant.Text = ""
        Grid_Autoscrolling(dbcuenta)
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Reloads the current account of the place from npedido, with its totals and those of all its
    ''' accounts.
    ''' </summary>
    Friend Sub RecargarPuestos()
        AbrirCuentaPLace(False, CByte(DevTiposPuestosINT(lblTipoPlace.Text)), CInt(Val(lblNroPlace.Text)), DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text))))
        ActualizarCuentasActivas()
    End Sub

    Private Sub ReportarInicidencia()
        ModMain.ReportarInicidencia(lbltipe1.Text, LblCode.Text, lblfind.Text, txtcant.Text, LblPedido.Text)
    End Sub

    ''' <summary>
    ''' Empties the sale on screen once its account is gone: the item being entered, the grid,
    ''' the pending kitchen list, the cash advance, the IGTF and the order number.
    ''' </summary>
    Private Sub Local_Clears()
        Limpiarctrls()
        txtsearch.Text = ""
        txtcant.Text = ""
        dbcuenta.Rows.Clear()
        dbchanges.Rows.Clear()
        lblretiroefec.Text = 0
        lbligtf.Text = 0
        LblPedido.Text = 0
    End Sub

    ''' <summary>
    ''' Support test: n items of the test products (codes c1 to c6, chosen at random, 1 to 3
    ''' units each) are added to the current account through the same search and add path as a
    ''' cashier, each in the trace log, and a summary is shown; the account is then billed as any
    ''' other.
    ''' </summary>
    Private Sub ActivarRobotdePruebas(ByVal n As Integer, ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String, ByVal c5 As String, ByVal c6 As String)
        If n <= 0 Then Exit Sub
        Dim codigos() As String = {c1, c2, c3, c4, c5, c6}
        Dim azar As New Random
        Dim agregados As Integer = 0
        For i As Integer = 1 To n
            Dim codigo As String = codigos(azar.Next(codigos.Length))
            txtsearch.Text = codigo
            If BuscaPorProductos(codigo) Then
                txtcant.Text = azar.Next(1, 4)
                Dim antes As Integer = dbcuenta.Rows.Count
                ProMaked(True)
                If dbcuenta.Rows.Count > antes Then agregados += 1
                TrazasLogs("Robot de pruebas|Pedido: " & LblPedido.Text & "|Prueba " & i & " de " & n & ": " & codigo)
            End If
            Application.DoEvents()
        Next
        MsgBox("Pruebas realizadas: " & n & vbCrLf & "Productos agregados: " & agregados & vbCrLf & "Total: " & Mone.ToString & " " & lbltotalVenta.Text,
               MsgBoxStyle.Information, "Pruebas robotizadas de serie de facturación")
    End Sub
#End Region

#Region "Cierre de la venta"
    ''' <summary>
    ''' Closes the sale once the payment window issued its document (number in NFacturaGeneral):
    ''' pending kitchen orders are sent, the items leave stock, the document is recorded
    ''' (header, lines, payments, customer debt, waiter commission) and the account leaves the
    ''' place. A delivery stays on its place, billed and locked, until its dispatch is
    ''' confirmed (ConfirmarDespacho).
    ''' </summary>
    Friend Sub ListoII(ByVal TipoDoc As String, ByVal Condicion1 As String, ByVal TotalaCredito As Double, ByVal FVencimiento1 As String,
                       ByVal IDVendedor As Integer, ByVal NombreVendedor As String, ByVal NmontoIGTF As Double, ByVal MetValCredit As Boolean,
                       ByVal PropinBs As Double, ByVal PropinaUSD As Double)
        ValidarNumerodePedido()
        Dim pedido As Integer = CInt(Val(LblPedido.Text))
        Dim tipoPuesto As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        Dim nroPuesto As Integer = CInt(Val(lblNroPlace.Text))
        EstructurarComandas(tipoPuesto = 2, 0)
        CostoContornos = 0
        If Not ListoItemsFin(dbcuenta, pedido, CostoContornos) Then
            MsgBox("¡No se pudo procesar la salida de inventario de todos los items!", MsgBoxStyle.Exclamation, "Salida de inventario")
        End If
        Dim tasa As Double = DevMonedaValorcambioDeCobroDBL(lblmoneda.Text)
        Dim cabecera As New Dictionary(Of String, Object) From {
            {"fclienteid", CInt(Val(LblIdCl.Text))}, {"fclienten", lblncliente.Text.ToUpper}, {"fclienterif", LblRifCL.Text.ToUpper},
            {"fclientedir", LblDirCL.Text}, {"fclientetele", LblTelCL.Text}, {"ftotal", NumeroDe(lbltotalVenta.Text)},
            {"fcostot", NumeroDe(lblcosto.Text) + CostoContornos}, {"fpdesc", NumeroDe(Lblprd.Text)}, {"fdescuento", NumeroDe(LblDesc1.Text)},
            {"fprec", NumeroDe(lblporser.Text)}, {"frecargo", NumeroDe(lblserv1.Text)}, {"fbase1", NumeroDe(lblb1.Text)}, {"fbase2", NumeroDe(lblb2.Text)},
            {"fbase3", NumeroDe(lblb3.Text)}, {"fbase4t", NumeroDe(lblb4.Text)}, {"fexento", NumeroDe(lblexento.Text) + NumeroDe(lblb5.Text)},
            {"fiva1", NumeroDe(lbli1.Text)}, {"fiva2", NumeroDe(lbli2.Text)}, {"fiva3", NumeroDe(lbli3.Text)}, {"fmoneda", lblmoneda.Text},
            {"fameri", tasa}, {"fcondicion", Condicion1}, {"fvende", NombreVendedor}, {"fidvende", CStr(IDVendedor)}, {"fespec", NumeroDe(lbligtf.Text)},
            {"facumul", PropinBs + PriceInDifMoneyUPS(PropinaUSD, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))},
            {"fmensaje", lblTipoPlace.Text & " " & nroPuesto}, {"ftransporte", lblTipoPlace.Text}}
        RegistrarVentaCerrada(dbcuenta, pedido, TipoDoc, cabecera, TotalaCredito, FVencimiento1, IDVendedor, NumeroDe(lblserv1.Text))
        If lblTipoPlace.Text = "Delivery" Then
            ' Billed and waiting for its dispatch: the place keeps the order, locked.
            EjecutaParam("UPDATE npide SET ncuenta=5 WHERE nmesa=@m and ntipoi=@t", "@m", nroPuesto, "@t", tipoPuesto)
            lblncliente.Tag = "BL-FCT-DEL"
            Isdelivery = True
            Exit Sub
        End If
        LiberarCuentaDelPuesto()
    End Sub

    ''' <summary>
    ''' The dispatch of a billed delivery is confirmed (from Delivery): its place is freed.
    ''' </summary>
    Friend Sub ConfirmarDespacho()
        Isdelivery = False
        lblncliente.Tag = ""
        LiberarCuentaDelPuesto()
    End Sub

    ''' <summary>
    ''' The account's lines leave npedido; a place left without lines is freed (npide) and the
    ''' screen is emptied and closed.
    ''' </summary>
    Private Sub LiberarCuentaDelPuesto()
        Dim tipoPuesto As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        Dim nroPuesto As Integer = CInt(Val(lblNroPlace.Text))
        BorrarTodosLosItems(nroPuesto, CByte(tipoPuesto), DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text))))
        If Not PuestoConItems(nroPuesto, tipoPuesto) Then
            EN_UsoAll(CChar(Strings.Left(lblTipoPlace.Text & "M", 1)), nroPuesto, 0, Main.lblfecaja.Text, Main.LblHora.Text, "", 0, "", "", "", "", 0, 0, 0, 0, "", 0, "")
        End If
        Local_Clears()
        LimpiarClientes()
        lblmidesc.Text = 0
        lblcupnro.Text = ""
        AutoSumaFac()
        ' Shown modal, the screen is disabled behind the payment window: its DialogResult ends it
        ' (what Close does to a modal window), as Mono ignores a close sent to a disabled window.
        If Modal Then DialogResult = DialogResult.Cancel Else Close()
    End Sub
#End Region

End Class
