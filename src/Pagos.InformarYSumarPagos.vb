' Lets the cashier apply payment methods against the amount due in lblfinal, and keeps every
' amount in label Text values on the form. Each payment button passes a numeric method code to
' InformarPago. In exact mode (rbexacto) the chosen method receives the whole amount due;
' otherwise the method's detail dialog is opened to record one part of a mixed payment. ClearPagos
' and ClearParametros reset the amounts, and the detail text kept in lbldet_* labels and Tags.
' SumaPagos recomputes the method name, the paid total in lblpagado and the change or shortfall
' after every change, and the TxtSearch and txtrifcaja handlers drive the customer lookup by RIF
' or membership.
Imports System.Data.Sql
Imports MySql.Data.MySqlClient
Imports Hotel.ModMain
Imports Hotel.ModEstilo
Imports Hotel.BuscarClientes

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    Private Sub btnsaldo_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles btnsaldo.Click
        ' IsNumeric guards the CDbl conversions, which would throw on text that is not a number; a
        ' zero credit balance leaves the click without any effect.
        If Not IsNumeric(lbltotalafavor.Text) Then Exit Sub
        If CDbl(lbltotalafavor.Text) = 0 Then Exit Sub
        InformarPago(6)
    End Sub
    ''' <summary>
    ''' Each button below passes its own code to InformarPago, matching the branches there: 10
    ''' mobile payment, 7 cheque, 8 other national, 9 tax retention, 11 special, 12 international.
    ''' </summary>
    Private Sub btnpmovil_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles btnpmovil.Click
        InformarPago(10)
    End Sub
    Private Sub btncheque_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles btncheque.Click
        InformarPago(7)
    End Sub

    Private Sub btnothers_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles btnothers.Click
        InformarPago(8)
    End Sub
    Private Sub btnrettax_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles btnrettax.Click
        InformarPago(9)
    End Sub

    Private Sub btnespecial_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles btnespecial.Click
        InformarPago(11)
    End Sub
    Private Sub btninternacional_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles btninternacional.Click
        InformarPago(12)
    End Sub
    ''' <summary>
    ''' Each payment button turns maroon while it has focus and back to black in its LostFocus
    ''' handler, so the cashier can see which button Enter will press.
    ''' </summary>
    Private Sub btncash_GotFocus(sender As Object, e As EventArgs) Handles btncash.GotFocus
        btncash.ForeColor = Color.Maroon

    End Sub
    Private Sub btndebit_GotFocus(sender As Object, e As EventArgs) Handles btndebit.GotFocus
        btndebit.ForeColor = Color.Maroon

    End Sub
    Private Sub btnvisa_GotFocus(sender As Object, e As EventArgs) Handles btnvisa.GotFocus
        btnvisa.ForeColor = Color.Maroon
    End Sub
    Private Sub btnsaldo_GotFocus(sender As Object, e As EventArgs) Handles btnsaldo.GotFocus
        btnsaldo.ForeColor = Color.Maroon
    End Sub

    Private Sub btncheque_GotFocus(sender As Object, e As EventArgs) Handles btncheque.GotFocus
        btncheque.ForeColor = Color.Maroon

    End Sub

    Private Sub btnothers_GotFocus(sender As Object, e As EventArgs) Handles btnothers.GotFocus
        btnothers.ForeColor = Color.Maroon
    End Sub

    Private Sub btnrettax_GotFocus(sender As Object, e As EventArgs) Handles btnrettax.GotFocus
        btnrettax.ForeColor = Color.Maroon
    End Sub

    Private Sub btnespecial_GotFocus(sender As Object, e As EventArgs) Handles btnespecial.GotFocus
        btnespecial.ForeColor = Color.Maroon
    End Sub
    Private Sub btnpmovil_GotFocus(sender As Object, e As EventArgs) Handles btnpmovil.GotFocus
        btnpmovil.ForeColor = Color.Maroon
    End Sub
    Private Sub btninternacional_GotFocus(sender As Object, e As EventArgs) Handles btninternacional.GotFocus
        btninternacional.ForeColor = Color.Maroon
    End Sub
    ''' <summary>
    ''' Restores the black colour replaced in the matching GotFocus handler.
    ''' </summary>
    Private Sub btncash_LostFocus(sender As Object, e As EventArgs) Handles btncash.LostFocus
        btncash.ForeColor = Color.Black

    End Sub
    Private Sub btndebit_LostFocus(sender As Object, e As EventArgs) Handles btndebit.LostFocus
        btndebit.ForeColor = Color.Black

    End Sub
    Private Sub btnvisa_LostFocus(sender As Object, e As EventArgs) Handles btnvisa.LostFocus
        btnvisa.ForeColor = Color.Black
    End Sub
    Private Sub btnsaldo_LostFocus(sender As Object, e As EventArgs) Handles btnsaldo.LostFocus
        btnsaldo.ForeColor = Color.Black
    End Sub

    Private Sub btncheque_LostFocus(sender As Object, e As EventArgs) Handles btncheque.LostFocus
        btncheque.ForeColor = Color.Black

    End Sub

    Private Sub btnothers_LostFocus(sender As Object, e As EventArgs) Handles btnothers.LostFocus
        btnothers.ForeColor = Color.Black
    End Sub

    Private Sub btnrettax_LostFocus(sender As Object, e As EventArgs) Handles btnrettax.LostFocus
        btnrettax.ForeColor = Color.Black
    End Sub

    Private Sub btnespecial_LostFocus(sender As Object, e As EventArgs) Handles btnespecial.LostFocus
        btnespecial.ForeColor = Color.Black
    End Sub
    Private Sub btnpmovil_LostFocus(sender As Object, e As EventArgs) Handles btnpmovil.LostFocus
        btnpmovil.ForeColor = Color.Black
    End Sub
    Private Sub btninternacional_LostFocus(sender As Object, e As EventArgs) Handles btninternacional.LostFocus
        btninternacional.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Applies one payment method by code ilo (0 cash, 1 debit, 2 credit, 6 credit balance, 7
    ''' cheque, 8 other national, 9 tax retention, 10 mobile, 11 special, 12 international),
    ''' re-totals, and records the code as the last payment.
    ''' </summary>
    Private Sub InformarPago(ByVal ilo As Short)
        'ilo=iconlistorder order 
        If rbexacto.Checked Then
            ' LblUltimoPago.Tag holds the code applied last, or 0 after ClearParametros. A
            ' different code wipes all amounts and details, so an exact payment never adds to an
            ' earlier one; pressing the same button again keeps the details already entered.
            ' Example: after cheque (7), pressing cash (0) clears everything and then puts the
            ' full lblfinal into cash.
            If LblUltimoPago.Tag <> ilo Then
                'si son iguales significa que ya una forma de pago ya esta 
                'aplicada y quiere volver a oprimirlo sin haber confirmado el pago
                ClearPagos()
                ClearParametros()
            End If

            ' SumaPagos refreshes lblpagado here because several branches below pass it to their
            ' dialog.
            CheckIGTF()
            SumaPagos()
            If ilo = 0 Then
                'SI ES EFECTIVO
                FuncionesEspecialesByCountry()
                ' Exact cash needs no dialog: the full amount due simply goes into the cash label.
                lblcash.Text = lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(1)
            ElseIf ilo = 1 Then 'DEBITO!!
                FuncionesEspecialesByCountry()

                lbltdebit.Text = lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(2)
                ' The card dialog is primed before ShowDialog. The first argument is 0 for debit
                ' and 1 for credit, and the third is 1 in exact mode against 0 in the mixed
                ' branch.
                Tpay_CardsAll.SerieAccionesLocales(0, 0, 1, Me.lblfinal.Text, Me.lblpagado.Text, lbldet_tdebit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 2 Then 'CREDITO

                FuncionesEspecialesByCountry()

                lbltcredit.Text = lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(3)
                Tpay_CardsAll.SerieAccionesLocales(1, 0, 1, Me.lblfinal.Text,
                Me.lblpagado.Text, lbldet_tcredit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 6 Then
                FuncionesEspecialesByCountry()
                'SALDO A FAVOR
                If CDbl(lbltotalafavor.Text) >= CDbl(lblfinal.Text) Then
                    If CDbl(lblafavorA.Text) >= CDbl(lblfinal.Text) Then
                        lblafav1.Text = lblfinal.Text
                    Else
                        SaldoaFavAll.GetInfoPaid(ilo, 0, False, "", CDbl(lblafavorA.Text), CDbl(lblafavorB.Text), CDbl(lblafavorC.Text), DevMedioPagoSTR(7))
                        SaldoaFavAll.ShowDialog()

                    End If
                    lblpgo.Text = DevMedioPagoSTR(7)
                Else
                    MsgBox("¡No hay suficiente saldo a Favor para cubrir todo el pago!", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al total en " + Mone.ToString)
                End If

            ElseIf ilo = 7 Then
                FuncionesEspecialesByCountry()
                'CHEQUE
                lblcheque.Text = lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(6)
                ' In the cheque dialog call, the second argument is 1 in exact mode and 0 in the
                ' mixed branch.
                tpay_cheque.SerieAccionesLocales(0, 1,
                    Me.lblfinal.Text,
                          Me.lblpagado.Text, lbldet_cheques.Text)
                tpay_cheque.ShowDialog()

            ElseIf ilo = 8 Then
                FuncionesEspecialesByCountry()
                'OTROS
                lblpgo.Text = DevMedioPagoSTR(4)
                lblotros.Text = lblfinal.Text
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 0, 1, Me.lblfinal.Text,
                    Me.lblpagado.Text, 0, lbldet_otrnacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                tpay_others.ShowDialog()
            ElseIf ilo = 9 Then
                FuncionesEspecialesByCountry()
                'RETENCION DE IMPUESTOS
                lblpgo.Text = DevMedioPagoSTR(8)
                ' Tax retention has no dialog in exact mode; its label just takes the full amount.
                lblreteniva.Text = lblfinal.Text
            ElseIf ilo = 10 Then
                FuncionesEspecialesByCountry()
                'PAG MOVIL
                lblpmovil.Text = lblfinal.Text
                lblpgo.Text = DevMedioPagoSTR(9)
                Tpay_pmovil.SerieAccionesLocales(0, 1, lblfinal.Text, lblpagado.Text, lbldet_pmovil.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_pmovil.ShowDialog()
            ElseIf ilo = 11 Then
                'ESPECIAL
                FuncionesEspecialesByCountry()

                lblpgo.Text = DevMedioPagoSTR(5)
                lblespecial.Text = lblfinal.Text
                ' Special and international run CheckIGTF again before their dialog and SumaPagos
                ' after it, so the amounts entered in the dialog are totalled before the common
                ' steps at the end.
                CheckIGTF()
                Me.tpay_moneydif.SerieAcciLocalDepTrans(0, 1, Me.lblfinal.Text,
                          Me.lblpagado.Text, lbldet_especial.Text, 0)
                Me.tpay_moneydif.ShowDialog()
                SumaPagos()
            ElseIf ilo = 12 Then
                'INTERNACIONAL
                FuncionesEspecialesByCountry()

                lblpgo.Text = DevMedioPagoSTR(12)
                lblinternacional.Text = lblfinal.Text
                CheckIGTF()

                ' tpay_others serves both national and international transfers: the second
                ' argument is 1 here and 0 in the code 8 branch.
                Me.tpay_others.SerieAcciLocalDepTrans(Me.Name, 1, 1, Me.lblfinal.Text,
                          Me.lblpagado.Text, 0, lbldet_internacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Me.tpay_others.ShowDialog()
                SumaPagos()
            End If
        Else
            ' Mixed mode overwrites no amount. Each branch opens the method's dialog, and several
            ' pass the amount already on that method's label. The mixed name set here is later
            ' replaced by SumaPagos from the labels that are non-zero.
            lblpgo.Text = DevMedioPagoSTR(10) 'Pago Mixto
            If ilo = 0 Then
                checkpaid.GetInfoPaid(ilo, 0, False, "", CDbl(lblcash.Text), DevMedioPagoSTR(1), 0)
                checkpaid.ShowDialog()
            ElseIf ilo = 1 Then 'DEBITO!!


                Tpay_CardsAll.SerieAccionesLocales(0, 0, 0, Me.lblfinal.Text,
                       Me.lblpagado.Text, lbldet_tdebit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 2 Then 'CREDITO


                Tpay_CardsAll.SerieAccionesLocales(1, 0, 0, Me.lblfinal.Text,
                    Me.lblpagado.Text, lbldet_tcredit.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_CardsAll.ShowDialog()
            ElseIf ilo = 6 Then
                'SALDO A FAVOR
                SaldoaFavAll.GetInfoPaid(ilo, 0, False, "", CDbl(lblafavorA.Text), CDbl(lblafavorB.Text), CDbl(lblafavorC.Text), DevMedioPagoSTR(7))
                SaldoaFavAll.ShowDialog()
            ElseIf ilo = 7 Then
                'CHEQUE
                lblpgo.Text = DevMedioPagoSTR(6)
                tpay_cheque.SerieAccionesLocales(0, 0,
                    Me.lblfinal.Text,
                          Me.lblpagado.Text, lbldet_cheques.Text)
                tpay_cheque.ShowDialog()

            ElseIf ilo = 8 Then
                'OTROS
                lblpgo.Text = DevMedioPagoSTR(4)
                tpay_others.SerieAcciLocalDepTrans(Me.Name, 0, 0, Me.lblfinal.Text,
                    Me.lblpagado.Text, CDbl(lblotros.Text), lbldet_otrnacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                tpay_others.ShowDialog()

            ElseIf ilo = 9 Then
                'RETENCION DE IMPUESTOS
                checkpaid.GetInfoPaid(ilo, 0, False, lblreteniva.Tag, CDbl(lblreteniva.Text), DevMedioPagoSTR(8), 0)
                ' The retention dialog was given lblreteniva.Tag, which ClearParametros resets,
                ' together with the current retention amount.
                checkpaid.ShowDialog()
            ElseIf ilo = 10 Then
                'PAG MOVIL
                Tpay_pmovil.SerieAccionesLocales(0, 0, lblfinal.Text, lblpagado.Text, lbldet_pmovil.Text, 0, SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Tpay_pmovil.ShowDialog()
            ElseIf ilo = 11 Then
                'ESPECIAL
                lblpgo.Text = DevMedioPagoSTR(5)
                Me.tpay_moneydif.SerieAcciLocalDepTrans(0, 0, Me.lblfinal.Text,
                          Me.lblpagado.Text, lbldet_especial.Text, 0)
                Me.tpay_moneydif.ShowDialog()
                CheckIGTF()
                SumaPagos()



            ElseIf ilo = 12 Then

                'INTERNACIONAL
                lblpgo.Text = DevMedioPagoSTR(12)
                Me.tpay_others.SerieAcciLocalDepTrans(Me.Name, 1, 0, Me.lblfinal.Text,
                          Me.lblpagado.Text, CDbl(lblinternacional.Text), lbldet_internacional.Text, "", SienlaceVpos, DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString))
                Me.tpay_others.ShowDialog()
                CheckIGTF()
                SumaPagos()
            End If
        End If
        ' These are set after every branch, so pressing the same button again skips the reset at
        ' the top.
        LblUltimoPago.Text = "Pago: " + lblpgo.Text
        LblUltimoPago.Tag = ilo
        ' CheckIGTF sits between two SumaPagos calls, so the paid total and change left on screen
        ' are computed after it runs.
        SumaPagos()
        CheckIGTF()
        SumaPagos()
        ' While an amount is still missing, focus stays on the payment buttons.
        If CDbl(lblpagado.Text) >= CDbl(lblfinal.Text) Then
            TxtSearch.Focus()
        End If
        'Saltarnos al text y oprimir ENTER 
    End Sub

    ''' <summary>
    ''' Zeroes every payment amount and sub-amount using decTot decimals, except lblpm0–2, which get
    ''' a bare 0. It also unchecks the IGTF box and reloads the amount due.
    ''' </summary>
    Sub ClearPagos()
        lblcash.Text = My_Formati(0, decTot, 1)
        lbltdebit.Text = My_Formati(0, decTot, 1)
        lbltdebit0.Text = My_Formati(0, decTot, 1)
        lbltdebit1.Text = My_Formati(0, decTot, 1)
        lbltdebit2.Text = My_Formati(0, decTot, 1)

        lbltcredit.Text = My_Formati(0, decTot, 1)
        lbltcredit0.Text = My_Formati(0, decTot, 1)
        lbltcredit1.Text = My_Formati(0, decTot, 1)
        lbltcredit2.Text = My_Formati(0, decTot, 1)
        lblutilizado.Text = My_Formati(0, decTot, 1)
        lblafav1.Text = My_Formati(0, decTot, 1)
        lblafav2.Text = My_Formati(0, decTot, 1)
        lblafav3.Text = My_Formati(0, decTot, 1)


        lblpmovil.Text = My_Formati(0, decTot, 1)
        lblpm1.Text = 0
        lblpm0.Text = 0
        lblpm2.Text = 0


        lblcheque.Text = My_Formati(0, decTot, 1)

        lblotros.Text = My_Formati(0, decTot, 1)
        lblinternacional.Text = My_Formati(0, decTot, 1)

        lblotro1.Text = My_Formati(0, decTot, 1)
        lblotro2.Text = My_Formati(0, decTot, 1)
        lblreteniva.Text = My_Formati(0, decTot, 1)
        lblespecial.Text = My_Formati(0, decTot, 1)
        lblespecial1.Text = My_Formati(0, decTot, 1)

        lblespecial2.Text = My_Formati(0, decTot, 1)


        lblpagado.Text = My_Formati(0, decTot, 1)
        lblcambio.Text = My_Formati(0, decTot, 1)
        lblcaligtf.Text = My_Formati(0, decTot, 1)
        lbltotigtf.Text = My_Formati(0, decTot, 1)
        chkcalcularigt.CheckState = CheckState.Unchecked
        ' lblllamada selects the source of the amount due: 1 reads AdminProceso.lblpvptotal, any
        ' other value copies ventas.lbltotalVenta.
        If Val(lblllamada.Text) = 1 Then
            lblfinal.Text = My_Formati(CDbl(AdminProceso.lblpvptotal.Text), decTot, 1)
        Else
            lblfinal.Text = ventas.lbltotalVenta.Text
        End If
        InformaCambioOtrasMonedas()
    End Sub
    ''' <summary>
    ''' Clears the detail text from the payment dialogs and the per-method Tags. It also resets
    ''' LblUltimoPago to code 0, so a following cash press (code 0) does not trigger the reset in
    ''' InformarPago.
    ''' </summary>
    Sub ClearParametros()
        lbldet_tdebit.Text = ""
        lbldet_tcredit.Text = ""
        lbldet_especial.Text = ""
        lbldet_otrnacional.Text = ""
        lbldet_internacional.Text = ""
        lbldet_cheques.Text = ""
        lbldet_pmovil.Text = ""
        lbltdebit.Tag = ""
        lbltcredit.Tag = ""
        lblespecial.Tag = ""
        lblotros.Tag = ""
        lblinternacional.Tag = ""
        lblcheque.Tag = ""
        lblpmovil.Tag = ""
        lblreteniva.Tag = ""
        LblUltimoPago.Text = "Sin pago seleccionado"
        LblUltimoPago.Tag = 0
    End Sub

    ''' <summary>
    ''' Starts from a grey method label and the error icon, then derives the method name and the
    ''' paid total from the amount labels alone.
    ''' </summary>
    Sub SumaPagos()
        'SIEMPRE DEBES USAR ESTO PARA CALCULAR 
        lblpgo.BackColor = Color.Gray
        Dim inlo As Integer = 0
        pict1.Image = My.Resources._error
        SumaSaldosafav()
        ' Only a 'Venta de Contado' sale takes payments. Each non-zero amount adds one to inlo and
        ' overwrites lblpgo, so one method leaves its own name, none gives code 20 on red, and two
        ' or more give the mixed name. Example: cash 60 and debit 50 give inlo 2, so mixed.
        If lbltipodevenTa.Text = "Venta de Contado" Then


            If CDbl(lblcash.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(1)
                inlo = inlo + 1
            End If
            If CDbl(lbltdebit.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(2)
                inlo = inlo + 1
            End If
            If CDbl(lbltcredit.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(3)
                inlo = inlo + 1
            End If
            If CDbl(lblotros.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(4) 'Otro Nacional
                inlo = inlo + 1
            End If
            If CDbl(lblinternacional.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(12) 'Internacional
                inlo = inlo + 1
            End If
            If CDbl(lblespecial.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(5) 'Especial
                inlo = inlo + 1
            End If
            If CDbl(lblcheque.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(6) 'Cheque
                inlo = inlo + 1
            End If
            If CDbl(lblutilizado.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(7) 'Saldos a Favor
                inlo = inlo + 1
            End If
            If CDbl(lblpmovil.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(9) 'Pago Movil
                inlo = inlo + 1
            End If
            ' lblpayprev is counted and named like a used credit balance, with code 7.
            If CDbl(lblpayprev.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(7)
                inlo = inlo + 1
            End If
            If CDbl(lblreteniva.Text) > 0 Then
                lblpgo.Text = DevMedioPagoSTR(8) 'Retencion de Impuestos
                inlo = inlo + 1
            End If

            If inlo = 0 Then
                'SI ES CERO 
                lblpgo.Text = DevMedioPagoSTR(20)
                lblpgo.BackColor = Color.Red
            ElseIf inlo > 1 Then
                'Pago Mixto
                lblpgo.Text = DevMedioPagoSTR(10)
            End If
        Else

            'SI NO ES DE CONTADO 
            ClearPagos()
            ' Any other sale type wipes all payments and sets method code 0. ClearPagos does not
            ' call SumaPagos, so this does not loop.
            lblpgo.Text = DevMedioPagoSTR(0)
            pict1.Image = My.Resources.accept
        End If
        ' The Tag keeps the numeric code matching the final method name.
        lblpgo.Tag = DevMedioPagpINT(lblpgo.Text)
        ' Eleven method totals are added. Sub-amount labels such as lblafav1 or lbltdebit0 are not
        ' in the sum; the balance part enters through lblutilizado.
        Dim Suma As Double = CDbl(lblcash.Text) + CDbl(lbltdebit.Text) + CDbl(lbltcredit.Text) +
            CDbl(lblutilizado.Text) + CDbl(lblpayprev.Text) + CDbl(lblcheque.Text) + CDbl(lblotros.Text) +
            CDbl(lblreteniva.Text) + CDbl(lblespecial.Text) + CDbl(lblpmovil.Text) + CDbl(lblinternacional.Text)
        lblpagado.Text = My_Formati(Suma, decTot, 1)

        ' Paid minus due. Example: due 100 and paid 60 gives -40, shown below as 'Falta' 40 on
        ' red; paid 110 gives 'Cambio' 10 on green; an exact match gives 'Sin Cambio'.
        lblcambio.Text = My_Formati(CDbl(lblpagado.Text) - CDbl(lblfinal.Text), decTot, 1)

        If CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Then
            lbldetcambio.Text = "Falta " + Mone.ToString
            lblcambio.Text = My_Formati(System.Math.Abs(CDbl(lblcambio.Text)), decTot, 1)

            lblcambio.BackColor = Color.Red
            lblcambio.ForeColor = Color.White
            pict1.Image = My.Resources._error
        ElseIf CDbl(lblpagado.Text) > CDbl(lblfinal.Text) Then
            lbldetcambio.Text = "Cambio " + Mone.ToString
            pict1.Image = My.Resources.accept
            lblcambio.BackColor = Color.Green
            lblcambio.ForeColor = Color.White
        Else

            lbldetcambio.Text = "Sin Cambio " + Mone.ToString
            pict1.Image = My.Resources.accept
            lblcambio.BackColor = Color.Gainsboro
            lblcambio.ForeColor = Color.Maroon
        End If
        ValidarImagesdescRecIgtf()
        InformaCambioOtrasMonedas()
    End Sub
    ''' <summary>
    ''' All four icons are cleared first, so an icon shows only while its discount, surcharge, IGTF
    ''' or tip amount is above zero.
    ''' </summary>
    Sub ValidarImagesdescRecIgtf()
        pidcto.Image = Nothing
        pirecargo.Image = Nothing
        piigtf.Image = Nothing
        pbpicpropina.Image = Nothing
        If CDbl(lbldesc1.Text) > 0 Then pidcto.Image = My.Resources.accept
        If CDbl(lblrecar.Text) > 0 Then pirecargo.Image = My.Resources.accept
        If CDbl(lbltotigtf.Text) > 0 Then piigtf.Image = My.Resources.accept
        If CDbl(LblPropinaMain.Text) > 0 Then pbpicpropina.Image = My.Resources.accept

    End Sub
    Private Sub chkcalcularigt_CheckedChanged(sender As Object, e As EventArgs) Handles chkcalcularigt.CheckedChanged
        ' CheckIGTF reruns only when the box has focus, so a change made from code, such as the
        ' uncheck in ClearPagos, normally does not trigger it.
        If chkcalcularigt.Focused Then CheckIGTF()
    End Sub


    Private Sub Txtrifcaja_KeyPress(ByVal sender As Object,
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifcaja.KeyPress
        Select Case e.KeyChar
            ' Allowed keys are digits, backspace, Enter, hyphen, A-Z and lowercase a-z. Anything
            ' else falls to Case Else.
            Case "0" To "9", vbBack, vbCr, "-"

            Case "a" To "z", "A" To "Z"

            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves to the name box while it is empty, else to Button1.
        If e.KeyChar = vbCr Then
            If txtnombrecaja.Text = "" Then
                txtnombrecaja.Focus()
            Else
                Button1.Focus()
            End If
        End If
    End Sub

    Private Sub TxtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearch.KeyPress
        If e.KeyChar = vbCr Then
            If TxtSearch.Text = "" Then
                lblinforma.Text = ""
                LimpiarDatosClientes()
                Exit Sub
            End If

            ' sinn picks the lookup key for BuscarClienteAqui: 2 when LblPordonde reads 'Por
            ' Membresía', 1 otherwise.
            Dim sinn As Short = 1
            If LblPordonde.Text = "Por Membresía" Then sinn = 2
            ' Only the first 10 characters of the search are echoed in the status text.
            lblinforma.Text = "Buscando (" + Microsoft.VisualBasic.Left(TxtSearch.Text, 10) + " ...)"
            If BuscarClienteAqui(TxtSearch.Text, sinn) Then
                'BuscarClienteAqui (Buscardonde - si es 0= No es aqui 1=Es aqui)
                Button1.Focus()
                TxtSearch.Clear()
            Else
                ' When nothing is found, a sinn 1 search copies the typed value into txtrifcaja
                ' and moves to the name box; a membership search only focuses txtrifcaja.
                If sinn = 1 Then
                    txtrifcaja.Text = TxtSearch.Text
                    txtnombrecaja.Focus()
                Else
                    txtrifcaja.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each menu item passes its own choice, 0 or 1, to AjustarPOrdondeBusco.
    ''' </summary>
    Private Sub PorRIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorRIFToolStripMenuItem.Click
        AjustarPOrdondeBusco(0)
    End Sub

    Private Sub PorMembresíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorMembresíaToolStripMenuItem.Click
        AjustarPOrdondeBusco(1)
    End Sub
    ''' <summary>
    ''' The transfer and foreign-currency dialogs, which this screen calls as its own members.
    ''' </summary>
    Friend ReadOnly Property tpay_others As Global.Hotel.tpay_others
        Get
            ' My.Forms returns the project's default instance, created on first use and again
            ' after disposal, so settings applied before ShowDialog reach the window that is
            ' shown.
            Return My.Forms.tpay_others
        End Get
    End Property
    ''' <summary>
    ''' Same default-instance pattern, for the dialog used by code 11.
    ''' </summary>
    Friend ReadOnly Property tpay_moneydif As Global.Hotel.tpay_moneydif
        Get
            Return My.Forms.tpay_moneydif
        End Get
    End Property
End Class
