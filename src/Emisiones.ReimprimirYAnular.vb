' Reprints, voids and exports sales documents from the Emisiones form, reading every value from
' the form's labels and its db1 item grid. ReimprimirDoc loads the document's payments into
' DbPagos and totals them. It then hands the whole form state to StarInvoiceService with a type
' code chosen by FCT, NCD or NDB, and clears the payment grid afterwards. AnularDocLocal can first
' void the document through the digital-invoice path, then zeroes its VENTAS row and calls
' AnularListo, which returns stock and services line by line and then calls
' ProcesodeDineroyDeudasAplicar. ExportarFacturita passes the same form state to ExportFactura,
' and the db1 handlers track the selected row.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports com.google.zxing
Imports System.Web.Security
Imports System.Math
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports DFiscalCOM
Imports DTPDFiscalCOM
Imports VmaxComVe

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns whatever StarInvoiceService reports. For an eltipo other than FCT, NCD or NDB
    ''' nothing is sent and False is returned, but payments are still loaded and cleared.
    ''' </summary>
    Friend Function ReimprimirDoc(ByVal ndoc As String, ByVal eltipo As String) As Boolean
        Dim VueltoIxGFN As Boolean

        ' Any condition other than "Contado", compared case-insensitively, sets the flag to True;
        ' it is passed on to the print call as VueltoIxGFN.
        If UCase(Me.lcondicion.Text) = UCase("Contado") Then VueltoIxGFN = False Else VueltoIxGFN = True

        ' Loads this document's payments into the payment grid, sums them and lays them out before
        ' the payment labels are copied into the arrays below. The grid is emptied again once
        ' printing is done.
        Me.CargarPagos(Val(Me.lblpedido.Text), DevTipoDocumentoSoloPagosByte(Me.ltipo.Text))
        SumaPagos()
        EsquemadePagoFacturar()

        ' An upper bound of 4 gives five slots: the four lblb labels plus lblex. The extra-payment
        ' array holds three. Label text is converted implicitly to Double, so a non-numeric label
        ' throws here.
        Dim PagosLocales(4) As Double
        Dim PagosExtraLocal(2) As Double

        ' The third-party arrays use the same layout, filled from the labels ending in T.
        Dim PagosLocalesTerceros(4) As Double
        Dim PagosExtraLocalTerceros(2) As Double

        PagosLocales(0) = lblb1.Text
        PagosLocales(1) = lblb2.Text
        PagosLocales(2) = lblb3.Text
        PagosLocales(3) = lblb4.Text
        PagosLocales(4) = lblex.Text

        PagosExtraLocal(0) = lbli1.Text
        PagosExtraLocal(1) = lbli2.Text
        PagosExtraLocal(2) = lbli3.Text

        PagosLocalesTerceros(0) = lblB1T.Text
        PagosLocalesTerceros(1) = lblb2T.Text
        PagosLocalesTerceros(2) = lblb3T.Text
        PagosLocalesTerceros(3) = lblb4T.Text
        PagosLocalesTerceros(4) = lblexT.Text

        PagosExtraLocalTerceros(0) = lbli1T.Text
        PagosExtraLocalTerceros(1) = lbli2T.Text
        PagosExtraLocalTerceros(2) = lbli3T.Text

        Dim HReporta As Boolean = False
        ' The three calls differ only in the leading type code (0 invoice, 1 credit note, 2 debit
        ' note). The notes also pass the affected document's number, date and serial (lafec,
        ' ldateafec, lserial) in the trailing slots where the invoice passes empty strings.
        If eltipo = "FCT" Then
            HReporta = StarInvoiceService(0, ImpFact.ToString, ldoc.Text, tipoFact.ToString, lblpgo.Text, "", Me.db1, LBLSUBtotal.Text, Me.lbltotalventa.Text, Me.lblTotalVentaTerceros.Text, Me.lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, VueltoIxGFN, lblcliente.Text.ToUpper, lblrif.Text.ToUpper, lbldir.Text.ToUpper, lbltel.Text.ToUpper, lblemail.Text.ToLower,
                                           Me.LblNombreTerceros.Text, Me.LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, Me.lblextradatos.Text, lfecha.Text, lvence.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblvendedor.Text, lbltransporte.Text, lblbultos.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, 0, lblmensaje.Text, Val(lblpedido.Text),
                                           PagosLocales, PagosExtraLocal, PagosLocalesTerceros, PagosExtraLocalTerceros, lblmoneda.Text, lblvtasaCambioX.Text,
                                       0, 0, "", "", "", "", "",
                                       "", "", Me.lbligtf.Text, False)

        ElseIf eltipo = "NCD" Then
            HReporta = StarInvoiceService(1, ImpFact.ToString, ldoc.Text, tipoFact.ToString, lblpgo.Text, "", Me.db1, LBLSUBtotal.Text, Me.lbltotalventa.Text, Me.lblTotalVentaTerceros.Text, Me.lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, VueltoIxGFN, lblcliente.Text.ToUpper, lblrif.Text.ToUpper, lbldir.Text.ToUpper, lbltel.Text.ToUpper, lblemail.Text.ToLower,
                                           Me.LblNombreTerceros.Text, Me.LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, Me.lblextradatos.Text, lfecha.Text, lvence.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblvendedor.Text, lbltransporte.Text, lblbultos.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, 0, lblmensaje.Text, Val(lblpedido.Text),
                                           PagosLocales, PagosExtraLocal, PagosLocalesTerceros, PagosExtraLocalTerceros, lblmoneda.Text, lblvtasaCambioX.Text,
                                       0, 0, "", "", "", lafec.Text, ldateafec.Text, lserial.Text,
                                       "", Me.lbligtf.Text, False)

        ElseIf eltipo = "NDB" Then
            HReporta = StarInvoiceService(2, ImpFact.ToString, ldoc.Text, tipoFact.ToString, lblpgo.Text, "", Me.db1, LBLSUBtotal.Text, Me.lbltotalventa.Text, Me.lblTotalVentaTerceros.Text, Me.lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, VueltoIxGFN, lblcliente.Text.ToUpper, lblrif.Text.ToUpper, lbldir.Text.ToUpper, lbltel.Text.ToUpper, lblemail.Text.ToLower,
                                           Me.LblNombreTerceros.Text, Me.LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, Me.lblextradatos.Text, lfecha.Text, lvence.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblvendedor.Text, lbltransporte.Text, lblbultos.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, 0, lblmensaje.Text, Val(lblpedido.Text),
                                           PagosLocales, PagosExtraLocal, PagosLocalesTerceros, PagosExtraLocalTerceros, lblmoneda.Text, lblvtasaCambioX.Text,
                                       0, 0, "", "", "", lafec.Text, ldateafec.Text, lserial.Text,
                                       "", Me.lbligtf.Text, False)

        End If

        ' Clears the payments loaded above and re-sums them, so the form is not left holding this
        ' document's payments.
        Me.DbPagos.Rows.Clear()
        SumaPagos()

        Return HReporta
    End Function

    ''' <summary>
    ''' Both clicking and releasing a key in the grid call Hacer, so arrow-key navigation also
    ''' updates the selected row.
    ''' </summary>
    Private Sub db1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db1.Click
        Hacer()
    End Sub
    Private Sub db1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        Hacer()
    End Sub
    ''' <summary>
    ''' Exits on an empty grid, because CurrentRow would then be Nothing. btndevol is only ever
    ''' enabled here for invoices and is never disabled by this method.
    ''' </summary>
    Private Sub Hacer()
        If Me.db1.Rows.Count = 0 Then Exit Sub
        Me.Slrow1 = db1.CurrentRow.Index

        If Me.ltipo.Text = "FCT" Then Me.btndevol.Enabled = True

    End Sub

    Private Sub cmbcontrol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcontrol.KeyPress
        ' The apostrophe is blanked first. The Select then lets through only digits, the hyphen,
        ' backspace and Enter, and Enter moves focus to btnAplicar.
        If e.KeyChar = "'" Then e.KeyChar = ""

        Select Case e.KeyChar
            Case "0" To "9", "-", Chr(8), Chr(13)
            Case Else
                e.KeyChar = ""

        End Select
        If e.KeyChar = Chr(13) Then Me.btnAplicar.Focus()

    End Sub

    ''' <summary>
    ''' When both the main and the alternative printer are configured, the user picks one: Yes keeps
    ''' the main method, No sets MetodoFacturaUNooDos to 1 and switches to the alternative type and
    ''' printer. Returns False only when the digital void or the table update fails.
    ''' </summary>
    Public Function AnularDocLocal(ByVal pedid As String, ByVal tipodoc As String, ByVal ndoc As String) As Boolean
        Dim UsaMetodosCombinados As Boolean = False
        If ImpFact.ToString <> "" And ImpFactAlternative.ToString <> "" Then
            UsaMetodosCombinados = True
        End If
        MetodoFacturaUNooDos = 0
        Dim LeTipoFact, LeImpresoraFact As String
        If UsaMetodosCombinados = True Then
            MsgBox("Existen dos metodos de facturación Combinados, seleccione por donde se emitirá el documento", MsgBoxStyle.Information, "Metodos combinados de facturación")
            Dim DialogoCarrierSioNo As Short = MsgBox("Para el Metodo principal Pulse SI, para el metodo Secundario Pulse NO", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Elección de Metodo de facturación")
            If DialogoCarrierSioNo = MsgBoxResult.No Then
                MetodoFacturaUNooDos = 1
            End If
        End If

        LeTipoFact = tipoFact.ToString
        LeImpresoraFact = ImpFact.ToString

        If MetodoFacturaUNooDos = 1 Then
            LeTipoFact = tipoFactAlternative.ToString
            LeImpresoraFact = ImpFactAlternative.ToString
        End If

        ' The digital path runs only when UsingDigInvoice is on and the chosen printer name starts
        ' with "Factura Digital". Any document type other than FCT, NCD or NDB skips the digital
        ' void but still falls through to the local update.
        If UsingDigInvoice = True And Microsoft.VisualBasic.Left(LeImpresoraFact, 15) = "Factura Digital" Then
            Dim AnularDocDig As New FctDigital
            Dim TipoSegunDoc As Integer = Nothing
            Dim DoCOK As Boolean = True

            If Me.ltipo.Text = "NCD" Then
                TipoSegunDoc = 1
            ElseIf Me.ltipo.Text = "NDB" Then
                TipoSegunDoc = 2
            ElseIf Me.ltipo.Text = "FCT" Then
                TipoSegunDoc = 0
            Else
                DoCOK = False
            End If

            If DoCOK = True Then
                If AnularDocDig.AnularDocumentoDig(LeImpresoraFact, TipoSegunDoc, ldoc.Text, Me.lctrl.Text, "Anulación por concepto", "", lfecha.Text, lhora.Text) = False Then
                    Return False
                End If
            End If
        End If

        ' Blanks the client as 'Anulado', zeroes every amount, sets fcheckpos to 1 and stores a
        ' SHA-256 hash in fdetallepago. MySQL applies single-table SET assignments left to right,
        ' so ftotal is already '0' when hashed: for order 125 the hashed text is "125_0". The
        ' message is cut to 100 characters, and the row is matched by order, number and type.
        If Module1.CrearVarios("UPDATE VENTAS set fcheckpos=1,fclienten='Anulado', fclienterif='', fcostot='0', ftotal='0', fpdesc='0', fprec='0', fbase1='0', fbase2='0', fbase3='0', fexento='0', fiva1='0', fiva2='0', fiva3='0', fdescuento='0', frecargo='0', fbase4t='0', fexentot='0', fche='0', fempty2='0', fncd='0', fpco='0', fcobros='0', fretiva='0', fretpago1='0', fretis='0', ftotalthirds='0',fdetallepago=SHA2(CONCAT(fpedid, '_', ftotal), 256),fespec=0,fmensaje='" & MySqlHelper.EscapeString(If(Microsoft.VisualBasic.Left(Me.lblmensaje.Text, 100), "")) & "' where Fpedid='" & MySqlHelper.EscapeString(If(pedid, "")) & "' and fnumero='" & MySqlHelper.EscapeString(If(ndoc, "")) & "' and ftipo='" & MySqlHelper.EscapeString(If(tipodoc, "")) & "';", 0) Then

            ' Stock is returned only after the update succeeds. No grid is passed, so AnularListo
            ' works on every row of db1.
            AnularListo(Me.lvence.Text, 0, Me.lblvendedor.Text, tipodoc)

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only FCT and NTE return goods. Any other type exits before touching stock or calling
    ''' ProcesodeDineroyDeudasAplicar. Grid columns read: 0, 1 and 2 identify the item, 4 is the
    ''' line amount, 5 the tax code, 8 the product type and 9 the extra amount for services.
    ''' </summary>
    Friend Sub AnularListo(ByVal Vencimiento1 As String, ByVal Vendeid1 As String, ByVal vende1 As String, ByVal tipodoc As String, Optional ByVal grid As DataGridView = Nothing)
        Dim OKST As Boolean = False
        If tipodoc = "FCT" Then OKST = True
        If tipodoc = "NTE" Then OKST = True
        If OKST = False Then Exit Sub
        ' The whole document when voiding; the lines of a credit note when one is issued.
        If grid Is Nothing Then grid = db1

        ' The global discount percentage is taken off each line: a column-4 amount of 200 with 10
        ' gives 200 - 20 = 180.
        Dim PGCL As Double = lblPorcenDescGlogalNCD.Text
        Dim DBCommand As New Stock
        Dim MisFallas As Integer
        Dim intI As Integer
        ' Rows are handled independently and failures are only counted. Rows already returned stay
        ' returned when a later row fails.
        For intI = 0 To grid.Rows.Count - 1 Step 1
            Dim MontoTotCadaItem As Double = grid.Item(4, intI).Value - CDbl((grid.Item(4, intI).Value * PGCL) / 100)

            ' Forces a non-numeric column 9 to 0 before it is formatted for Des_VenderIServicios.
            If Not IsNumeric(grid.Item(9, intI).Value) Then grid.Item(9, intI).Value = 0
            Dim AvanceDevolutivo As Integer = 0
            ' Column 8 picks the path: 1 combo, 4 service, 5 service with GLP tax, anything else a
            ' plain product.
            Dim TipoProducto As Short = Val(grid.Item(8, intI).Value)

            If TipoProducto = 1 Then
                ' A result of 1 means success. Only then is the grid row adjusted by
                ' DesVende_ContorneaR; any other result counts as a failure.
                AvanceDevolutivo = DBCommand.Des_Combo_Vender(grid.Item(1, intI).Value, grid.Item(0, intI).Value, My_Formati(MontoTotCadaItem, decTot, 0), "Anulación " & Me.ltipo.Text, ldoc.Text, 1, 0)
                If AvanceDevolutivo = 1 Then
                    DesVende_ContorneaR(grid, intI, "Anulación " & Me.ltipo.Text, ldoc.Text, 0) 'resta en la grilla los productos devueltos
                Else
                    MisFallas = MisFallas + 1
                End If
            ElseIf TipoProducto = 4 Then ' Servicios

                ' Rows whose item column reads "SERVICIO" in any case are reported with their tax,
                ' like type 5. Other services go through Des_VenderIServicios.
                If UCase(grid.Item(1, intI).Value) = "SERVICIO" Then 'Es un Servicio que factura y liquida el monto a cobrar
                    ' The tax is the percentage of the discounted amount: 180 at 16 gives 28.8.
                    Dim PorcTaxServ As Double = DevTaxNowValorDbl(grid.Item(5, intI).Value)
                    Dim MontoDelTaxServ As Double = (MontoTotCadaItem * PorcTaxServ) / 100
                    AvanceDevolutivo = DBCommand.Reportar_ServiciosCtrls(Main.lblfecaja.Text, grid.Item(1, intI).Value, grid.Item(2, intI).Value, "Anulación " & ltipo.Text, ldoc.Text, grid.Item(0, intI).Value, My_Formati(MontoTotCadaItem, decTot, 0), 1, My_Formati(MontoDelTaxServ, decTot, 0))
                Else
                    AvanceDevolutivo = DBCommand.Des_VenderIServicios(grid.Item(1, intI).Value, grid.Item(0, intI).Value, My_Formati(MontoTotCadaItem, decTot, 0), My_Formati(grid.Item(9, intI).Value, decTot, 0), "Anulación " & Me.ltipo.Text, ldoc.Text, 0)
                End If

                If AvanceDevolutivo <> 1 Then
                    MisFallas = MisFallas + 1
                End If
            ElseIf TipoProducto = 5 Then ' Servicios con Tax GLP
                Dim PorcTaxServ As Double = DevTaxNowValorDbl(grid.Item(5, intI).Value)
                Dim MontoDelTaxServ As Double = (MontoTotCadaItem * PorcTaxServ) / 100
                AvanceDevolutivo = DBCommand.Reportar_ServiciosCtrls(Main.lblfecaja.Text, grid.Item(1, intI).Value, grid.Item(2, intI).Value, "Anulación " & ltipo.Text, ldoc.Text, grid.Item(0, intI).Value, My_Formati(MontoTotCadaItem, decTot, 0), 1, My_Formati(MontoDelTaxServ, decTot, 0))

                If AvanceDevolutivo <> 1 Then
                    MisFallas = MisFallas + 1
                End If
            Else
                ' Plain products are returned through Des_Vender, with the same success test and
                ' grid adjustment as combos.
                AvanceDevolutivo = DBCommand.Des_Vender(grid.Item(1, intI).Value, grid.Item(0, intI).Value, My_Formati(MontoTotCadaItem, decTot, 0), 0, "Anulación " & Me.ltipo.Text, ldoc.Text, 1, 0)
                If AvanceDevolutivo = 1 Then
                    DesVende_ContorneaR(grid, intI, "Anulación " & Me.ltipo.Text, ldoc.Text, 0) 'resta en la grilla los productos devueltos
                Else
                    MisFallas = MisFallas + 1
                End If
            End If
        Next
        ' A single message reports how many rows failed, instead of one message per row.
        If MisFallas > 0 Then
            MsgBox("¡No se pudo devolver (" & MisFallas & ") Productos !", MsgBoxStyle.Critical, "Error al devolver")
        End If
        ' Runs even when some rows failed to return.
        ProcesodeDineroyDeudasAplicar()
    End Sub

    ''' <summary>
    ''' ExportFactura receives ndoc first and nfile as the target, with the order number passed
    ''' twice. Any exception is caught and reported as False.
    ''' </summary>
    Friend Function ExportarFacturita(ByVal nfile As String, ByVal ndoc As String) As Boolean
        Try
            Dim VueltoIxGFN As Boolean
            If UCase(Me.lcondicion.Text) = UCase("Contado") Then VueltoIxGFN = False Else VueltoIxGFN = True

            If ExportFactura(ndoc, Me.ldoc.Text, nfile, "", Me.db1, Me.LBLSUBtotal.Text, Me.lbltotalventa.Text, Me.lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, VueltoIxGFN, Me.lblcliente.Text,
                             Me.lblrif.Text, Me.lbldir.Text, Me.lbltel.Text, Me.lfecha.Text, Me.ldateafec.Text, Me.lvence.Text, Me.lblvendedor.Text, Me.lbltransporte.Text, Me.lblpedido.Text, Me.lafec.Text, 0, Me.lblmensaje.Text, lblpedido.Text, lblb1.Text, lblb2.Text, lblb3.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, lblmoneda.Text, False) = True Then
                ExportarFacturita = True
            Else
                ExportarFacturita = False
            End If
        Catch ex As Exception
            ExportarFacturita = False
        End Try
    End Function


End Class
