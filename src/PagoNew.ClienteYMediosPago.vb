' Drives the customer and payment-method part of the order payment window. A customer is looked up
' from the search box, either by tax id or by membership, as one pipe-separated record whose
' fields fill the form's labels and set which controls are enabled. Each payment button checks the
' form's totals, opens a dialog, and then reloads the payments grid with CargarPagosMaked and
' recalculates with SumaPagos, so those totals stay current for the next check. The methods share
' form state: the labels for paid and final totals, the customer id in lblidcl, the credit flag
' deContadoOaCRedito, and the selected row in slrow.
Partial Public Class PagoNew
    Inherits Form

    ''' <summary>
    ''' Skips the search when the box is empty, or when the text is the one that last produced a
    ''' customer and a name is still loaded. In membership mode it passes 2 to LocalCliente,
    ''' otherwise 1. If no local record is found, it opens ClienteSet with the current fields, and
    ''' the text is remembered only if a name came back.
    ''' </summary>
    Private Sub TxtSEarchKeyPressRemote()
        If TxtSearch.Text = "" Then Exit Sub
        If TxtSearch.Text = TxtSearch.Tag And LblNcliente.Text <> "" Then Exit Sub
        Dim ajusteMembresia As Short = 1
        If LblPordonde.Text = "Membresía" Then ajusteMembresia = 2
        If LocalCliente(TxtSearch.Text, ajusteMembresia) Then
            ClonarCliente()
            Button1.Focus()
        Else
            ClienteSet.PreparoEntorno(2, TxtSearch.Text, Val(lblidcl.Text), LblNcliente.Text, TxtDirv.Text, TxtTelV.Text, LblEmail.Text, Val(LblIdentifica.Text), Val(LblContribuyente.Text), Val(LblJuridico.Text), lblextradatos.Text)
            ClienteSet.ShowDialog()
            If LblNcliente.Text <> "" Then
                ' The Tag keeps the accepted search text, so pressing the key again with the same
                ' text does not reload the customer.
                TxtSearch.Tag = TxtSearch.Text
                Button1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False for "" or "0" before touching the form. Otherwise it clears the customer,
    ''' reads a record and fills fields by position: 0 id, 1 name, 2 tax id, 3 address, 4 phone, 5
    ''' email, 6 debt, 7/15/16 balances in favour, 8 credit limit, 9–11 codes, 12 status, 13 extra
    ''' data, 14 block date, 17 date, 18 membership id.
    ''' </summary>
    Friend Function LocalCliente(Bfind As String, Op As Short) As Boolean
        If Bfind = "" Then Return False
        If Bfind = "0" Then Return False

        Try
            Dim RESPlocal As Boolean = False
            LImpiarCliente()
            Dim BuscarRif As String = ObtenerDatosdeClientes(Bfind, Op)
            If BuscarRif = "" Then
                SumaPagos()
                Return False
            End If
            Dim ArrayRif() As String
            ' The record needs at least 19 fields. A shorter one throws on the index, and the
            ' Catch leaves the form cleared and returns False.
            ArrayRif = Split(BuscarRif, "|")
            lblidcl.Text = Val(ArrayRif(0))
            LblNcliente.Text = ArrayRif(1)
            TxtRif.Text = ArrayRif(2)
            TxtDirv.Text = ArrayRif(3)
            TxtTelV.Text = ArrayRif(4)
            LblEmail.Text = ArrayRif(5)
            Dim DeudA As Double = 0
            Dim AfavorA As Double = 0
            Dim AfavorB As Double = 0
            Dim AfavorC As Double = 0
            Dim Limitecredit As Double = 0
            ' Amounts that are not numeric stay at 0 rather than failing the load.
            If IsNumeric(ArrayRif(6)) Then DeudA = ArrayRif(6)
            If IsNumeric(ArrayRif(7)) Then AfavorA = ArrayRif(7)
            If IsNumeric(ArrayRif(8)) Then Limitecredit = ArrayRif(8)
            If IsNumeric(ArrayRif(15)) Then AfavorB = ArrayRif(15)
            If IsNumeric(ArrayRif(16)) Then AfavorC = ArrayRif(16)
            lbldeuda1.Text = DeudA
            lblafavorA.Text = AfavorA
            lblafavorB.Text = AfavorB
            lblafavorC.Text = AfavorC
            LblIdmembresia.Text = ArrayRif(18)
            ' Runs only after all three balance labels are set, so the sum sees the new customer's
            ' values.
            SumaSaldosafav()
            lblultimafecha.Text = ArrayRif(17)

            lblfechabloq.Text = ArrayRif(14)
            ' The marker text "Vacio Total" is shown as no block date.
            If lblfechabloq.Text = "Vacio Total" Then lblfechabloq.Text = ""
            ' A positive limit is converted with the Monex1 rate in credit mode 2 or the Monex2
            ' rate in mode 3. In any other mode it is used as stored.
            If Limitecredit > 0 Then
                If IlimiteCredit = 2 Then
                    Limitecredit = PriceInDifMoneyUPS(Limitecredit, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                ElseIf IlimiteCredit = 3 Then
                    Limitecredit = PriceInDifMoneyUPS(Limitecredit, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                End If
            End If

            ' Shows the credit still available: a limit of 500 and a debt of 120 give 380. The
            ' result can be negative, and Button4 compares the order total against it.
            lbllimite.Text = My_Formati(Limitecredit - DeudA, decTot, 0)
            ' A status of 0 locks the menu, Button1 and the discount button and starts Timer1. Any
            ' other value unlocks them.
            Select Case CInt(Val(ArrayRif(12)))
                Case 0
                    LblStatus.Text = "¡Cliente Inactivo!"
                    MenuStrip1.Enabled = False
                    Button1.Enabled = False
                    BtnDescuento.Enabled = False
                    Timer1.Enabled = True
                    LblStatus.ForeColor = Color.Red
                Case Else
                    LblStatus.Text = "Cliente OK"
                    MenuStrip1.Enabled = True
                    Button1.Enabled = True
                    BtnDescuento.Enabled = True
                    Timer1.Enabled = False
                    LblStatus.ForeColor = Color.YellowGreen
                    'verficar si hay docs vencidos
                    If Val(ArrayRif(17)) > 0 Then
                        LblStatus.Text = "¡Cliente con DOC Vencidos!"
                        LblStatus.ForeColor = Color.Red
                    End If
            End Select
            LblJuridico.Text = Val(ArrayRif(9))
            LblIdentifica.Text = Val(ArrayRif(10))
            LblContribuyente.Text = Val(ArrayRif(11))
            lblextradatos.Text = ArrayRif(13)
            LblIdmembresia.Text = ArrayRif(18)
            RESPlocal = True
            ' Totals are recalculated after both a successful load and an empty result, but not on
            ' the exception path.
            SumaPagos()
            Return RESPlocal
        Catch ex As Exception
            LImpiarCliente()
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Numeric labels are reset to 0 rather than blank, so a later Val reads 0. A 0 in lblidcl is
    ''' what the credit and favour-balance buttons treat as no customer.
    ''' </summary>
    Sub LImpiarCliente()
        lblidcl.Text = 0
        LblNcliente.Text = ""
        TxtDirv.Text = ""
        TxtTelV.Text = ""
        LblEmail.Text = ""
        LblIdentifica.Text = 0
        LblJuridico.Text = 0
        LblContribuyente.Text = 0
        TxtRif.Text = ""
        TxtRif.Tag = ""
        lblultimafecha.Text = ""
        lblagente.Text = 0
        lbllimitarprecio.Text = 0
        lblsiniva.Text = 0
        LblSealsOne.Text = ""
        lblextradatos.Text = ""
        LblStatus.Text = "Ningún Cliente"
        LblIdmembresia.Text = "0"
        lbldeuda1.Text = 0
        lblafavorA.Text = 0
        lblafavorB.Text = 0
        lblafavorC.Text = 0
        lblconsigna.Text = 0
        SumaSaldosafav()
        lblfechabloq.Text = ""
        lbldespacho.Text = ""
        lbllimite.Text = 0
        lbllimitarprecio.Text = 0
    End Sub

    ''' <summary>
    ''' Any further payment method is refused once a credit payment exists or the paid amount has
    ''' reached the final total. CDbl throws if either label holds text that is not numeric.
    ''' </summary>
    Public Function ValidarMetodos() As Boolean
        If deContadoOaCRedito Then
            MsgBox("¡Ya hay un pago registrado a Crédito, no se puede incluir ningun otro medio de pago!", MsgBoxStyle.Exclamation, "Pago registrado a crédito")
            Return False
        End If
        If CDbl(LblPagado.Text) >= CDbl(LblFinal.Text) Then
            MsgBox("¡Ya esta pagado en su totalidad!", MsgBoxStyle.Exclamation, "Ya se completó el pago")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' A credit sale needs an empty payments grid, because credit cannot be combined with other
    ''' methods, and it needs a loaded customer. When a credit mode is set, it also needs available
    ''' credit of at least the total: 380 available against a total of 400 is refused.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Not ValidarMetodos() Then Exit Sub
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Ya está registrado un pago distinto a Crédito!", MsgBoxStyle.Exclamation, "No aplicia el medio de pago")
            Exit Sub
        End If
        CerrarTeclado()
        If Val(lblidcl.Text) = 0 Then
            MsgBox("¡Debe existir un cliente con un limite de credito asignado!", vbExclamation, "Clientes")
            Exit Sub
        End If

        If IlimiteCredit > 0 Then
            Dim elLimiteCredito As Double = 0
            ' A limit label that is not numeric counts as 0 available, so any positive total is
            ' refused.
            If IsNumeric(lbllimite.Text) Then
                elLimiteCredito = lbllimite.Text
            End If
            If elLimiteCredito < LblFinal.Text Then
                MsgBox("¡El total supera el limite de credito!", vbExclamation, "Clientes")
                Exit Sub
            End If
        End If


        ' The dialog starts from the customer's credit days.
        SellToCredit.Nu1.Value = Val(LblDaysCredit.Text)
        ' Accepted, the credit line is in the order's payments: the grid and totals show it.
        If SellToCredit.ShowDialog() = DialogResult.OK Then
            CargarPagosMaked(Val(LblPedidoE.Tag), 0)
            SumaPagos()
        End If
    End Sub

    ''' <summary>
    ''' Opens the payment-method dialog for the amount still missing, passing the available favour
    ''' balance and a fiscal reference built from order, tax id and name.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If Not ValidarMetodos() Then Exit Sub

        'Pago y facturar


        Dim RefFiscal As String = "Venta pedido " & Val(LblPedidoE.Tag) & " " & "Cliente: " + TxtRif.Text + " " + LblNcliente.Text
        MediosPagosAdd.PrepararlosPagos(1, "FCT", lblSaldoDispo.Text, Val(LblPedidoE.Tag), LblFalta.Text, 0, LblEmail.Text, TxtRif.Text, 1, False, False, 0, 0, 0, 0, RefFiscal, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
        MediosPagosAdd.ShowDialog()
        ' On a credit sale the grid is not reloaded here.
        If Not deContadoOaCRedito Then

            CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        End If

        ' When the customer had a favour balance, the customer is reloaded by id so the balance
        ' the dialog may have consumed is read again. LocalCliente clears and refills every
        ' customer field.
        If lblSaldoDispo.Text > 0 And Val(lblidcl.Text) > 0 Then
            LocalCliente(Val(lblidcl.Text), 0)
        End If
        SumaPagos()
    End Sub
    ''' <summary>
    ''' Keeps the current row index in slrow for the delete button. Nothing is selected when the
    ''' grid is empty.
    ''' </summary>
    Sub Selecc()
        'VALIDARQUEHAYAREGISTROS
        If DbPagos.Rows.Count = 0 Then Exit Sub
        slrow = DbPagos.CurrentRow.Index
        Btndeletepay.Enabled = True
    End Sub
    Private Sub DbPagos_KeyUp(sender As Object, e As KeyEventArgs) Handles DbPagos.KeyUp
        Selecc()
    End Sub

    Private Sub DbPagos_Click(sender As Object, e As EventArgs) Handles DbPagos.Click
        Selecc()
    End Sub

    ''' <summary>
    ''' The button is disabled at once, so each deletion needs a fresh click or keypress on the grid
    ''' to set slrow again.
    ''' </summary>
    Private Sub Btndeletepay_Click(sender As Object, e As EventArgs) Handles Btndeletepay.Click
        'VALIDARQUEHAYAREGISTROS
        Btndeletepay.Enabled = False
        If DbPagos.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Column 23 marks a certified payment, which cannot be deleted.
        If DbPagos(23, slrow).Value Then
            MsgBox("¡No se puede eliminar un pago Certificado!", vbExclamation, "Error al eliminar medio de pago certificado")
            Exit Sub
        End If
        CerrarTeclado()
        Dim rptaBorrar As Byte = MsgBox("¿Desea eliminar el Pago " & DbPagos(1, slrow).Value & "?", vbQuestion + MsgBoxStyle.YesNo, "Eliminar pago seleccionado")
        If rptaBorrar = vbNo Then Exit Sub
        ' The category comes from column 9, and the value 0 later resets the sale to cash.
        Dim catmpag As Byte = DevCategoriaMedioPagoBYTE(DbPagos(9, slrow).Value)
        'verifco si se retorna mediante el  id inst (columna 24)
        'columna 9 index catmetodo 7 cuota 5 moneyOriginal 20 AnexoModenaheader
        If catmpag = 5 And Val(DbPagos(7, slrow).Value) = 0 And DbPagos(5, slrow).Value = "1083" Then
            LblLineaSaldoaFavor.Text = ""
            DbPagos.Rows.RemoveAt(slrow)
        ElseIf Not Inst_Borrar_Pago(Val(DbPagos(7, slrow).Value), Val(DbPagos(24, slrow).Value)) Then
            MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", vbExclamation, "Error al eliminar el medio de pago")
        ElseIf Val(DbPagos(13, slrow).Value) > 0 Then
            Dim deltemp As Boolean = True
            If DbPagos(14, slrow).Value Then deltemp = False 'eliminmos CHEQUE TEMPORALMENTE
            Set_Bancos_FeedLine(Val(DbPagos(13, slrow).Value), deltemp, DbPagos(3, slrow).Value, DbPagos(17, slrow).Value, DbPagos(5, slrow).Value, "Anulación " & DbPagos(20, slrow).Value, True, Val(DbPagos(7, slrow).Value), "")
        End If
        ' The credit line deleted, the sale is on cash again, due the day it is made as when the window opens.
        If catmpag = 0 Then lbltipodevenTa.Text = "CONTADO" : lblfechavence.Text = Main.lblfecaja.Text : LblDaysCredit.Text = "0"
        ' The grid is reloaded and totals recalculated on every branch that gets this far,
        ' including a failed delete.
        CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Tips are refused on credit sales. Totals are recalculated before the check and again after
    ''' the dialog.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SumaPagos()
        If lbltipodevenTa.Text = "CREDITO" Then
            MsgBox("¡Función Disponible solo en pagos de Contado", vbExclamation, "No Disponible")
            Exit Sub
        End If
        MsgBox("Las propinas no aparecerán en el documento fiscal", vbInformation, "Acumulado de propinas del día")
        Propinas.PreparaEntorno("Propina x Venta ", CDbl(LblPropinaA.Text), CDbl(LblPropinaB.Text))
        Propinas.ShowDialog()
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Change is given only when the paid amount exceeds the final total and the sale is not on
    ''' credit.
    ''' </summary>
    Private Sub BtnVuelto_Click(sender As Object, e As EventArgs) Handles BtnVuelto.Click
        SumaPagos()
        If CDbl(LblPagado.Text) <= CDbl(LblFinal.Text) Then
            Exit Sub
        End If
        If deContadoOaCRedito Then Exit Sub
        If KeyVueltoCambio Then
            ' The approval flag is reset before Seguro, so an earlier approval cannot let this one
            ' through. Seguro must set it to True to continue.
            HRespA = False
            Seguro(122, "Vuelto o Cambio Cliente")
            If Not HRespA Then Exit Sub
        End If
        Dim RefFiscal As String = "Cambio Vuelto " & Val(LblPedidoE.Tag) & " " & "Cliente: " + TxtRif.Text + " " + LblNcliente.Text
        Dim sobreGiror As Boolean = False
        ' Overdraft is allowed in the dialog only when a maximum above 0 is configured.
        If SobreGiroMax > 0 Then sobreGiror = True
        MediosPagosAdd.PrepararlosPagos(1, "FCT", 0, Val(LblPedidoE.Tag), LblFalta.Text, 0, LblEmail.Text, TxtRif.Text, 2, True, True, 0, 0, 0, 0, RefFiscal, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, sobreGiror, False, False)
        MediosPagosAdd.ShowDialog()
        CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        'SumarPagos - Actualizar los montos en la parte visual
        SumaPagos()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SeleccionarClienteToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Hands the payments grid and the form's amount and detail values to the module routine of the
    ''' same name.
    ''' </summary>
    Friend Sub EsquemadePagoFacturar()
        ModMain.EsquemadePagoFacturar(DbPagos, ElValorMontosDBL, ElValorPagoDetallesSTR)
    End Sub

    ''' <summary>
    ''' In robot mode 1 the window runs unattended: it selects a customer, fills a test customer if
    ''' no tax id came back, pays with Button7, reloads and recalculates, and then presses Button1.
    ''' </summary>
    Private Sub PagoNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtSearch.Focus()
        If ModoRobot = 1 Then
            'Seleccionar Cliente 
            ' Cliente por defecto
            SeleccionarClienteToolStripMenuItem.PerformClick()
            If TxtRif.Text = "" Then
                TxtRif.Text = "1"
                LblNcliente.Text = "Cliente de Prueba ROBOT"
                TxtDirv.Text = "Dirección de Prueba"
                TxtTelV.Text = "0"
            End If
            Button7.PerformClick()
            CargarPagosMaked(Val(LblPedidoE.Tag), 0)
            SumaPagos()
            Refresh()
            Button1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Locking makes the search read-only and copies the current customer to the sales form.
    ''' Unlocking only reopens the search box.
    ''' </summary>
    Public Sub BloquearAlCambiarClienteAqui(nlock As Boolean)
        If nlock Then
            BloqueoClienteCambiar = True
            TxtSearch.ReadOnly = True
            ClonarCliente()
        Else
            BloqueoClienteCambiar = False
            TxtSearch.ReadOnly = False
        End If
    End Sub
    ''' <summary>
    ''' Copies only when the tax id differs, so a matching tax id leaves the sales form's other
    ''' customer fields untouched.
    ''' </summary>
    Public Sub ClonarCliente()
        If Not ventas.LblRifCL.Text = TxtRif.Text Then
            ventas.LblRifCL.Text = TxtRif.Text
            ventas.lblncliente.Text = LblNcliente.Text
            ventas.LblIdCl.Text = Val(lblidcl.Text)
            ventas.LblDirCL.Text = TxtDirv.Text
            ventas.LblTelCL.Text = TxtTelV.Text
            ventas.LblEmailCL.Text = LblEmail.Text
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        KeyboardNew.PrepararKeyBoard(False, Text)
        KeyboardNew.Show()
    End Sub

    ''' <summary>
    ''' Continues only with a loaded customer, payments above the final total and a sale that is not
    ''' on credit. The missing amount and the tax id go to the favour-balance dialog.
    ''' </summary>
    Private Sub BtnAfavorCliente_Click(sender As Object, e As EventArgs) Handles BtnAfavorCliente.Click
        SumaPagos()
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If CDbl(LblPagado.Text) <= CDbl(LblFinal.Text) Then Exit Sub
        If deContadoOaCRedito Then Exit Sub

        BtnAfavorCliente.Tag = ""

        Tpay_asigSaldoFavor.PrepararDatos(0, LblFalta.Text, Val(LblPedidoE.Tag), TxtRif.Text)
        Tpay_asigSaldoFavor.ShowDialog()

        CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        SumaPagos()
    End Sub

    Private Sub PorRIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorRIFToolStripMenuItem.Click
        AjustarPOrdondeBusco(0)
    End Sub

    Private Sub PorMembresíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorMembresíaToolStripMenuItem.Click
        AjustarPOrdondeBusco(1)
    End Sub

    ''' <summary>
    ''' Mode 0 searches by tax id and shows the country id. Any other value selects membership,
    ''' whose label text makes the search pass 2. The search box is cleared either way.
    ''' </summary>
    Private Sub AjustarPOrdondeBusco(Nqui As Short)
        If Nqui = 0 Then
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Unchecked
            LblPordonde.Text = IDpais.ToString
        Else
            PorRIFToolStripMenuItem.CheckState = CheckState.Unchecked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked
            LblPordonde.Text = "Membresía"
        End If
        TxtSearch.Clear()
        TxtSearch.Focus()
    End Sub
End Class
