Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

#Region "Medios de devolución"
    ''' <summary>
    ''' "Incluir Pago": records how the money of the note goes back to the customer (a payment
    ''' line going out, of what is still to be returned) and shows it in the payouts grid.
    ''' </summary>
    Private Sub BtnAddMedios_Click(sender As Object, e As EventArgs) Handles BtnAddMedios.Click
        If Db2.RowCount = 0 Then Exit Sub
        Dim falta As Double = NumeroDe(LblTotalNota.Text) - NumeroDe(LblPagadoDev.Text)
        If falta <= 0 Then
            MsgBox("¡Ya está cubierto el monto de la devolución!", MsgBoxStyle.Exclamation, "Devolución completa")
            Exit Sub
        End If
        PrepararNumeroPedidoHere()
        MediosPagosAdd.PrepararlosPagos(1, ltipo.Text, 0, CInt(Val(LblPedidoE.Text)), falta, CInt(Val(lblidcliente.Text)), lblemail.Text, lblrif.Text, 2, False, True,
                                        0, 0, 0, 0, "Devolución " & ltipo.Text & " " & ldoc.Text, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
        MediosPagosAdd.ShowDialog()
        CargarPagos(CInt(Val(LblPedidoE.Text)), DevTipoDocumentoSoloPagosByte(ltipo.Text))
        SumaPagos()
        JorungarParPago()
    End Sub

    ''' <summary>
    ''' Where the money of a cash note goes: stored credit for the customer in one of the
    ''' currencies (a credit-balance line for the whole note), or the payout methods registered.
    ''' </summary>
    Private Sub CmbPayDestino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPayDestino.SelectedIndexChanged
        ' PrepararParametrosDevol sets the choice while it fills the list; only the user's choice
        ' acts.
        If Not CmbPayDestino.Focused Then Exit Sub
        Const Saldo As String = "Crear Saldo a Favor en "
        If CmbPayDestino.Text.StartsWith(Saldo) Then
            Dim moneda As String = CmbPayDestino.Text.Substring(Saldo.Length)
            Dim nmoneda As Integer = 0
            If moneda = Monex1.ToString Then
                nmoneda = 1
            ElseIf moneda = Monex2.ToString Then
                nmoneda = 2
            End If
            LblPgoNC.Tag = 5
            LblPgoNC.Text = Esther.DevCategoriaMedioPagoSTR(5)
            CargarLineadeSaldoaFavor(5, NumeroDe(LblTotalNota.Text), moneda)
            lblMOnedaFavorSaldo.Text = nmoneda
            BtnAddMedios.Enabled = False
        ElseIf CmbPayDestino.Text = "Medios Registrados" Then
            LblPgoNC.Tag = 20
            LblPgoNC.Text = Esther.DevCategoriaMedioPagoSTR(20)
            ' The stored payouts replace a credit-balance line that was not stored.
            CargarPagos(CInt(Val(LblPedidoE.Text)), DevTipoDocumentoSoloPagosByte(ltipo.Text))
            SumaPagos()
            JorungarParPago()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' "Detalles del Pago": the payments the document was paid with.
    ''' </summary>
    Private Sub TlSeePayWay_Click(sender As Object, e As EventArgs) Handles TlSeePayWay.Click
        Dim t As DataTable = ConsultaParam("select sdeta, smoneda, smontoa, smontob, sref, sdebehaber from ispagos where sidped=@p and stipodoc=@t",
                                           "@p", CInt(Val(lblpedido.Text)), "@t", DevTipoDocumentoSoloPagosByte(ltipo.Text))
        If t.Rows.Count = 0 Then
            MsgBox("¡No hay pagos registrados para este documento!", MsgBoxStyle.Information, "Detalles del Pago")
            Exit Sub
        End If
        Dim detalle As New System.Text.StringBuilder
        For Each r As DataRow In t.Rows
            Dim moneda As String = DevMonedaSTR(CInt(Val(r("smoneda").ToString)))
            Dim signo As String = If(CBool(r("sdebehaber").ToString), "-", "")
            detalle.Append(r("sdeta").ToString & ": " & moneda & " " & signo & My_Formati(NumeroDe(r("smontob")), decTot, 1))
            If moneda <> Mone.ToString Then detalle.Append(" (" & Mone.ToString & " " & signo & My_Formati(NumeroDe(r("smontoa")), decTot, 1) & ")")
            If r("sref").ToString <> "" Then detalle.Append(" Ref. " & r("sref").ToString)
            detalle.Append(vbCrLf)
        Next
        MsgBox(detalle.ToString, MsgBoxStyle.Information, "Detalles del Pago " & ltipo.Text & " " & ldoc.Text)
    End Sub

    ''' <summary>
    ''' "Facturar una Nota de Entrega": issues the invoice of the delivery note's lines, with its
    ''' customer, totals and payments, through the configured medium; the invoice is stored in
    ''' ventas and docventas and the note is marked as processed by it. The goods already left
    ''' the stock with the note.
    ''' </summary>
    Private Sub tlfacturar_Click(sender As Object, e As EventArgs) Handles tlfacturar.Click
        If ltipo.Text <> "NTE" Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If
        If Strings.Left(CStr(lbltel.Tag), 19) = "DOCUMENTO PROCESADO" Then
            MsgBox("¡La Nota de Entrega ya fue Facturada!", MsgBoxStyle.Exclamation, "Documento Procesado")
            Exit Sub
        End If
        If db1.Rows.Count = 0 Then Exit Sub
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", vbInformation, "Denegado el Acceso")
            Exit Sub
        End If
        If MsgBox("¿Desea Facturar la Nota de Entrega " & ldoc.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Facturar Nota de Entrega") = MsgBoxResult.No Then Exit Sub
        Main.UpdateHeres()
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        If Legaliza() = False Then Exit Sub

        ' The invoice carries the payments of the delivery note.
        CargarPagos(CInt(Val(lblpedido.Text)), DevTipoDocumentoSoloPagosByte(ltipo.Text))
        SumaPagos()
        EsquemadePagoFacturar()
        Dim bases() As Double = {NumeroDe(lblb1.Text), NumeroDe(lblb2.Text), NumeroDe(lblb3.Text), NumeroDe(lblb4.Text), NumeroDe(lblex.Text)}
        Dim impuestos() As Double = {NumeroDe(lbli1.Text), NumeroDe(lbli2.Text), NumeroDe(lbli3.Text)}
        Dim basesT() As Double = {NumeroDe(lblB1T.Text), NumeroDe(lblb2T.Text), NumeroDe(lblb3T.Text), NumeroDe(lblb4T.Text), NumeroDe(lblexT.Text)}
        Dim impuestosT() As Double = {NumeroDe(lbli1T.Text), NumeroDe(lbli2T.Text), NumeroDe(lbli3T.Text)}
        Dim credito As Boolean = UCase(lcondicion.Text) <> UCase("Contado")
        Dim hora As String = PrepararFormatoTimeFree(Main.LblHora.Text)

        BloquearPantalla(True)
        Dim emitida As Boolean = StarInvoiceService(0, ImpFact.ToString, "0", tipoFact.ToString, lblpgo.Text, SerieNroUniqueA, db1, NumeroDe(LBLSUBtotal.Text), NumeroDe(lbltotalventa.Text),
                                                    NumeroDe(lblTotalVentaTerceros.Text), NumeroDe(lblPorcenDescGlogalFCT.Text), NumeroDe(lbldesc.Text), NumeroDe(lblprr.Text),
                                                    NumeroDe(lblrecarga.Text), credito, lblcliente.Text.ToUpper, lblrif.Text.ToUpper, lbldir.Text.ToUpper, lbltel.Text.ToUpper,
                                                    lblemail.Text.ToLower, LblNombreTerceros.Text, LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text,
                                                    lblextradatos.Text, Main.lblfecaja.Text, lvence.Text, hora, lblvendedor.Text, lbltransporte.Text, lblbultos.Text,
                                                    ElValorMontosDBL, ElValorPagoDetallesSTR, NumeroDe(LblPagadoDev.Text), lblmensaje.Text, CInt(Val(lblpedido.Text)),
                                                    bases, impuestos, basesT, impuestosT, lblmoneda.Text, NumeroDe(lblvtasaCambioX.Text), 0, 0, "", "", "", "", "", "", "",
                                                    NumeroDe(lbligtf.Text), False)
        ' The payments were loaded only to be printed on the invoice.
        DbPagos.Rows.Clear()
        SumaPagos()
        If Not emitida Then
            BloquearPantalla(False)
            MsgBox("¡No se pudo realizar la factura!", MsgBoxStyle.Exclamation, "Error al facturar")
            Exit Sub
        End If

        ' The invoice takes the note's header (customer, totals, bases and taxes) with its own
        ' number, date and issuer, and names the note it comes from.
        EjecutaParam("INSERT INTO ventas(fpedid,fnumero,ftipo,fdate,fhora,fequipo,fuser,fnafec,fameri,fbase1,fbase2,fbase3,fbase4t,fcajas,fclientedir,fclienteid," &
                     "fclienten,fclienterif,fclientetele,fcondicion,fcostot,fdescuento,fdetallepago,fespec,fexento,fexentot,fidvende,fiva1,fiva2,fiva3,fmensaje,fmoneda," &
                     "fpdesc,fprec,frecargo,ftotal,ftotalthirds,ftransporte,fvencimiento,fvende,idnamethirds) " &
                     "SELECT fpedid,@n,'FCT',@f,@h,@e,@u,fnumero,fameri,fbase1,fbase2,fbase3,fbase4t,fcajas,fclientedir,fclienteid," &
                     "fclienten,fclienterif,fclientetele,fcondicion,fcostot,fdescuento,fdetallepago,fespec,fexento,fexentot,fidvende,fiva1,fiva2,fiva3,fmensaje,fmoneda," &
                     "fpdesc,fprec,frecargo,ftotal,ftotalthirds,ftransporte,fvencimiento,fvende,idnamethirds FROM ventas WHERE fpedid=@p AND fnumero=@nte AND ftipo='NTE' LIMIT 1",
                     "@n", NFacturaGeneral, "@f", FechaFormatedYMD(Main.lblfecaja.Text), "@h", hora, "@e", EstacionDiarioTurno, "@u", OperadorDiariodeTurno,
                     "@p", lblpedido.Text, "@nte", ldoc.Text)
        GuardaVenta_New(db1, CInt(Val(lblpedido.Text)), "FCT", Main.lblfecaja.Text, NumeroDe(lbldesc.Text), NumeroDe(lbltasacambio1.Text))
        Dim procesado As String = "DOCUMENTO PROCESADO FCT " & NFacturaGeneral
        EjecutaParam("UPDATE ventas SET fclientetele=@m WHERE fpedid=@p AND fnumero=@nte AND ftipo='NTE'", "@m", procesado, "@p", lblpedido.Text, "@nte", ldoc.Text)
        lbltel.Tag = procesado
        tlfacturar.Visible = False
        tlsepara1.Visible = False
        AnularDocumentoToolStripMenuItem.Enabled = False
        BloquearPantalla(False)
        MsgBox("¡Nota de Entrega " & ldoc.Text & " Facturada con la Factura " & NFacturaGeneral & "!", MsgBoxStyle.Information, "Facturar Nota de Entrega")
    End Sub

End Class
