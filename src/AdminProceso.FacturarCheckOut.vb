' Runs the guest-account screen from linking a reservation to check-out billing. The guards read
' labels the form keeps as state: the account id, the completion percentages, the
' "Huesped"/"Cliente" mode and the verification flag. The responsible-party handlers write the
' billing holder into the prereserv row and then reload the account. The check-out handler passes
' status, confirmation, POS and fiscal-printer gates, builds the invoice grid in LlenarTodito and
' hands the totals to the PagoNew payment dialog through ProcesarPagoNuevo.
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports Hotel.CashFlow
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports ZXing
Imports ZXing.QrCode
Imports ZXing.Common

Partial Class AdminProceso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Links a reservation only while no account is loaded and the stay type maps to 1. Afterwards
    ''' it loads the pre-reservation if lblidreserva holds a positive id once the dialog closes.
    ''' </summary>
    Private Sub btnreserva_Click(sender As Object, e As EventArgs) Handles btnreserva.Click
        ' Val returns 0 for blank or non-numeric text, so an empty id label counts as "no
        ' account".
        If Val(lblidcta.Text) > 0 Then Exit Sub
        If Amor.EstadiasINT(cmbestadia.Text) <> 1 Then
            MsgBox("¡No puede aplicar una reserva a una " & cmbestadia.Text & "!", MsgBoxStyle.Exclamation, "Estadía incorrecta")
            Exit Sub
        End If
        ' Reservaciones is used through its default instance, and ShowDialog on a form that is
        ' already visible throws, so an open instance is rejected first.
        If FormIsOpenYet("Reservaciones") Then
            MsgBox("¡El módulo de reservaciones esta abierto, cierrelo antes de continuar!", MsgBoxStyle.Exclamation, "Módulo de reserva activo")
            Exit Sub
        End If
        Reservaciones.lblllamada.Text = "adminproces"
        Reservaciones.ShowDialog()
        If Val(lblidreserva.Text) > 0 Then FindPreReserva(Val(lblidreserva.Text))
    End Sub


    ''' <summary>
    ''' Sets who the account is billed to. It needs an account that is loaded and not being edited,
    ''' with at least 60 percent of the registration complete. Guest mode reuses the guest id.
    ''' Client mode picks a client from ListaClientes. The result is then persisted and reloaded.
    ''' </summary>
    Private Sub btncustomer_Click(sender As Object, e As EventArgs) Handles tlcustomer.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If Val(lblporcent.Text) < 60 Then
            MsgBox("¡Faltan parametros importantes por definir en el registro antes de incluir el Responsable!", MsgBoxStyle.Exclamation, "Faltan datos de registro para continuar")
            Exit Sub
        End If

        If lblhuespedo.Text = "Huesped" Then
            If Val(lblidhuesp.Text) = 0 Then
                MsgBox("!No ha definido un huesped titular para hacerlo responsable de la cuenta!", MsgBoxStyle.Exclamation, "Falta definir un huesped titular")
                Exit Sub
            End If
            lblidcliente.Text = Val(lblidhuesp.Text)
            ' lblaquienfactura is 0 for the guest and 1 for a client. ProcesarPagoNuevo reads it
            ' to send either only the client id or the copied name, id, address, phone and email.
            lblaquienfactura.Text = 0
        Else
            ListaClientes.chkopcion.Text = "adminpr"
            ListaClientes.ShowDialog()
            lblaquienfactura.Text = 1
        End If
        llenarCliente()
        If Val(lblidcliente.Text) > 0 And lblnombreCliente.Text <> "" Then
            ' Numbers pass through Val so they go in as plain numbers. Text has single quotes
            ' swapped for ´ (id and name) or dropped (address, phone, email) and is then escaped.
            ' The account is reloaded only when the update reports success.
            If CrearVarios("Update prereserv Set prcampo=" & Val(lblaquienfactura.Text) & ",prcicliente='" & MySqlHelper.EscapeString("" & Replace(lblci.Text.ToUpper, "'", "´")) & "',pridcliente=" & Val(lblidcliente.Text) & ",prname='" & MySqlHelper.EscapeString("" & Replace(lblnombreCliente.Text, "'", "´")) & "',pridencliente=" & Esther.DevIdentificaINT(lblidentifica.Text) & ",prdir='" & MySqlHelper.EscapeString("" & Replace(lbldircliente.Text, "'", "")) & "',prtelecliente='" & MySqlHelper.EscapeString("" & Replace(lbltelcliente.Text, "'", "")) & "',premailcliente='" & MySqlHelper.EscapeString("" & Replace(lblemailcliente.Text, "'", "")) & "' where prid=" & Val(lblidcta.Text) & ";", 0) Then
                FindCuentaLocal(Val(lblidcta.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the mode that btncustomer_Click branches on and clears the previous holder.
    ''' PerformClick then sends the choice through the same guards as the toolbar button.
    ''' </summary>
    Private Sub HuespedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HuespedToolStripMenuItem.Click
        lblhuespedo.Text = "Huesped"
        LimpiarClientes()
        tlcustomer.PerformClick()
    End Sub

    ''' <summary>
    ''' Same path as the guest item, but in client mode, so ListaClientes is shown.
    ''' </summary>
    Private Sub ClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteToolStripMenuItem.Click
        lblhuespedo.Text = "Cliente"
        LimpiarClientes()
        tlcustomer.PerformClick()
    End Sub

    Public Sub ValidarResponsable()

    End Sub

    ''' <summary>
    ''' Clears the responsible party on the form after confirmation. The registration status is then
    ''' recalculated because it depends on those fields.
    ''' </summary>
    Private Sub tlremovecustom_Click(sender As Object, e As EventArgs) Handles tlremovecustom.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If lblnombreCliente.Text = "" Then Exit Sub
        Dim Su1 As String = MsgBox("¿Desea Eliminar el Responsable de la cuenta actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar responsable")
        If Su1 = vbNo Then Exit Sub
        LimpiarClientes()
        tlremovecustom.Enabled = False
        CalcularStatusRegistro()
    End Sub

    ''' <summary>
    ''' Removes the vehicle in the selected row (Slrow3, id in column 1) through UpdateCarsInHab.
    ''' Only on success does it drop the row, reload the account's vehicles and recalculate the
    ''' status.
    ''' </summary>
    Private Sub tlremovecars_Click(sender As Object, e As EventArgs) Handles tlremovecars.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub

        Dim Su1 As String = MsgBox("¿Desea Eliminar este Vehiculo de la cuenta actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Vehiculo")
        If Su1 = vbNo Then Exit Sub

        Dim tlk As String = ""
        Dim myidc As Integer = 0
        If UpdateCarsInHab(dbcars(1, Slrow3).Value, 0, tlk, date1.Value, 0, myidc) Then
            ' With a single row the grid is cleared whole; otherwise only the selected row is
            ' removed. llenarCars rebuilds the list either way.
            If dbcars.Rows.Count = 1 Then
                dbcars.Rows.Clear()
            Else
                dbcars.Rows.RemoveAt(Slrow3)
            End If
            llenarCars(Val(lblidcta.Text))
            MsgBox("¡Vehiculo Removido Satisfactoriamente!", MsgBoxStyle.Information, "Vehiculo Removido de la cuenta actual")
            CalcularStatusRegistro()
            Hcatslooks(False)
        End If
    End Sub


    ''' <summary>
    ''' The check-out handler refuses to bill until this label reads exactly "Verificado".
    ''' </summary>
    Private Sub tlverificar_Click(sender As Object, e As EventArgs) Handles tlverificar.Click
        lblverifica.Text = "Verificado"
        CalcularStatusSalida()
    End Sub


    ''' <summary>
    ''' Check-out: the gates run in order before any payment. Those gates are the account status,
    ''' the services verification, the confirmations (only when isAnonimo is 0), a non-empty
    ''' invoice, a POS-authorised workstation, a positive total and, if Pfiscal is set, a reachable
    ''' fiscal printer with a matching date.
    ''' </summary>
    Private Sub tlchkoutfinal_Click(sender As Object, e As EventArgs) Handles tlFacturar.Click
        If lblstatus.Text <> "Aplicada" Then Exit Sub
        If lblverifica.Text <> "Verificado" Then
            MsgBox("¡Debe verificar las Servicios adicionales antes de continuar!", MsgBoxStyle.Exclamation, "No ha verificado los servicios adicionales")
            TabControl2.SelectTab(2)
            Exit Sub
        End If
        CalcularStatusSalida()

        Dim answer As Short
        ' Anonymous sales skip both confirmations and the early-finish authorisation.
        If isAnonimo = 0 Then
            answer = MsgBox("¿Confirme que desea Finalizar esta Cuenta y aplicar el Check-Out?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Procesar el Check-Out")
            If answer = vbNo Then Exit Sub
            If Val(lblporcentout.Text) < 100 Then
                answer = MsgBox("¿La cuenta no esta a tiempo de finalizar aun desea finalizarla de todas maneras?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar cuenta antes de tiempo")
                If answer = vbNo Then Exit Sub
                ' The authorisation result is read back from HRespA. A refusal stops the check-out
                ' before anything is written.
                Seguro(114, "Finalizar cuenta " & lblidcta.Text & " antes de tiempo")
                If HRespA = False Then Exit Sub
            End If
        End If

        TimeProcess(cmbestadia.Text)

        ' The account moves to status 3 with its total and departure time here, before the invoice
        ' grid is built. A return at any later gate therefore happens after this change.
        ChangueStatusProcessFCT(Val(lblidcta.Text), 3, CDbl(lbltotaltodo.Text), lblhsalida.Text)

        LlenarTodito()
        ' LlenarTodito always adds the stay and date lines, so an empty grid here means it
        ' produced no rows at all.
        If dbtodito.RowCount = 0 Then
            MsgBox("¡No hay nada que facturar!", MsgBoxStyle.Exclamation, "Factura Vacia")
            Exit Sub
        End If

        If SoyFacturadorPOSCaja = 0 Then
            MsgBox("¡Equipo No autorizado como CAJA - POS según el plan adquirido de Renovación!", MsgBoxStyle.Critical, "Función no permitida para este Equipos")
            Exit Sub
        End If

        If CDbl(lblpvptotal.Text) <= 0 Then
            MsgBox("¡No hay monto en valores para facturar!", MsgBoxStyle.Exclamation, "No hay Monto para facturar")
            Exit Sub
        End If

        If Pfiscal Then
            ' The printer is recognised only by its name beginning with the 16 characters
            ' "Impresora Fiscal".
            If Strings.Left(ImpFact.ToString, 16) <> "Impresora Fiscal" Then
                MsgBox("¡No se ha detectado la Impresora Fiscal!", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
            PfNerror = False
            Dim m As New Fiscales
            m.Get_FuncionesPF(ImpFact.ToString, 0)
            Dim jg As Boolean
            jg = m.Get_fechayhoraPF(ImpFact.ToString)
            ' A failed date/time read gets one printer initialisation and a single retry before
            ' the check-out is abandoned.
            If jg = False Then
                m.Set_IniciaPF(ImpFact.ToString)
                jg = m.Get_fechayhoraPF(ImpFact.ToString)
                If jg = False Then
                    MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                    Exit Sub
                End If
            End If
            ' PfNerror is cleared before the printer calls and is checked only after them, so any
            ' of them can raise it.
            If PfNerror = True Then
                MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        End If

        DisplayLCD("Total a Pagar ", Mone.ToString & " " & Format(CDbl(lblpvptotal.Text), "0.00"))
        ProcesarPagoNuevo()
    End Sub

    ''' <summary>
    ''' Copies totals, discounts, surcharges, taxes and customer data from this form into PagoNew,
    ''' then opens it modally. The order number is generated once and reused while LblPedido is
    ''' non-zero.
    ''' </summary>
    Public Sub ProcesarPagoNuevo()
        If Val(LblPedido.Text) = 0 Then LblPedido.Text = AumentarNumbers("i"c)
        PagoNew.LblPedidoE.Text = "Pedido # " & LblPedido.Text
        PagoNew.LblPedidoE.Tag = LblPedido.Text
        PagoNew.lblsub.Text = lblsub.Text
        ' The amount due adds the cash withdrawal to the invoice total, for example 100 + 20 =
        ' 120, formatted to decTot decimals.
        PagoNew.LblFinal.Text = My_Formati(CDbl(lblpvptotal.Text) + CDbl(lblretiroefec.Text), decTot, 1)
        PagoNew.LblPredefinirPagos.Text = 0
        PagoNew.lblprd.Text = lblprd.Text
        PagoNew.lbldesc1.Text = lbldesc1.Text
        PagoNew.lblrper.Text = lblporser.Text
        PagoNew.lblrecar.Text = lblserv1.Text
        PagoNew.LblPropinaA.Text = 0
        PagoNew.LblPropinaB.Text = 0
        PagoNew.LblPropinaMain.Text = 0
        PagoNew.lblpayprev.Tag = ""
        PagoNew.lblpayprev.Text = My_Formati(CDbl(lblpvppagado.Text), decTot, 1)
        ' Tag "1c" marks an account whose earlier payments already equal the total.
        If CDbl(lblpvppagado.Text) = CDbl(lblpvptotal.Text) Then PagoNew.lblpayprev.Tag = "1c"
        PagoNew.LblHuespedName.Text = lblnamehuesp.Text
        PagoNew.LblHUespedci.Text = lblcihuesp.Text
        ' The VAT total and the IGTF-applicable base are converted with the exchange value of the
        ' currency named in Label54, the same conversion LlenarTodito uses for prices.
        PagoNew.lbliva.Text = My_Formati((PriceInDifMoneyUPS(CDbl(lbltivaall.Text), DevMonedaValorcambioInternaDBL(Label54.Text))), decTot, 1)
        PagoNew.LblAplicableIgtf.Text = My_Formati((PriceInDifMoneyUPS(CDbl(Lblaplicaparaigtf.Text), DevMonedaValorcambioInternaDBL(Label54.Text))), decTot, 1)

        DisplayLCD("Total a Pagar ", Mone.ToString & " " & My_Formati(CDbl(lblpvptotal.Text) + CDbl(lblretiroefec.Text), decTot, 1))
        EscribeInVisorPublicity(True, lblnombreCliente.Text, My_Formati(CDbl(lblpvptotal.Text) + CDbl(lblretiroefec.Text), decTot, 1), lbltotalarticulos.Text)

        If Val(lblaquienfactura.Text) = 1 Then
            PagoNew.lblidcl.Text = Val(lblidcliente.Text)
        Else
            If lblnombreCliente.Text <> Nothing Then PagoNew.LblNcliente.Text = UCase(lblnombreCliente.Text)
            If lblci.Text <> Nothing Then PagoNew.TxtRif.Text = UCase(lblci.Text)
            If lbldircliente.Text <> Nothing Then PagoNew.TxtDirv.Text = lbldircliente.Text
            If lbltelcliente.Text <> Nothing Then PagoNew.TxtTelV.Text = lbltelcliente.Text
            If lblemailcliente.Text <> "" Then PagoNew.LblEmail.Text = lblemailcliente.Text
        End If

        PagoNew.Tag = ""
        PagoNew.lblllamada.Text = 1
        PagoNew.lbldetcuenta.Text = "Cuenta Hotel " & lblidcta.Text
        PagoNew.lbltotalarticulos.Text = lbltotalarticulos.Text
        PagoNew.lbltotalreal.Text = lblpvptotal.Text
        PagoNew.ShowDialog()
    End Sub


    ''' <summary>
    ''' Rebuilds the invoice grid in four parts: one stay line, one zero-value line with check-in
    ''' and check-out dates, then every restaurant row and every service row, with their price
    ''' columns converted into the process currency.
    ''' </summary>
    Public Sub LlenarTodito()
        dbtodito.Rows.Clear()
        Dim Nros As String = ""
        Dim ri, rid, cc As Integer
        Dim cantNoch As Double
        Dim tlko As String
        Dim PvpNoch, CostTPromedioNoche, CostNochTotal, PvpTM, CovInUSDprice As Double
        Dim TBR As String
        ' Room numbers from column 0 are joined with commas, for example "101,102", for the stay
        ' description.
        For ri = 0 To dbreser.Rows.Count - 1
            If Nros <> "" Then Nros = Nros & ","
            Nros = Nros & dbreser(0, ri).Value
        Next
        tlko = lblcuantoes.Text & " " & cmbestadia.Text.ToUpper & " x " & LblHabAsignada.Text & " HABITACION(ES)" & " - NRO " & Nros
        cantNoch = CDbl(lblnoches.Text)
        ' Zero nights is billed as one unit, which also keeps the division below from dividing by
        ' zero.
        If cantNoch = 0 Then cantNoch = 1
        PvpNoch = 0
        TBR = ""
        ' The stay amount comes from the first tax bucket with a positive value, and the line
        ' takes that bucket's tax name. For example, if lbltb1 is 0 and lbltb2 is 200, bucket 2 is
        ' used and lbltb3, lbltb4 and the exempt amount are ignored.
        If CDbl(lbltb1.Text) > 0 Then
            TBR = DevTaxNameSTR(1)
            PvpNoch = My_Formati(PriceInDifMoneyUPS(CDbl(lbltb1.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
        ElseIf CDbl(lbltb2.Text) > 0 Then
            TBR = DevTaxNameSTR(2)
            PvpNoch = My_Formati(PriceInDifMoneyUPS(CDbl(lbltb2.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
        ElseIf CDbl(lbltb3.Text) > 0 Then
            TBR = DevTaxNameSTR(3)
            PvpNoch = My_Formati(PriceInDifMoneyUPS(CDbl(lbltb3.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
        ElseIf CDbl(lbltb4.Text) > 0 Then
            TBR = DevTaxNameSTR(4)
            PvpNoch = My_Formati(PriceInDifMoneyUPS(CDbl(lbltb4.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
        ElseIf CDbl(lbltexento.Text) > 0 Then
            TBR = DevTaxNameSTR(0)
            PvpNoch = My_Formati(PriceInDifMoneyUPS(CDbl(lbltexento.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
        End If

        ' The line total is rebuilt from the per-night price rather than copied from PvpNoch, so
        ' quantity times unit price matches the total shown. For example, 300 over 3 nights gives
        ' 100 and 300.
        CostTPromedioNoche = My_Formati(PvpNoch / cantNoch, decTot, 0)
        CostNochTotal = My_Formati(CostTPromedioNoche * cantNoch, decTot, 0)

        PvpTM = CostTPromedioNoche
        CovInUSDprice = CostNochTotal
        ' The last two columns carry the unit price and total in the other currency. They start
        ' equal to the process-currency values and are converted down, with tax added when YesIva
        ' is set, only when the process runs in the main currency.
        If PvpEnOtraMOneda Then
            If lblmonedaProceso.Text = Mone.ToString Then
                PvpTM = PriceInDifMoneyDownS(PvpTM, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                ' The tax multiplier is built as text. With a rate of 16, Format gives "16.00" or
                ' "16,00" depending on culture. Removing the comma and the dot gives "1.1600",
                ' which Val reads as 1.16. A rate of 8 gives "1.0800", which is 1.08. The
                ' two-digit format holds only for rates below 100.
                If YesIva Then PvpTM = My_Formati(PvpTM * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(TBR), "00.00"), ",", ""), ".", "")), decTot, 0)
                CovInUSDprice = My_Formati(PvpTM * cantNoch, decTot, 0)
            End If
        End If
        ' Positional row: quantity, "HOTEL", description, unit price, total, tax name, unit of
        ' measure, and fixed codes. The last two values are the other-currency unit price and
        ' total.
        dbtodito.Rows.Add(New Object() {cantNoch, "HOTEL", tlko, CostTPromedioNoche, CostNochTotal, TBR, DevUniMedidaStr(0), "HOTEL", "4", 0, 0, "", "", "", "", "", "", "", "", 0, 0, "", My_Formati(PvpTM, decTot, 1), My_Formati(CovInUSDprice, decTot, 1)})
        tlko = "IN " & lblfingreso.Text & " " & lblhingreso.Text & " OUT " & lblfsalida.Text & " " & lblhsalida.Text
        ' Zero quantity and price with the exempt tax name keeps this line informational, showing
        ' only the stay dates.
        dbtodito.Rows.Add(New Object() {0, "HOTEL", tlko, 0, 0, DevTaxNameSTR(0), DevUniMedidaStr(0), "HOTEL", "4", 0, 0, "", "", "", "", "", "", "", "", 0, 0, "", 0, 0, 1})

        For rid = 0 To dbrestaurante.Rows.Count - 1
            ' VB array bounds are inclusive, so this holds ColumnCount + 1 entries. Values are
            ' copied by column position, so the restaurant grid must share dbtodito's column
            ' order. Only columns 3, 4 and 9 are converted.
            Dim EL(dbtodito.ColumnCount) As String

            For cc = 0 To dbrestaurante.ColumnCount - 1
                EL(cc) = dbrestaurante(cc, rid).Value
            Next
            EL(3) = My_Formati(PriceInDifMoneyUPS(CDbl(EL(3)), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
            EL(4) = My_Formati(PriceInDifMoneyUPS(CDbl(EL(4)), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)

            EL(9) = My_Formati(PriceInDifMoneyUPS(CDbl(EL(9)), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
            dbtodito.Rows.Add(EL)
        Next

        ' Service rows follow the same positional copy and the same conversion of columns 3, 4 and
        ' 9 as the restaurant rows.
        For rid = 0 To dbservicios.Rows.Count - 1
            Dim V(dbtodito.ColumnCount) As String
            For cc = 0 To dbservicios.ColumnCount - 1
                V(cc) = dbservicios(cc, rid).Value
            Next

            V(3) = My_Formati(PriceInDifMoneyUPS(CDbl(V(3)), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
            V(4) = My_Formati(PriceInDifMoneyUPS(CDbl(V(4)), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)

            V(9) = My_Formati(PriceInDifMoneyUPS(CDbl(V(9)), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
            dbtodito.Rows.Add(V)
        Next

    End Sub

    Friend Sub ListoHotelQUITAR(ByVal TipoDoc As String, ByVal Condicion1 As String, ByVal TotalaCredito As Double,
                   ByVal FVencimiento1 As String, ByVal IDVendedor As Integer, ByVal NombreVendedor As String, ByVal NmontoIGTF As Double, ByVal MetValCredit As Boolean, ByVal PropinBs As Double, ByVal PropinaUSD As Double)
    End Sub

End Class
