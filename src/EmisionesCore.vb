' Form for reviewing an issued sales document and turning it into a credit note or an annulment.
' On load it sets up the two line grids, resolves the customer and decides which actions stay
' enabled, locking the form once the returned quantity equals the sold quantity or lblcheckpos
' already holds 1. AutosumaNotaCredito recomputes every total label from the rows in Db2, so the
' return grid is the single source for the totals shown. The apply button checks the day,
' operators and legal state, then asks for a reason in TextoGeneral before running NCREDITOLegal
' or AnulacionesLocales. The refund-payment grid DbPagos must be empty before the form may close,
' which is why the annulment path clears it before calling Close.
Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de código


    ''' <summary>
    ''' Rebuilds all credit-note totals from Db2. Each row's amount (column 3 price times column 0
    ''' quantity) goes into one of five tax buckets chosen by matching column 5 against
    ''' DevTaxNameSTR(1..4), with anything else in the fifth, exempt bucket. Then the global
    ''' discount percentage comes off each bucket and tax is charged on buckets 1 to 3. For example,
    ''' quantity 2 at 50 under rate 1 with Iva1 = 16 and a 10% discount gives Ta1 = 100, a discount
    ''' of 10, Ta1 = 90, Aiva1 = 14.4, a subtotal of 100 and a total of 104.4.
    ''' </summary>
    Sub AutosumaNotaCredito()
        Dim DesProducto As Integer

        Dim Aiva1 As Double = 0
        Dim Aiva2 As Double = 0
        Dim Aiva3 As Double = 0
        Dim totart As Double = 0
        Dim CostoValor As Double = 0
        Dim NetoCostos As Double = 0

        Dim Ta1 As Double = 0
        Dim Ta2 As Double = 0
        Dim Ta3 As Double = 0
        Dim Ta4 As Double = 0
        Dim Ta5 As Double = 0
        Dim Ta1T As Double = 0
        Dim Ta2T As Double = 0
        Dim Ta3T As Double = 0
        Dim Ta4T As Double = 0
        Dim Ta5T As Double = 0

        Dim Ei1 As Double = 0
        Dim Ei2 As Double = 0
        Dim Ei3 As Double = 0
        Dim Ei4 As Double = 0
        Dim Ei5 As Double = 0
        Dim Ei1T As Double = 0
        Dim Ei2T As Double = 0
        Dim Ei3T As Double = 0
        Dim Ei4T As Double = 0
        Dim Ei5T As Double = 0

        ' Non-numeric cells in the price, quantity and cost columns count as 0, so a blank row
        ' adds nothing to the amounts.
        For r As Short = 0 To Db2.Rows.Count - 1

            Dim qtyi As Double = 0
            Dim DTO As Double = 0
            Dim descuentoH As Double = 0
            Dim CantidadR As Double = 0
            Dim itbisIncluido As Boolean = False
            If IsNumeric(Db2.Item(3, r).Value) = True Then
                qtyi = Db2.Item(3, r).Value

            End If

            If IsNumeric(Db2.Item(0, r).Value) = True Then
                CantidadR = Db2.Item(0, r).Value

            End If
            descuentoH = My_Formati(qtyi * DTO / 100, decTot, 0)

            ' Rounding with My_Formati after each step keeps the bucket sums equal to the sum of
            ' the rounded line amounts shown to the user.
            qtyi = My_Formati(qtyi - descuentoH, decTot, 0)
            qtyi = My_Formati(qtyi * CantidadR, decTot, 0)

            ' Column 4 minus the recomputed line amount is summed as the product-level difference
            ' shown in lbldesprotot1; column 4 is converted with CDbl, so unlike the other columns
            ' it must hold a number.
            NetoCostos += My_Formati(CDbl(Db2.Item(4, r).Value) - qtyi, decTot, 0)
            ' A tax name that matches none of the four configured names falls into bucket 5, which
            ' is displayed as exempt in lblaex.
            Select Case Db2.Item(5, r).Value
                Case DevTaxNameSTR(1)
                    If itbisIncluido = True Then
                        Ta1T += qtyi
                    Else
                        Ta1 += qtyi

                    End If

                Case DevTaxNameSTR(2)
                    If itbisIncluido = True Then
                        Ta2T += qtyi
                    Else
                        Ta2 += qtyi

                    End If
                Case DevTaxNameSTR(3)
                    If itbisIncluido = True Then
                        Ta3T += qtyi
                    Else
                        Ta3 += qtyi

                    End If
                Case DevTaxNameSTR(4)
                    If itbisIncluido = True Then
                        Ta4T += qtyi
                    Else
                        Ta4 += qtyi

                    End If

                Case Else
                    If itbisIncluido = True Then
                        Ta5T += qtyi
                    Else
                        Ta5 += qtyi

                    End If

            End Select

            ' totart counts units, not rows, so two rows of 3 units each give 6.
            totart += CantidadR

            Dim CostoR As Double = 0
            If IsNumeric(Db2.Item(9, r).Value) = True Then
                CostoR = Db2.Item(9, r).Value

            End If

            ' Cost is quantity times the unit cost in column 9, independent of price and
            ' discounts.
            CostoValor += (CostoR * CantidadR)

        Next
        Dim Aivaporcent As Double = 0
        Dim Porcosto2 As Double = 0

        ' Non-contributors keep whatever lbliva already showed; only contributors get the first
        ' rate written there.
        If IsContribuyente = True Then lbliva.Text = Iva1 & " %"
        If IsNumeric(Me.lblPorcenDescGlogalNCD.Text) Then
            Aivaporcent = CDbl(Me.lblPorcenDescGlogalNCD.Text)

        End If

        If IsNumeric(Me.LblPorser.Text) Then
            Porcosto2 = CDbl(Me.LblPorser.Text)

        End If

        ' The global discount is applied per bucket rather than on the grand total, so tax is
        ' computed on the already discounted base.
        Ei1 = Ta1 * Aivaporcent / 100
        Ei2 = Ta2 * Aivaporcent / 100
        Ei3 = Ta3 * Aivaporcent / 100
        Ei4 = Ta4 * Aivaporcent / 100
        Ei5 = Ta5 * Aivaporcent / 100
        Ei1T = Ta1T * Aivaporcent / 100
        Ei2T = Ta2T * Aivaporcent / 100
        Ei3T = Ta3T * Aivaporcent / 100
        Ei4T = Ta4T * Aivaporcent / 100
        Ei5T = Ta5T * Aivaporcent / 100
        Ta1 = My_Formati(Ta1 - Ei1, decTot, 0)
        Ta2 = My_Formati(Ta2 - Ei2, decTot, 0)
        Ta3 = My_Formati(Ta3 - Ei3, decTot, 0)
        Ta4 = My_Formati(Ta4 - Ei4, decTot, 0)
        Ta5 = My_Formati(Ta5 - Ei5, decTot, 0)
        Ta1T = My_Formati(Ta1T - Ei1T, decTot, 0)
        Ta2T = My_Formati(Ta2T - Ei2T, decTot, 0)
        Ta3T = My_Formati(Ta3T - Ei3T, decTot, 0)
        Ta4T = My_Formati(Ta4T - Ei4T, decTot, 0)
        Ta5T = My_Formati(Ta5T - Ei5T, decTot, 0)

        ' ValDES and ValDESt keep the discount amounts so the subtotal can be shown before the
        ' discount while the total uses the net buckets.
        Dim ValDES As Double = Ei1 + Ei2 + Ei3 + Ei4 + Ei5
        Dim ValDESt As Double = Ei1T + Ei2T + Ei3T + Ei4T + Ei5T

        ' Turns a percentage rate into a fraction by text. Iva1 = 16 formats as "16.00" (or
        ' "16,00" with a comma separator), giving "0.1600" once both separators are removed, and
        ' Val reads 0.16. Rate 8 becomes "08.00" and 0.08. This holds only for rates below 100, since "00.00"
        ' widens to three integer digits at 100.
        Aiva1 = My_Formati(Ta1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot, 0)

        ' Bucket 4 gets no tax amount here; only buckets 1 to 3 are paired with Iva1, Iva2 and
        ' Iva3.
        Aiva2 = My_Formati(Ta2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot, 0)

        Aiva3 = My_Formati(Ta3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot, 0)


        Dim Eiva1 As Double = My_Formati(Ta1T * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot, 0)

        Dim Eiva2 As Double = My_Formati(Ta2T * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot, 0)

        Dim Eiva3 As Double = My_Formati(Ta3T * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot, 0)

        Dim TotalVenta As Double = Ta1 + Ta2 + Ta3 + Ta4 + Ta5
        Dim TotalVentasinIva As Double = Ta1T + Ta2T + Ta3T + Ta4T + Ta5T

        Dim TotaliVA As Double = Aiva1 + Aiva2 + Aiva3
        Dim TotaliVAT As Double = Eiva1 + Eiva2 + Eiva3
        Dim Txt_iva As String = "Exento"

        ' The tax caption shows one rate only when exactly one of the three tax amounts is
        ' non-zero; two or more give "Var. %", none gives an empty caption, and non-contributors
        ' always see "Exento".
        If IsContribuyente = True Then
            If Aiva1 = 0 And Aiva2 = 0 And Aiva3 = 0 Then
                Txt_iva = ""
            Else
                If Aiva1 > 0 And Aiva2 = 0 And Aiva3 = 0 Then
                    Txt_iva = Format(Iva1, "00") & " %"
                Else

                    If Aiva2 > 0 And Aiva1 = 0 And Aiva3 = 0 Then
                        Txt_iva = Format(Iva2, "00") & " %"
                    Else

                        If Aiva3 > 0 And Aiva1 = 0 And Aiva2 = 0 Then
                            Txt_iva = Format(Iva3, "00") & " %"
                        Else
                            Txt_iva = "Var. %"
                        End If
                    End If
                End If
            End If
        End If

        ' Discount total covers both families of buckets, the plain ones and the T ones.
        lbldesc1.Text = My_Formati(ValDES + ValDESt, decTot, 1)


        lbldespro1.Text = DesProducto

        lbldesprotot1.Text = My_Formati(NetoCostos, decTot, 1)


        ' The third My_Formati argument is 0 where the result feeds further arithmetic and 1 where
        ' it is written to a label.
        lbla1.Text = My_Formati(Ta1, decTot, 1)
        lbla2.Text = My_Formati(Ta2, decTot, 1)
        lbla3.Text = My_Formati(Ta3, decTot, 1)
        lbla4.Text = My_Formati(Ta4, decTot, 1)
        lblaex.Text = My_Formati(Ta5, decTot, 1)

        lble1.Text = My_Formati(Aiva1, decTot, 1)

        lble2.Text = My_Formati(Aiva2, decTot, 1)

        lble3.Text = My_Formati(Aiva3, decTot, 1)


        lbla1T.Text = My_Formati(Ta1T, decTot, 1)
        lbla2T.Text = My_Formati(Ta2T, decTot, 1)
        lbla3T.Text = My_Formati(Ta3T, decTot, 1)
        lbla4T.Text = My_Formati(Ta4T, decTot, 1)
        lblaexT.Text = My_Formati(Ta5T, decTot, 1)

        lblE1T.Text = My_Formati(Eiva1, decTot, 1)

        lblE2T.Text = My_Formati(Eiva2, decTot, 1)


        lblE3T.Text = My_Formati(Eiva3, decTot, 1)
        Llabel81.Text = Txt_iva


        LblCostos.Text = My_Formati(CostoValor, decTot, 1)

        ' Adding the discounts back makes this the pre-discount subtotal; with the example above
        ' it shows 100 while the net base is 90.
        LblSubTotalNCD.Text = My_Formati(TotalVenta + TotalVentasinIva + ValDES + ValDESt, decTot, 1)

        Label86.Text = My_Formati(TotaliVA + TotaliVAT, decTot, 1)

        ' This label only totals the T buckets and their tax.
        lblTotalNotaThirds.Text = My_Formati(TotalVentasinIva + TotaliVAT, decTot, 1)


        Dim VServ1 As Double = 0
        ' The service charge is a percentage of the pre-discount subtotal read back from the label
        ' just written, so it must be computed after LblSubTotalNCD is set; a percentage of 0 or
        ' below leaves it at 0.
        If Porcosto2 > 0 Then
            ' Writing the parsed value back normalizes the text shown in LblPorser.
            LblPorser.Text = Porcosto2
            VServ1 = LblSubTotalNCD.Text * Format(Porcosto2, "00.00") / 100

        End If

        lblserv1.Text = My_Formati(VServ1, decTot, 1)
        Dim igtfclc2 As Double = 0
        ' IGTF is added only when lbligtfpromedio holds a number; otherwise it contributes 0 to
        ' the total.
        If IsNumeric(Me.lbligtfpromedio.Text) = True Then
            igtfclc2 = DevCalculoTotalIGTF(Me.lbligtfpromedio.Text)
        End If

        ' The total uses the net (discounted) buckets plus tax, service and IGTF; discounts are
        ' not added back here, unlike the subtotal.
        Dim TOTCALX As Double = (TotalVenta + TotaliVA + TotalVentasinIva + TotaliVAT + VServ1) + igtfclc2
        LblTotalNota.Text = My_Formati(TOTCALX, decTot, 1)
        LblTotalNotaDiv.Text = Mone.ToString & " " & LblTotalNota.Text

        ' Unit totals are rounded to three decimals, so fractional quantities survive.
        lbltotalarticulos.Text = FormatearTotalesenCantidades(My_Formati(totart, 3, 0))

        ' The other-currency amount is derived from the final total text and the exchange rate
        ' label, so both must parse as numbers when PvpEnOtraMOneda is on.
        If PvpEnOtraMOneda = True Then lblotramone.Text = My_Formati(LTmonedaCH(CDbl(lblvtasaCambioX.Text), CDbl(LblTotalNota.Text), lblmoneda.Text), decTot, 0)


    End Sub
    ''' <summary>
    ''' Closing is refused while DbPagos still lists refund payments; otherwise the form is disposed
    ''' as it closes.
    ''' </summary>
    Private Sub Emisiones_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DbPagos.RowCount > 0 Then
            MsgBox("¡No puede cerrar mientras tenga pagos en proceso!", vbExclamation + vbOKOnly, "Salir del Programa")
            e.Cancel = True
            Exit Sub
        Else
            e.Cancel = False
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Sets captions, resolves the customer and enables or locks actions according to document
    ''' type, digital-invoice mode, fiscal-printer mode and how much has already been returned.
    ''' </summary>
    Private Sub Emisiones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ELocal_inicia(db1)
        ELocal_inicia(Db2)

        Me.LblPedidoE.Text = 0
        Me.lblfilla.Text = "Documento " & Me.ltipo.Text & " " & ldoc.Text
        Me.Label12.Text = IDpais.ToString
        Me.Label8.Text = "Total " & IVApais.ToString

        If Me.lblmoneda.Text = "" Then Me.lblmoneda.Text = Mone.ToString

        ' The control-number box is only unlocked when control numbers are required and no fiscal
        ' printer is used, matching the check in btnAplicar_Click.
        If exigecontrolN = True And Pfiscal = False Then Me.cmbcontrol.Enabled = True
        Dim cualidcliente As Short = 0
        Dim BuscarElCliente As String = Val(lblidcliente.Text)
        ' With no numeric customer id, the lookup switches to mode 1 and searches by the tax id in
        ' lblrif instead.
        If Val(Me.lblidcliente.Text) = 0 Then
            cualidcliente = 1
            BuscarElCliente = Me.lblrif.Text
        End If
        Dim nombretoupper As String = Me.lblcliente.Text.ToUpper
        Dim billname As Boolean = PagosClienteAqui(BuscarElCliente, cualidcliente)
        ' When the customer lookup fails, the legal-type, identification and contributor labels
        ' fall back to entry 0 of each Esther list.
        If billname = False Then
            Me.lbljuridica.Text = Esther.DevJuridicoSTR(0)
            Me.lblidentifica.Text = Esther.DevIdentificaSTR(0)
            Me.lblcontribuye.Text = Esther.DevContribuyeSTR(0)
        End If
        If nombretoupper = "ANULADO" Then Me.lblcliente.Text = "ANULADO"

        Dim byconting As Boolean = False
        ' Annulment starts disabled and is only set from byconting at the end, after every rule
        ' below has had its say.
        AnularDocumentoToolStripMenuItem.Enabled = False

        If UsingDigInvoice = True Then
            Me.tlstatus.Visible = True
            ' A contingency invoice under digital invoicing cannot be returned or adjusted, so its
            ' return controls and grid are locked.
            If Me.ltipo.Text = "FCT" And Me.lbluid.Text = "contingencia1" Then
                tlallncd.Enabled = False
                tlncadjust.Enabled = False
                db1.Enabled = False
            End If

        End If

        ' When every sold unit has been returned, the document is marked in lblcheckpos as fully
        ' processed, which the next check turns into read-only mode.
        If CDbl(Me.lbltotalarticulos1.Text) = CDbl(Me.lblqtydevuelto.Text) Then
            If Val(Me.lblcheckpos.Text) = 0 Then Me.lblcheckpos.Text = 1
        End If
        If Val(Me.lblcheckpos.Text) = 1 Then
            tlallncd.Enabled = False
            tlncadjust.Enabled = False
            db1.Enabled = False
            Me.lblfilla.Text = "Documento No Editable"
            Me.cmbcontrol.Enabled = False

            Me.Text = "Documento Solo Lectura - Con Nota de Crédito o Anulación Aplicada"
        End If

        ' A delivery note whose tag starts with the 19-character marker "DOCUMENTO PROCESADO" only
        ' shows that tag in the title; any other live delivery note can be invoiced and annulled.
        If Me.ltipo.Text = "NTE" And Me.lblcliente.Text.ToUpper <> "ANULADO" Then
            If Microsoft.VisualBasic.Left(Me.lbltel.Tag, 19) = "DOCUMENTO PROCESADO" Then
                Me.Text = Me.Text & (" " & Me.lbltel.Tag)
            Else
                Me.tlfacturar.Visible = True
                Me.tlsepara1.Visible = True
                byconting = True
            End If

        Else
            ' Other document types allow annulment unless digital invoicing and the fiscal printer
            ' are both in use.
            If (UsingDigInvoice = False) Or Pfiscal = False Then byconting = True
        End If

        Me.Location = New Point(3, 5)
        AnularDocumentoToolStripMenuItem.Enabled = byconting
        ' The IGTF labels are hidden unless MyCodeCountry is 862.
        If MyCodeCountry <> 862 Then
            LblShowIGTF.Visible = False
            Label43.Visible = False
        End If

        ' The payment-method view is only available for documents whose condition is "CONTADO".
        If Me.lcondicion.Text <> "CONTADO" Then TlSeePayWay.Enabled = False

        TodoFctToThrid()
        Me.TblTop.BackColor = MyColorDordaBex

        ConfiguraGridPagos(DbPagos)

    End Sub
    ''' <summary>
    ''' Runs the chosen action after the guards: the day must be open, Db2 must have rows, the
    ''' operator check and Legaliza must pass. The button caption decides between annulment and
    ''' credit note.
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", vbInformation, "Denegado el Acceso")
        Else
            If Me.Db2.Rows.Count = 0 Then
                MsgBox("¡No hay nada que devolver!", vbInformation, "Devoluciónes (Notas de Credito)")
            Else
                Main.UpdateHeres()
                If VerificarOperadoresEnTurno() = False Then Exit Sub
                If Legaliza() = False Then Exit Sub

                If Me.btnAplicar.Text = "Procesar Anulación" Then
                    TextoGeneral.IniciaParametros("Mensaje en Documento", "Motivo de la Anulación", "Escriba un concepto breve sobre la anulación", 0)
                    TextoGeneral.ShowDialog()
                    AnulacionesLocales()
                Else

                    ' Credit notes are only produced for documents of type "FCT"; other types fall
                    ' through without action.
                    If Me.ltipo.Text = "FCT" Then
                        If exigecontrolN = True And Pfiscal = False Then

                            ' An empty control number stops the process and returns focus to the
                            ' box so the user can enter one.
                            If Me.cmbcontrol.Text = "" Then
                                MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!" & vbNewLine & "Ejemplo: (00-000123)", vbExclamation + vbOKOnly, "Numero de control Preimpreso")
                                Me.cmbcontrol.Focus()
                                Exit Sub
                            Else
                                ' The trimmed control number is stored in NControlft before
                                ' checking, so NCREDITOLegal can read the value that passed
                                ' validation.
                                NControlft = Trim(Me.cmbcontrol.Text)
                                If CheckNroControlNoRepeat(NControlft.Trim) = True Then
                                    MsgBox("¡El Numero de Control " & NControlft & " ya fue utilizado, determine un numero de control correcto!", vbExclamation + vbOKOnly, "Validación delNumero de control Preimpreso")
                                    Me.cmbcontrol.Focus()
                                    Exit Sub
                                End If
                            End If

                        End If

                        ' The reason dialog is shown modally before NCREDITOLegal, so the reason
                        ' entered is available when the note is built.
                        TextoGeneral.IniciaParametros("Mensaje en Documento", "Motivo de la Devolución o Nota de Crédito", "Escriba un concepto sobre la Nota de Crédito", 0)
                        TextoGeneral.ShowDialog()
                        NCREDITOLegal()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Annuls the document only once refunds cover the total, then rebuilds the order lines, clears
    ''' the payment grid, removes linked payments and closes.
    ''' </summary>
    Private Sub AnulacionesLocales()
        ' If refunds received are less than the document total, the user is sent to the second tab
        ' to register refund payments and nothing is changed.
        If CDbl(Me.LblPagadoDev.Text) < CDbl(Me.LblTotalNota.Text) Then
            MsgBox("¡No se ha recibido el monto de devolución para este documento!", vbCritical, "Faltan los medios de devolución")
            Me.TabControl2.SelectTab(1)
        Else
            If AnularDocLocal(Val(Me.lblpedido.Text), Me.ltipo.Text, Me.ldoc.Text) = False Then
                MsgBox("¡Imposible  Anular este documento!", vbExclamation, "Cambios no realizados")
            Else
                ' The order lines are rewritten from db1 only when deleting the old ones
                ' succeeded, so a failed delete never leaves duplicates.
                Dim OkE As Boolean = BorrarProdEnPedido(Val(Me.lblpedido.Text), Me.ltipo.Text, Me.lfecha.Text)
                If OkE = True Then GuardaVenta_New(Me.db1, Val(Me.lblpedido.Text), Me.ltipo.Text, Me.lfecha.Text, CDbl(Me.lbldesc.Text), CDbl(Me.lbltasacambio1.Text))
                ' DbPagos is cleared before Me.Close, since Emisiones_FormClosing cancels the
                ' close while that grid has rows.
                Me.DbPagos.Rows.Clear()
                MsgBox("¡Anulado y Modificado Satisfactoriamente!", vbInformation, "Datos actualizados")

                ' Linked payments are removed by the order number in LblPedidoE and the payment
                ' type derived from the document type.
                Inst_Borrar_TodoslosPagosVinculadosPedido(Val(Me.LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(Me.ltipo.Text))
                Me.Close()
            End If
        End If

    End Sub

End Class
