Partial Public Class Facturador
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An advance on the account(s) billed as one hotel line: the amount asked for (in the
    ''' billing currency), taxed as the first account is, with the tax taken out when prices
    ''' include it, as IncluirServicioHotel does with the nights.
    ''' </summary>
    Sub IncluirAdelanto()
        Dim Mivas As String = DevTaxNameSTR(0)
        If dbCuentas.RowCount > 0 Then Mivas = DevTaxNameSTR(CInt(Val(dbCuentas(11, 0).Value)))
        Dim PreCio As Double = NmontoAdelanto
        If YesIva = True Then
            PreCio = CDbl(My_Formati(PreCio / Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(Mivas), "00.00"), ",", ""), ".", "")), decTot, 0))
        End If
        Dim PrecioPrint As Double = PreCio
        If PvpEnOtraMOneda = True And lblMonedaFact.Text <> Mone.ToString Then
            PrecioPrint = PriceInDifMoneyDownS(PrecioPrint, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            If YesIva = True Then PrecioPrint = CDbl(My_Formati(PrecioPrint * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(Mivas), "00.00"), ",", ""), ".", "")), decTot, 0))
        End If
        Dim detalle As String = "ADELANTO A CUENTA - RESERVA NRO " & lblIdReserva.Text
        dbItems.Rows.Add(1, "HOTEL", detalle, CDbl(My_Formati(PreCio, decTot, 0)), CDbl(My_Formati(PreCio, decTot, 0)), Mivas, DevUniMedidaStr(0), "HOTEL", "4", 0, 0, "", "", "", "", "", "", "", "", 0, 0, "",
                         My_Formati(PrecioPrint, decTot, 1), My_Formati(PrecioPrint, decTot, 1), 0, 0, ItemCodeSignatureUnique())
    End Sub

    ''' <summary>
    ''' The restaurant consumption linked to the account (npedido of the hotel place, account
    ''' number ncuenta) joins the items to bill, in the billing currency like the nights.
    ''' </summary>
    Sub LlenarRestaurante(ByVal ncuenta As Integer, ByVal myMonex As Double)
        Dim t As DataTable = ConsultaParam("select * from npedido where lmesa=@m and ltipoi=@t and lcuenta=0;", "@m", ncuenta, "@t", DevTiposPuestosINT("H"))
        For Each r As DataRow In t.Rows
            Dim cant As Double = NumeroDe(r("lcant"))
            Dim precio As Double = NumeroDe(r("lprecio"))
            Dim costo As Double = NumeroDe(r("lcosto"))
            Dim Mivas As String = DevTaxNameSTR(CInt(Val(r("liva").ToString)))
            If lblMonedaFact.Text <> Mone.ToString Then
                precio = CDbl(My_Formati(PriceInDifMoneyUPS(precio, myMonex), decTot, 0))
                costo = CDbl(My_Formati(PriceInDifMoneyUPS(costo, myMonex), decTot, 0))
            End If
            Dim importe As Double = CDbl(My_Formati(precio * cant, decTot, 0))
            Dim precioPrint As Double = precio
            If PvpEnOtraMOneda = True Then
                precioPrint = PriceInDifMoneyDownS(precioPrint, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                If YesIva = True Then precioPrint = CDbl(My_Formati(precioPrint * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(Mivas), "00.00"), ",", ""), ".", "")), decTot, 0))
            End If
            dbItems.Rows.Add(cant, r("lcode").ToString, r("ldescribe").ToString, precio, importe, Mivas, r("lmedida").ToString, r("ldeparta").ToString,
                             r("lden").ToString, costo, r("lcmd").ToString, r("lcmdr").ToString, r("lcont1").ToString, r("lcont2").ToString, r("lcont3").ToString,
                             r("lmsg").ToString, "", "", "", NumeroDe(r("nlitros")), r("ngrados").ToString, r("nespecie").ToString,
                             My_Formati(precioPrint, decTot, 1), My_Formati(precioPrint * cant, decTot, 1), 0, 0, r("niditem").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Set once the payment window has closed the bill (ListoHotelII).
    ''' </summary>
    Dim FacturaCerrada As Boolean = False

    ''' <summary>
    ''' Closes the hotel bill once the payment window issued it: its items leave stock, the
    ''' document is recorded (header, lines, payments, customer debt, waiter commission), the
    ''' accounts record what was billed (the whole stay, or the advance) and the restaurant
    ''' consumption billed with them is cleared.
    ''' </summary>
    Friend Sub ListoHotelII(ByVal TipoDoc As String, ByVal Condicion1 As String, ByVal TotalaCredito As Double, ByVal FVencimiento1 As String,
                            ByVal IDVendedor As Integer, ByVal NombreVendedor As String, ByVal NmontoIGTF As Double, ByVal MetValCredit As Boolean,
                            ByVal PropinBs As Double, ByVal PropinaUSD As Double)
        Dim pedido As Integer = CInt(Val(lblPedido.Text))
        CostoContornos = 0
        If Not ListoItemsFin(pedido) Then
            MsgBox("¡No se pudo procesar la salida de inventario de todos los items!", MsgBoxStyle.Exclamation, "Salida de inventario")
        End If
        Dim tasa As Double = NumeroDe(lblTasaCambioGeneral.Text)
        Dim cabecera As New Dictionary(Of String, Object) From {
            {"fclienteid", 0}, {"fclienten", PagoNew.LblNcliente.Text.ToUpper}, {"fclienterif", PagoNew.TxtRif.Text.ToUpper},
            {"fclientedir", PagoNew.TxtDirv.Text}, {"fclientetele", PagoNew.TxtTelV.Text}, {"ftotal", NumeroDe(lblTotalCuenta.Text)},
            {"fcostot", NumeroDe(lblcosto.Text) + CostoContornos}, {"fpdesc", NumeroDe(lblprd.Text)}, {"fdescuento", NumeroDe(LblDesc1.Text)},
            {"fprec", 0}, {"frecargo", NumeroDe(lblserv1.Text)}, {"fbase1", NumeroDe(lblb1.Text)}, {"fbase2", NumeroDe(lblb2.Text)},
            {"fbase3", NumeroDe(lblb3.Text)}, {"fbase4t", NumeroDe(lblb4.Text)}, {"fexento", NumeroDe(lblexento.Text)},
            {"fiva1", NumeroDe(lbli1.Text)}, {"fiva2", NumeroDe(lbli2.Text)}, {"fiva3", NumeroDe(lbli3.Text)}, {"fmoneda", lblMonedaFact.Text},
            {"fameri", tasa}, {"fcondicion", Condicion1}, {"fvende", NombreVendedor}, {"fidvende", CStr(IDVendedor)}, {"fespec", NumeroDe(lbligtf.Text)},
            {"facumul", PropinBs + PriceInDifMoneyUPS(PropinaUSD, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))},
            {"fmensaje", "Cuenta Hotel " & lblIdCuenta.Text & " - Reserva " & lblIdReserva.Text}}
        RegistrarVentaCerrada(dbItems, pedido, TipoDoc, cabecera, TotalaCredito, FVencimiento1, IDVendedor, NumeroDe(lblserv1.Text))
        Dim adelanto As Boolean = esUnAdelanto > 0 And NmontoAdelanto > 0
        For r As Integer = 0 To dbCuentas.RowCount - 1
            Dim idcta As Integer = CInt(Val(dbCuentas(16, r).Value))
            If adelanto Then
                ' The advance is in the billing currency; the account keeps its own.
                Dim monto As Double = NmontoAdelanto
                If CStr(dbCuentas(10, r).Value) <> lblMonedaFact.Text Then monto = PriceInDifMoneyDownS(monto, tasa)
                EjecutaParam("UPDATE cuentavinc SET cfacturado=cfacturado+@m, cpedidopago=@p, ctasacambio=@t WHERE cctaid=@id", "@m", monto, "@p", pedido, "@t", tasa, "@id", idcta)
                Exit For
            End If
            EjecutaParam("UPDATE cuentavinc SET cfacturado=ctotcuenta, cmontorestaurant=0, cpedidopago=@p, ctasacambio=@t WHERE cctaid=@id", "@p", pedido, "@t", tasa, "@id", idcta)
            EjecutaParam("DELETE FROM npedido WHERE lmesa=@m and ltipoi=@t and lcuenta=0", "@m", idcta, "@t", DevTiposPuestosINT("H"))
        Next
        ' Called from the payment window, itself shown over this one: this window closes once the
        ' payment window has (ProcesarPagoNuevo), as a Close from inside it is lost under Mono.
        FacturaCerrada = True
    End Sub

End Class
