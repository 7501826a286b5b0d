' Applies a return or credit note to the customer's money: it lowers or clears the matching debt
' row, keeps the customer's debt and purchase totals in step, and records any leftover as a
' balance in favor. AgregaraNota copies invoice lines from db1 into the note grid Db2 and checks
' their tax rates. It then calls PrepararParametrosDevol, which sets LblPgoNC.Tag and the refund
' choices that ProcesodeDineroyDeudasAplicar later reads. DevDeudaPagoYMasCliente passes debt
' figures back as a "debt|paid|currency" string. PDFExport renders the document on screen to a PDF
' file.
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Debt work only runs for a CREDITO document with a customer id above zero and a debt document
    ''' id above zero. Otherwise only the purchase total and the wallet case apply. Example: debt
    ''' 100, note 30, already paid 80. The remaining debt is 70, the paid amount moved onto the row
    ''' is capped at 70, and 10 becomes a balance in favor.
    ''' </summary>
    Public Sub ProcesodeDineroyDeudasAplicar()
        Dim saldofavorCtaAcreed As Double = 0
        ' CDbl throws if the total label is not numeric, so the label must already hold the
        ' computed note total.
        Dim NetReals As Double = CDbl(LblTotalNota.Text)
        If lcondicion.Text = "CREDITO" Then
            If Val(lblidcliente.Text) > 0 Then
                ' Returns 0 when no debt document matches the customer, number and date, and then
                ' no debt row or cdeuda change happens.
                Dim lyoDoc As Integer = DevDocumentoIDCreditoClientes(CInt(Val(lblidcliente.Text)), ldoc.Text, lfecha.Text)
                If lyoDoc > 0 Then
                    Dim totalDeudaCliente As Double = 0
                    Dim totalDeudaPagoCliente As Double = 0

                    ' Always three pipe-separated fields; a missing row or a failed read gives
                    ' "0|0|0", so both totals stay 0.
                    Dim Miresulta As String = DevDeudaPagoYMasCliente(lyoDoc)
                    If Miresulta <> "" Then
                        Dim Separados As String() = Split(Miresulta, "|")
                        If IsNumeric(Separados(0)) = True Then
                            totalDeudaCliente = CDbl(Separados(0))
                        End If
                        If IsNumeric(Separados(1)) = True Then
                            totalDeudaPagoCliente = CDbl(Separados(1))
                        End If
                    End If
                    Dim MontodeudaAjustar_PrecalculO As Double = 0
                    Dim totalpagadoCustomer As Double = totalDeudaPagoCliente
                    Dim CreditsFavorAmount As Double = 0
                    ' The debt left after the note. It can be negative when the note exceeds the
                    ' debt, e.g. debt 100 and note 120 give -20.
                    MontodeudaAjustar_PrecalculO = (totalDeudaCliente - (NetReals))
                    CreditsFavorAmount = totalpagadoCustomer
                    Dim MontodeudaAjustarternative As Double = 0


                    ' With CuentasEnDivisasShort non-zero, any result under 0.4 counts as settled:
                    ' e.g. debt 100 and note 99.8 leave 0.2. The 0.2 is set aside in
                    ' MontodeudaAjustarternative and the row is deleted below. Negative results
                    ' take the same path.
                    If (MontodeudaAjustar_PrecalculO < 0.4) And CuentasEnDivisasShort Then
                        MontodeudaAjustarternative = MontodeudaAjustar_PrecalculO
                        MontodeudaAjustar_PrecalculO = 0
                    End If
                    Dim SenderCash As Double = 0
                    ' Starts as everything already paid, and is capped below when the remaining
                    ' debt is smaller.
                    If CreditsFavorAmount > 0 Then SenderCash = CreditsFavorAmount

                    ' The customer's total debt (cdeuda) is kept in the main currency, converted as a payment
                    ' in Cuentas por cobrar converts it. This document's open balance is taken off it here,
                    ' and whatever the adjusted debt row still leaves is added back below.
                    Dim SaldoEnPrincipal As String = "(SELECT (ltotaldeuda-ltotalpagado)*IF(lmonedeuda>0 AND ltasacambio>0,ltasacambio,1) FROM deudacustomerlist WHERE lyo=@lyo)"
                    ' Takes this document's current open balance out of cdeuda before the row
                    ' changes. The matching add at the end of the Else branch puts back the new
                    ' balance, so cdeuda moves only by the difference.
                    EjecutaParam("UPDATE clientes SET cdeuda=cdeuda-" & SaldoEnPrincipal & " WHERE cid=@id", "@lyo", lyoDoc, "@id", CInt(Val(lblidcliente.Text)))
                    If MontodeudaAjustar_PrecalculO = 0 Then

                        ' The note settles the document, so the row is removed with nothing added
                        ' back. Every amount already paid on it becomes a balance in favor.
                        CrearVarios("delete from deudacustomerlist where lyo=" & lyoDoc, 0)
                        saldofavorCtaAcreed = CreditsFavorAmount
                    Else


                        If CreditsFavorAmount > 0 Then
                            ' Paid more than what is still owed: only the owed part stays on the
                            ' row and the excess goes to the balance in favor. E.g. paid 80, owed
                            ' 70 gives 70 on the row and 10 in favor.
                            If CreditsFavorAmount > MontodeudaAjustar_PrecalculO Then

                                SenderCash = MontodeudaAjustar_PrecalculO

                                saldofavorCtaAcreed = CreditsFavorAmount - SenderCash
                            Else

                                SenderCash = CreditsFavorAmount
                            End If
                        End If

                        ' Amounts were computed in the main currency; when CuentasEnDivisasShort
                        ' is above zero they are converted back down at the Monex1 collection rate
                        ' before storing.
                        Dim MonedaValor As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                        If CuentasEnDivisasShort > 0 Then
                            MontodeudaAjustar_PrecalculO = PriceInDifMoneyDownS(MontodeudaAjustar_PrecalculO, MonedaValor)
                            SenderCash = PriceInDifMoneyDownS(SenderCash, MonedaValor)
                        End If
                        ' Exact Double comparison. The row is rewritten unless the note plus the
                        ' set-aside remainder equals the original debt.
                        If Not (NetReals + MontodeudaAjustarternative = totalDeudaCliente) Then
                            Inst_AjustarSaldoDeudaClientexDocs(lyoDoc, MontodeudaAjustar_PrecalculO, SenderCash, MonedaValor, CByte(CuentasEnDivisasShort))
                        End If
                        ' Reads the row just adjusted, so the customer total gets the new open
                        ' balance, converted the same way as the earlier subtraction.
                        EjecutaParam("UPDATE clientes SET cdeuda=cdeuda+" & SaldoEnPrincipal & " WHERE cid=@id", "@lyo", lyoDoc, "@id", CInt(Val(lblidcliente.Text)))
                    End If
                End If
            End If
        Else
            ' Outside credit sales, a payment tag of 5 sends the whole note total to the balance
            ' in favor.
            If Val(LblPgoNC.Tag) = 5 Then
                'Credito por monedero
                saldofavorCtaAcreed = NetReals

            End If
        End If


        If Val(lblidcliente.Text) > 0 Then
            ' Runs for any customer, credit or not, lowering the purchase total by the full note
            ' amount.
            CrearVarios("Update clientes Set ccompras=ccompras-" & PrepararMontosDBLparaDB(NetReals) & " where cid=" & Val(lblidcliente.Text), 0)
        End If
        If saldofavorCtaAcreed > 0 Then
            Dim montosAcumular As Double = saldofavorCtaAcreed
            ' The favor amount is converted at lbltasacambio1 only when that rate is positive and
            ' the chosen favor currency code is 1.
            If CDbl(lbltasacambio1.Text) > 0 And Val(lblMOnedaFavorSaldo.Text) = 1 Then
                montosAcumular = PriceInDifMoneyDownS(saldofavorCtaAcreed, CDbl(lbltasacambio1.Text))
            End If
            ' On failure only a message is shown; the debt and purchase updates made above are not
            ' undone.
            If Not (Saldo_AfavorClientes(lblrif.Text, montosAcumular, CShort(Val(lblMOnedaFavorSaldo.Text)), "+", 0)) Then
                MsgBox("¡No se pudo registrar el Saldo a Favor!", MsgBoxStyle.Exclamation, "Imposible registrar")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the docventas rows of the given order that match the payment document type derived
    ''' from Ante and the date in year-month-day form. Returns CrearVarios' success flag.
    ''' </summary>
    Private Function BorrarProdEnPedido(Npedid As Integer, Ante As String, Ndate As String) As Boolean
        'delete
        Dim TipoDocument As Integer = DevTipoDocumentoSoloPagosByte(Ante)
        If CrearVarios("DELETE FROM docventas where dv_idpedido=" & Npedid & " and dv_freenow=" & TipoDocument & " and dv_dateseals='" & FechaFormatedYMD(Ndate) & "'", 0) = True Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reads one debt row and returns "debt|paid|currency". An id of 0, a failed connection, no row
    ''' or an exception all give "0|0|0".
    ''' </summary>
    Private Function DevDeudaPagoYMasCliente(bfind As Integer) As String
        Dim resultades As String = ""
        Dim MonedaDeudaProp As Byte = 0
        Dim MonedaValorCambio As Double = 1
        If bfind = 0 Then
            Return "0|0|0"
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return "0|0|0"
        End If
        ' Uses the shared MyData, MyCommand, MyAdapter and CoN, so this must not run while another
        ' caller holds them.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ltotaldeuda,ltotalpagado,lmonedeuda from deudacustomerlist where lyo=" & bfind
        MyAdapter.SelectCommand = MyCommand
        Try
            resultades = "0|0|0"
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Currency code 0 means the row is in the main currency. Non-zero means it is
                ' stored in a foreign currency and, when CuentasEnDivisasShort is above zero, both
                ' amounts are converted up to the main currency.
                MonedaDeudaProp = CByte(Val(MyData.Rows(0).Item("lmonedeuda").ToString))
                Dim TotalDeudaCliente As Double = 0
                Dim TotalPagoCliente As Double = 0
                If IsNumeric(MyData.Rows(0).Item("ltotaldeuda").ToString) Then
                    TotalDeudaCliente = CDbl(MyData.Rows(0).Item("ltotaldeuda").ToString)
                End If
                If IsNumeric(MyData.Rows(0).Item("ltotalpagado").ToString) Then
                    TotalPagoCliente = CDbl(MyData.Rows(0).Item("ltotalpagado").ToString)
                End If
                If MonedaDeudaProp > 0 Then
                    'asumo que registro en divisa
                    MonedaValorCambio = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                    If CuentasEnDivisasShort > 0 Then
                        TotalDeudaCliente = PriceInDifMoneyUPS(TotalDeudaCliente, MonedaValorCambio)
                        TotalPagoCliente = PriceInDifMoneyUPS(TotalPagoCliente, MonedaValorCambio)
                    End If
                End If
                ' Values are joined with the current culture's number format, and the caller
                ' splits on "|" and parses them back the same way.
                resultades = TotalDeudaCliente & "|" & TotalPagoCliente & "|" & MonedaDeudaProp
            End If
            ' The connection is closed on both the success and the exception paths.
            CN_Close(CoN)
            Return resultades
        Catch ex As Exception
            CN_Close(CoN)
            Return "0|0|0"
        End Try
    End Function

    ''' <summary>
    ''' Copies either every db1 line (opcionalTodos) or cnatid units of row fila into the note grid
    ''' Db2. Column 18 of db1 tracks how many units have been returned.
    ''' </summary>
    Friend Sub AgregaraNota(ByVal fila As Integer, ByVal cnatid As Double, opcionalTodos As Boolean)
        lblPorcenDescGlogalNCD.Text = lblPorcenDescGlogalFCT.Text
        LblPorser.Text = lblprr.Text
        LblPedidoE.Text = 0
        Dim TasaSinRegistro As Boolean = False
        If opcionalTodos = True Then
            For i1 As Integer = 0 To db1.Rows.Count - 1
                Dim mxitaxGrids As Double = 0
                Dim flagMessage As Boolean = False
                ' Column 17 holds the line's stored tax rate. It is compared with the current rate
                ' for the tax code in column 5. A stored 0 or a non-numeric value takes the
                ' current rate; any other mismatch stops with a message and disables Aplicar.
                If IsNumeric(db1.Item(17, i1).Value) = True Then
                    mxitaxGrids = db1.Item(17, i1).Value
                    Dim ValWhatIviNow As Double = DevTaxNowValorDbl(db1.Item(5, i1).Value)
                    If mxitaxGrids = ValWhatIviNow Then

                    Else
                        If mxitaxGrids = 0 Then
                            mxitaxGrids = ValWhatIviNow
                        Else

                            flagMessage = True
                        End If
                    End If
                Else
                    mxitaxGrids = DevTaxNowValorDbl(db1.Item(5, i1).Value)
                End If
                If flagMessage = True Then
                    MsgBox("¡No está registrado el valor del " & IVApais.ToString & " " & mxitaxGrids & "!", MsgBoxStyle.Exclamation, IVApais.ToString & " Incorrecto")
                    btnAplicar.Enabled = False
                    TasaSinRegistro = True
                    Exit For
                End If
                ' Whole-line copy with the checked rate in column 17 and 0 in column 18. The
                ' assignment that follows marks the full quantity from column 0 as returned.
                Db2.Rows.Add(db1.Item(0, i1).Value, db1.Item(1, i1).Value, db1.Item(2, i1).Value, db1.Item(3, i1).Value, db1.Item(4, i1).Value, db1.Item(5, i1).Value, db1.Item(6, i1).Value, db1.Item(7, i1).Value, db1.Item(8, i1).Value, db1.Item(9, i1).Value, db1.Item(10, i1).Value, db1.Item(11, i1).Value, db1.Item(12, i1).Value, db1.Item(13, i1).Value, db1.Item(14, i1).Value, db1.Item(15, i1).Value, db1.Item(16, i1).Value, mxitaxGrids, 0, db1.Item(19, i1).Value, db1.Item(20, i1).Value, db1.Item(21, i1).Value)
                db1.Item(18, i1).Value = db1.Item(0, i1).Value
            Next
            ' Copying every line means the note covers the whole invoice, so it takes the
            ' invoice's IGTF unchanged.
            lbligtfpromedio.Text = lbligtf.Text
            AutosumaEmisiones()
            AutosumaNotaCredito()
        Else

            Dim mxitax As Double = 0
            Dim flagMessage As Boolean = False
            If IsNumeric(db1.Item(17, fila).Value) = True Then
                mxitax = db1.Item(17, fila).Value
                Dim ValWhatIviNow As Double = DevTaxNowValorDbl(db1.Item(5, fila).Value)
                If mxitax = ValWhatIviNow Then

                Else
                    If mxitax = 0 Then
                        mxitax = ValWhatIviNow
                    Else

                        flagMessage = True
                    End If
                End If
            Else
                mxitax = DevTaxNowValorDbl(db1.Item(5, fila).Value)
            End If
            If flagMessage = True Then
                MsgBox("¡No está registrado el valor del " & IVApais.ToString & " " & mxitax & "!", MsgBoxStyle.Exclamation, IVApais.ToString & " Incorrecto")
                Exit Sub
            End If
            ' When the requested units equal the line quantity, the line is copied as is.
            ' Otherwise the returned count accumulates and a partial row is built.
            If db1.Item(0, fila).Value = cnatid Then
                'nuevo agragado
                Db2.Rows.Add(db1.Item(0, fila).Value, db1.Item(1, fila).Value, db1.Item(2, fila).Value, db1.Item(3, fila).Value, db1.Item(4, fila).Value, db1.Item(5, fila).Value, db1.Item(6, fila).Value, db1.Item(7, fila).Value, db1.Item(8, fila).Value, db1.Item(9, fila).Value, db1.Item(10, fila).Value, db1.Item(11, fila).Value, db1.Item(12, fila).Value, db1.Item(13, fila).Value, db1.Item(14, fila).Value, db1.Item(15, fila).Value, db1.Item(16, fila).Value, mxitax)
                db1.Item(18, fila).Value = cnatid
            Else
                If Not IsNumeric(db1.Item(18, fila).Value) Then db1.Item(18, fila).Value = 0
                db1.Item(18, fila).Value += cnatid

                Dim monto1 As Double = 0
                Dim monto2 As Double = 0
                If IsNumeric(db1.Item(9, fila).Value) Then If CDbl(db1.Item(9, fila).Value) > 0 Then monto1 = db1.Item(9, fila).Value
                ' Column 4 of the partial row is the unit price times the units returned, e.g.
                ' 12.5 × 2 = 25; a zero or non-numeric price leaves it 0.
                If IsNumeric(db1.Item(3, fila).Value) Then If CDbl(db1.Item(3, fila).Value) > 0 Then monto2 = db1.Item(3, fila).Value * cnatid
                Db2.Rows.Add(cnatid, db1.Item(1, fila).Value, db1.Item(2, fila).Value, db1.Item(3, fila).Value, monto2, db1.Item(5, fila).Value, db1.Item(6, fila).Value, db1.Item(7, fila).Value, db1.Item(8, fila).Value, monto1, db1.Item(10, fila).Value, db1.Item(11, fila).Value, db1.Item(12, fila).Value, db1.Item(13, fila).Value, db1.Item(14, fila).Value, db1.Item(15, fila).Value, db1.Item(16, fila).Value, mxitax)
            End If
            'autosuma producto
            AutosumaNotaCredito()
            ' The note subtotal must be fresh for this test. The invoice IGTF is carried over only
            ' when the note reaches the invoice subtotal; otherwise it is 0.
            If CDbl(LblSubTotalNCD.Text) >= CDbl(LBLSUBtotal.Text) Then
                lbligtfpromedio.Text = lbligtf.Text
            Else
                lbligtfpromedio.Text = 0
            End If
            ' The note totals are summed again after the emission totals so they reflect the IGTF
            ' value just chosen.
            AutosumaEmisiones()
            AutosumaNotaCredito()
        End If
        ' Runs after both paths; the single-row tax mismatch leaves earlier through Exit Sub and
        ' never gets here.
        PrepararParametrosDevol(lcondicion.Text)
        ' PrepararParametrosDevol re-enables Aplicar, so a bad tax rate found in the all-lines
        ' loop must disable it again here.
        If TasaSinRegistro = True Then btnAplicar.Enabled = False
    End Sub
    ''' <summary>
    ''' Cash (CONTADO) documents offer a balance in favor in each configured currency when a
    ''' customer is set, plus registered payment methods, with tag 20. Anything else offers only
    ''' debt return, with tag 0.
    ''' </summary>
    Public Sub PrepararParametrosDevol(ncontado As String)
        CmbPayDestino.Items.Clear()
        ' AgregaraNota sets LblPedidoE to 0 before calling this, so payments load for order 0 in
        ' that flow.
        CargarPagos(CInt(Val(LblPedidoE.Text)), DevTipoDocumentoSoloPagosByte(ltipo.Text))
        Label11.Text = "Nota de Crédito por"
        If ncontado = "CONTADO" Then
            LblPgoNC.Text = Esther.DevCategoriaMedioPagoSTR(20)
            If Val(lblidcliente.Text) > 0 Then
                CmbPayDestino.Items.Add("Crear Saldo a Favor en " & Mone.ToString)
                If Monex1.ToString <> "" Then CmbPayDestino.Items.Add("Crear Saldo a Favor en " & Monex1.ToString)
                If Monex2.ToString <> "" Then CmbPayDestino.Items.Add("Crear Saldo a Favor en " & Monex2.ToString)
            End If
            CmbPayDestino.Items.Add("Medios Registrados")
            CmbPayDestino.Text = "Medios Registrados"
            CmbPayDestino.Enabled = True
            LblPgoNC.Tag = 20
        Else
            CmbPayDestino.Items.Add("Devolución de Deuda")
            CmbPayDestino.Text = "Devolución de Deuda"
            LblPgoNC.Text = Esther.DevCategoriaMedioPagoSTR(0)
            LblPgoNC.Tag = 0
        End If
        JorungarParPago()
        btnAplicar.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the favor currency to 0. Add Payment is enabled only when no payment rows exist yet
    ''' and the note has at least one line; delete stays off.
    ''' </summary>
    Public Sub JorungarParPago()
        lblMOnedaFavorSaldo.Text = 0
        BtnAddMedios.Enabled = False
        Btndeletepay.Enabled = False
        If DbPagos.RowCount > 0 Then Exit Sub
        If Db2.RowCount = 0 Then Exit Sub
        BtnAddMedios.Enabled = True
        BtnAddMedios.Focus()
    End Sub
    ''' <summary>
    ''' Returns False when db1 is empty, the document number is blank, the type is not FCT, NTE, NCD
    ''' or NDB, or the dialog fails. The default path is RutaLocal plus type and number, and it is
    ''' kept if the save dialog is cancelled.
    ''' </summary>
    Friend Function PDFExport(ndoc As String, eltipo As String, silencioso As Boolean) As Boolean
        If db1.Rows.Count = 0 Then

            Exit Function
        End If

        If Not ldoc.Text = "" Then
            Dim NoFiscal As Boolean
            ' Case-insensitive, so only a Contado condition marks the document as fiscal.
            If UCase(lcondicion.Text) = UCase("Contado") Then NoFiscal = False Else NoFiscal = True
            Dim pdf As String = RutaLocal.ToString & eltipo & ndoc & ".pdf"
            If silencioso = False Then
                Dim SaveFileDialog1 As New SaveFileDialog()
                SaveFileDialog1.Title = "Exportar Documento en PDF"
                SaveFileDialog1.Filter = "Archivo PDF(*.pdf) |*.pdf"
                Try
                    If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                        pdf = SaveFileDialog1.FileName
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End If

            ' Payment amounts and dates are passed all zero and empty, so the PDF shows no payment
            ' breakdown.
            Dim MPGO(12) As Double
            Dim mFchaPagosD(12) As String
            For i1 As Integer = 0 To 12 : mFchaPagosD(i1) = "" : Next
            Dim AIVAl1() As Double = {CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), CDbl(lblb4.Text), CDbl(lblex.Text)}
            Dim AIVAi1() As Double = {CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text)}
            Dim AIVACUR() As Double = {CDbl(lblB1T.Text), CDbl(lblb2T.Text), CDbl(lblb3T.Text), CDbl(lblb4T.Text), CDbl(lblexT.Text)}
            Dim AIVAiCUR() As Double = {CDbl(lbli1T.Text), CDbl(lbli2T.Text), CDbl(lbli3T.Text)}

            Dim SettingConfiguration As Facturacion = New Facturacion
            SettingConfiguration.CargarConfDoc("LEDocumento Virtual en PDF")
            ' The types map to document kinds 0, 3, 1 and 2. NCD and NDB also pass the affected
            ' document and its date, while the others pass empty strings.
            If eltipo = "FCT" Then
                Dim export As dPdf = New dPdf

                If export.PDFDocFiscal(pdf, ldoc.Text, lctrl.Text, 0, db1, CDbl(LBLSUBtotal.Text), CDbl(lbltotalventa.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), NoFiscal, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, MPGO, mFchaPagosD, 0, lblmensaje.Text, CInt(lblpedido.Text), AIVAl1, AIVAi1, AIVACUR, AIVAiCUR, lblmoneda.Text, CDbl(lblvtasaCambioX.Text), 0, 0, "", "", CDbl(lbligtf.Text)) = True Then
                    Return True
                Else
                    Return False
                End If
            ElseIf eltipo = "NTE" Then
                Dim export As dPdf = New dPdf
                If export.PDFDocFiscal(pdf, ldoc.Text, lctrl.Text, 3, db1, CDbl(LBLSUBtotal.Text), CDbl(lbltotalventa.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), NoFiscal, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, MPGO, mFchaPagosD, 0, lblmensaje.Text, CInt(lblpedido.Text), AIVAl1, AIVAi1, AIVACUR, AIVAiCUR, lblmoneda.Text, CDbl(lblvtasaCambioX.Text), 0, 0, "", "", CDbl(lbligtf.Text)) = True Then
                    Return True
                Else
                    Return False
                End If
            ElseIf eltipo = "NCD" Then
                Dim export As dPdf = New dPdf
                If export.PDFDocFiscal(pdf, ldoc.Text, lctrl.Text, 1, db1, CDbl(LBLSUBtotal.Text), CDbl(lbltotalventa.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), NoFiscal, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, MPGO, mFchaPagosD, 0, lblmensaje.Text, CInt(lblpedido.Text), AIVAl1, AIVAi1, AIVACUR, AIVAiCUR, lblmoneda.Text, CDbl(lblvtasaCambioX.Text), 0, 0, lafec.Text, ldateafec.Text, CDbl(lbligtf.Text)) = True Then
                    Return True
                Else
                    Return False
                End If
            ElseIf eltipo = "NDB" Then
                Dim export As dPdf = New dPdf

                If export.PDFDocFiscal(pdf, ldoc.Text, lctrl.Text, 2, db1, CDbl(LBLSUBtotal.Text), CDbl(lbltotalventa.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), NoFiscal, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, MPGO, mFchaPagosD, 0, lblmensaje.Text, CInt(lblpedido.Text), AIVAl1, AIVAi1, AIVACUR, AIVAiCUR, lblmoneda.Text, CDbl(lblvtasaCambioX.Text), 0, 0, lafec.Text, ldateafec.Text, CDbl(lbligtf.Text)) = True Then
                    Return True
                Else
                    Return False
                End If
            End If

        End If
    End Function
End Class
