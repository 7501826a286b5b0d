Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The third party a document was issued for (ventas.idnamethirds, a customer of clientes):
    ''' its name and identification go to the third-party labels the issue and the reprint send
    ''' on; none leaves them empty.
    ''' </summary>
    Private Sub TodoFctToThrid()
        LblNombreTerceros.Text = ""
        LblRifTerceros.Text = ""
        If Val(lblidterceros.Text) = 0 Then Exit Sub
        Dim cad As String = ObtenerDatosdeClientes(lblidterceros.Text, 0)
        If cad = "" Then Exit Sub
        Dim datos() As String = Split(cad, "|")
        LblNombreTerceros.Text = datos(1)
        LblRifTerceros.Text = datos(2)
    End Sub

    ''' <summary>
    ''' Issues the credit note of the lines moved to the note (Db2) against the invoice shown:
    ''' through the configured medium, then its ventas header and docventas lines are stored, the
    ''' returned items go back to stock, the customer's debt or credit is adjusted, the payouts of
    ''' the note are closed and the invoice records the amount returned.
    ''' </summary>
    Private Sub NCREDITOLegal()
        If Db2.RowCount = 0 Then
            MsgBox("¡No hay productos en la Nota de Crédito!", MsgBoxStyle.Exclamation, "Nota de Crédito vacía")
            Exit Sub
        End If
        ' A cash invoice pays the note back through the registered payouts, unless the note becomes
        ' credit in favour of the customer (category 5).
        If lcondicion.Text = "CONTADO" And Val(LblPgoNC.Tag) <> 5 And CDbl(LblPagadoDev.Text) < CDbl(LblTotalNota.Text) Then
            MsgBox("¡No se ha recibido el monto de devolución para este documento!", vbCritical, "Faltan los medios de devolución")
            TabControl2.SelectTab(1)
            Exit Sub
        End If
        PrepararNumeroPedidoHere()
        Dim pedido As Integer = CInt(Val(LblPedidoE.Text))
        Dim credito As Boolean = UCase(lcondicion.Text) <> UCase("Contado")
        EsquemadePagoDevolAnul()
        Dim bases() As Double = {NumeroDe(lbla1.Text), NumeroDe(lbla2.Text), NumeroDe(lbla3.Text), NumeroDe(lbla4.Text), NumeroDe(lblaex.Text)}
        Dim impuestos() As Double = {NumeroDe(lble1.Text), NumeroDe(lble2.Text), NumeroDe(lble3.Text)}
        Dim basesT() As Double = {NumeroDe(lbla1T.Text), NumeroDe(lbla2T.Text), NumeroDe(lbla3T.Text), NumeroDe(lbla4T.Text), NumeroDe(lblaexT.Text)}
        Dim impuestosT() As Double = {NumeroDe(lblE1T.Text), NumeroDe(lblE2T.Text), NumeroDe(lblE3T.Text)}
        Dim tasa As Double = NumeroDe(lblvtasaCambioX.Text)
        Dim igtf As Double = NumeroDe(lbligtfpromedio.Text)
        If Not StarInvoiceService(1, ImpFact.ToString, "0", tipoFact.ToString, LblPgoNC.Text, "", Db2, NumeroDe(LblSubTotalNCD.Text), NumeroDe(LblTotalNota.Text),
                                  NumeroDe(lblTotalNotaThirds.Text), NumeroDe(lblPorcenDescGlogalNCD.Text), NumeroDe(lbldesc1.Text), NumeroDe(LblPorser.Text),
                                  NumeroDe(lblserv1.Text), credito, lblcliente.Text.ToUpper, lblrif.Text.ToUpper, lbldir.Text.ToUpper, lbltel.Text.ToUpper,
                                  lblemail.Text.ToLower, LblNombreTerceros.Text, LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text,
                                  lblextradatos.Text, Main.lblfecaja.Text, lfecha.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblvendedor.Text,
                                  lbltransporte.Text, lblbultos.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, NumeroDe(LblPagadoDev.Text), lblmensaje.Text,
                                  pedido, bases, impuestos, basesT, impuestosT, lblmoneda.Text, tasa, 0, 0, "", lbluid.Text, lbltotalventa.Text,
                                  ldoc.Text, lfecha.Text, lserial.Text, lblmensaje.Text, igtf, False) Then
            MsgBox("¡No se pudo emitir la Nota de Crédito!", MsgBoxStyle.Exclamation, "Error al emitir")
            Exit Sub
        End If
        Dim hora As String = PrepararFormatoTimeFree(Main.LblHora.Text)
        GuardarDocumentoVenta(New Dictionary(Of String, Object) From {
            {"fpedid", CStr(pedido)}, {"fnumero", NCreditoGeneral}, {"ftipo", "NCD"}, {"fdate", FechaFormatedYMD(Main.lblfecaja.Text)},
            {"fhora", hora}, {"fequipo", EstacionDiarioTurno}, {"fuser", OperadorDiariodeTurno}, {"fclienteid", CInt(Val(lblidcliente.Text))},
            {"fclienten", lblcliente.Text}, {"fclienterif", lblrif.Text}, {"fclientedir", lbldir.Text}, {"fclientetele", lbltel.Text},
            {"ftotal", NumeroDe(LblTotalNota.Text)}, {"fcostot", NumeroDe(LblCostos.Text)}, {"fpdesc", NumeroDe(lblPorcenDescGlogalNCD.Text)},
            {"fdescuento", NumeroDe(lbldesc1.Text)}, {"fprec", NumeroDe(LblPorser.Text)}, {"frecargo", NumeroDe(lblserv1.Text)},
            {"fbase1", bases(0)}, {"fbase2", bases(1)}, {"fbase3", bases(2)}, {"fbase4t", bases(3)}, {"fexento", bases(4)},
            {"fiva1", impuestos(0)}, {"fiva2", impuestos(1)}, {"fiva3", impuestos(2)}, {"ftotalthirds", NumeroDe(lblTotalNotaThirds.Text)},
            {"fmoneda", lblmoneda.Text}, {"fameri", tasa}, {"fcondicion", lcondicion.Text}, {"fvencimiento", FechaFormatedYMD(lfecha.Text)},
            {"fnafec", ldoc.Text}, {"fvende", lblvendedor.Text}, {"fidvende", lbltable.Text}, {"fmensaje", lblmensaje.Text},
            {"fespec", igtf}, {"idnamethirds", CInt(Val(lblidterceros.Text))}})
        GuardaVenta_New(Db2, pedido, "NCD", Main.lblfecaja.Text, NumeroDe(lbldesc1.Text), tasa)
        AnularListo(lvence.Text, 0, lblvendedor.Text, ltipo.Text, Db2)
        Inst_Marcar_PagosPorPedidos(pedido, Main.lblfecaja.Text, True, DevTipoDocumentoSoloPagosByte(ltipo.Text))
        ' The invoice keeps the amount returned on it; once every item is back it is closed to
        ' further notes.
        EjecutaParam("UPDATE ventas SET fncd=fncd+@m, fcheckpos=IF(@todo=1,1,fcheckpos) WHERE fpedid=@p and fnumero=@n and ftipo=@t",
                     "@m", NumeroDe(LblTotalNota.Text), "@todo", If(NumeroDe(LblSubTotalNCD.Text) >= NumeroDe(LBLSUBtotal.Text), 1, 0),
                     "@p", lblpedido.Text, "@n", ldoc.Text, "@t", ltipo.Text)
        GavetaOpenIt(0)
        MsgBox("¡Nota de Crédito " & NCreditoGeneral & " emitida satisfactoriamente!", MsgBoxStyle.Information, "Nota de Crédito")
        DbPagos.Rows.Clear()
        Close()
    End Sub

End Class
