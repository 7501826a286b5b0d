' Loads one registration row from the prereserv table into the form, locks or unlocks its editing
' controls by status, and recomputes the account totals shown in its labels. FindCuentaLocal is
' the entry point: it clears the form with Mi_carga(False), loads the row with Mi_carga(True),
' closes the connection, fills the related lists and finally calls SumarCuentas and
' CalcularStatusRegistro. The form's labels are the shared state: SumarCuentas reads amounts,
' discount, tax rates and advance written there earlier and writes subtotals, taxes and converted
' totals back, so every label it reads must already hold a number. Night counts come from the two
' date pickers through Calcnoches, and room choice goes through a modal Habitaciones dialog.
Imports Hotel.Bralania
Imports Hotel.Amor
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles
Imports System.Data.OleDb
Imports TfhkaNet.IF

Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recomputes every total label from the per-band amounts: discount per band, rounded net per
    ''' band, taxes on bands 1 to 4, then converted totals and the balance after the advance. The
    ''' exempt band and band 5 never receive tax.
    ''' </summary>
    Public Sub SumarCuentas()
        Dim bin() As Double
        ReDim bin(6)
        ' Index 4 is the exempt band. Every band sums three label sources, so each label must hold
        ' a number or CDbl throws. Band 5's rooms are in lbltbb5.Tag, as lbltbb5 shows its result.
        bin(0) = CDbl(lbltb1.Text) + CDbl(lb1r.Text) + CDbl(lb1o.Text)
        bin(1) = CDbl(lbltb2.Text) + CDbl(lb2r.Text) + CDbl(lb2o.Text)
        bin(2) = CDbl(lbltb3.Text) + CDbl(lb3r.Text) + CDbl(lb3o.Text)
        bin(3) = CDbl(lbltb4.Text) + CDbl(lb4r.Text) + CDbl(lb4o.Text)
        bin(4) = CDbl(lbltexento.Text) + CDbl(lbexr.Text) + CDbl(lbexo.Text)
        bin(5) = CDbl(lbltbb5.Tag) + CDbl(lb5r.Text) + CDbl(lb5o.Text)
        Dim despor As Double = 0
        ' A discount label that is not numeric counts as 0 and is written back as 0 further down.
        If IsNumeric(lblprd.Text) Then despor = lblprd.Text

        Dim bindes() As Double
        ReDim bindes(5)
        ' The discount is a percentage of each band, e.g. 1000 at 10 gives 100, leaving a net of
        ' 900.
        bindes(0) = bin(0) * despor / 100
        bindes(1) = bin(1) * despor / 100
        bindes(2) = bin(2) * despor / 100
        bindes(3) = bin(3) * despor / 100
        bindes(4) = bin(4) * despor / 100
        bindes(5) = bin(5) * despor / 100

        ' My_Formati with mode 0 is stored back into a Double, so each net band is kept at decTot
        ' decimals before being displayed.
        bin(0) = My_Formati(CDbl(bin(0) - bindes(0)), decTot, 0)
        bin(1) = My_Formati(CDbl(bin(1) - bindes(1)), decTot, 0)
        bin(2) = My_Formati(CDbl(bin(2) - bindes(2)), decTot, 0)
        bin(3) = My_Formati(CDbl(bin(3) - bindes(3)), decTot, 0)
        bin(4) = My_Formati(CDbl(bin(4) - bindes(4)), decTot, 0)
        bin(5) = My_Formati(CDbl(bin(5) - bindes(5)), decTot, 0)

        lbltbbex.Text = My_Formati(bin(4), decTot, 1)
        lbltbb1.Text = My_Formati(bin(0), decTot, 1)
        lbltbb2.Text = My_Formati(bin(1), decTot, 1)
        lbltbb3.Text = My_Formati(bin(2), decTot, 1)
        lbltbb4.Text = My_Formati(bin(3), decTot, 1)
        lbltbb5.Text = My_Formati(bin(5), decTot, 1)
        ' Summed from the displayed texts, so the subtotal is the sum of the already rounded
        ' bands.
        lbltgotrmon.Text = My_Formati(CDbl(lbltbbex.Text) + CDbl(lbltbb1.Text) + CDbl(lbltbb2.Text) + CDbl(lbltbb3.Text) + CDbl(lbltbb4.Text) + CDbl(lbltbb5.Text), decTot, 1)

        ' The rate is turned into a fraction by formatting it as "00.00" and removing both
        ' separators, which works under either decimal separator: 16 gives "16.00", then "1600",
        ' then 0.16; 8 gives "08.00", then "0800", then 0.08.
        lbleiva1.Text = My_Formati(CDbl(lbltbb1.Text) * Val("0." & Replace(Replace(Format(CDbl(Label50.Text), "00.00"), ",", ""), ".", "")), decTot, 1)
        lbleiva2.Text = My_Formati(CDbl(lbltbb2.Text) * Val("0." & Replace(Replace(Format(CDbl(Label45.Text), "00.00"), ",", ""), ".", "")), decTot, 1)
        lbleiva3.Text = My_Formati(CDbl(lbltbb3.Text) * Val("0." & Replace(Replace(Format(CDbl(Label28.Text), "00.00"), ",", ""), ".", "")), decTot, 1)
        lbleiva4.Text = My_Formati(CDbl(lbltbb4.Text) * Val("0." & Replace(Replace(Format(CDbl(Label5.Text), "00.00"), ",", ""), ".", "")), decTot, 1)
        lbltivaall.Text = My_Formati(CDbl(lbleiva1.Text) + CDbl(lbleiva2.Text) + CDbl(lbleiva3.Text) + CDbl(lbleiva4.Text), decTot, 1)
        ' The tag records one rate: 0 when no band is taxed or for non-taxpayers, Iva1, Iva2 or
        ' Iva3 when only band 1, 2 or 3 is taxed, 0 when only band 4 is taxed, and Iva1 when
        ' several bands carry tax.
        If IsContribuyente Then
            If CDbl(lbleiva1.Text) = 0 And CDbl(lbleiva2.Text) = 0 And CDbl(lbleiva3.Text) = 0 And CDbl(lbleiva4.Text) = 0 Then
                lbltivaall.Tag = 0
            ElseIf CDbl(lbleiva1.Text) > 0 And CDbl(lbleiva2.Text) = 0 And CDbl(lbleiva3.Text) = 0 And CDbl(lbleiva4.Text) = 0 Then
                lbltivaall.Tag = Iva1
            ElseIf CDbl(lbleiva1.Text) = 0 And CDbl(lbleiva2.Text) > 0 And CDbl(lbleiva3.Text) = 0 And CDbl(lbleiva4.Text) = 0 Then
                lbltivaall.Tag = Iva2
            ElseIf CDbl(lbleiva1.Text) = 0 And CDbl(lbleiva2.Text) = 0 And CDbl(lbleiva3.Text) > 0 And CDbl(lbleiva4.Text) = 0 Then
                lbltivaall.Tag = Iva3
            ElseIf CDbl(lbleiva1.Text) = 0 And CDbl(lbleiva2.Text) = 0 And CDbl(lbleiva3.Text) = 0 And CDbl(lbleiva4.Text) > 0 Then
                lbltivaall.Tag = 0
            Else
                lbltivaall.Tag = Iva1
            End If
        Else
            lbltivaall.Tag = 0
        End If

        Dim gtf As Double = 0
        ' Like the discount, a non-numeric value here becomes 0; it is added only after
        ' conversion, in the converted total.
        If IsNumeric(lbligtf.Text) Then gtf = lbligtf.Text
        lbltotaltodo.Text = My_Formati(CDbl(lbltgotrmon.Text) + CDbl(lbltivaall.Text), decTot, 1)

        lblabonado.Text = My_Formati(CDbl(lblPreAbono.Text), decTot, 1)

        ' Each converted figure uses the exchange value looked up for the currency text in
        ' Label54.
        lblpvpsub.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltgotrmon.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)

        lblprd.Text = My_Formati(despor, decTot, 0)
        lbldesc1.Text = My_Formati(CDbl(bindes(0) + bindes(1) + bindes(2) + bindes(3) + bindes(4) + bindes(5)), decTot, 1)
        Lblpvpdesc1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbldesc1.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
        lblpvptotal.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltotaltodo.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)
        lblpvppagado.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lblabonado.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 1)

        ' tota is the converted total plus gtf, rounded with mode 0.
        Dim tota As Double = My_Formati(CDbl(lblpvptotal.Text) + gtf, decTot, 0)

        lblb1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltbb1.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)
        lblb2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltbb2.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)
        lblb3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltbb3.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)
        lblb4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltbb4.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)
        lblb5.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltbb5.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)

        lblexento.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbltbbex.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)

        lbli1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbleiva1.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)
        lbli2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbleiva2.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)
        lbli3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbleiva3.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)
        lbli4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(lbleiva4.Text), DevMonedaValorcambioInternaDBL(Label54.Text)), decTot, 0)

        ' Both service fields are reset to 0 on every recalculation.
        lblserv1.Text = 0
        lblporser.Text = 0

        ' Balance due is tota minus the converted advance; it goes negative when the advance
        ' exceeds the total.
        lbltotalcuenta.Text = My_Formati((tota - CDbl(lblpvppagado.Text)), decTot, 1)
    End Sub
    'MAIN
    Friend Function FindCuentaLocal(ByVal bfind As Integer) As Boolean
        ' An id of 0 returns False before any connection is opened and leaves the form untouched.
        If bfind = 0 Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The id is an Integer, so the query text always holds a plain number.
        MyCommand.CommandText = "select * FROM prereserv where prid=" & bfind & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The form is cleared and editing locked before the row is examined, so a missing row
            ' leaves an empty form with Edit and Delete disabled.
            Mi_carga(False)
            tledit.Enabled = False
            tlkill.Enabled = False
            OthersA_block(True)
            Dim resultado As Boolean = False
            If MyData.Rows.Count > 0 Then
                resultado = True
                Mi_carga(True)
                ' An applied registration opens on the second tab with Edit and Delete still
                ' disabled; any other status re-enables them and opens the first tab.
                If lblstatus.Text = "Aplicada" Then
                    TabControl1.SelectTab(1)
                Else
                    tledit.Enabled = True
                    tlkill.Enabled = True
                    TabControl1.SelectTab(0)
                End If
            End If

            ' The connection is closed here, before the lists are filled and totals recomputed.
            CN_Close(CoN)

            PermitirHabitasEdit()
            ' When no row was found lblidcta holds 0, so the lists are filled for id 0.
            LlenarReservasHabit(Val(lblidcta.Text))

            LlenarHuespedes(Val(lblidcta.Text))
            LlenarCars(Val(lblidcta.Text))

            LLenarCliente()
            LlenarRestaurante(Val(lblidcta.Text))
            LlenarServicios(Val(lblidcta.Text))

            ' Totals are computed only after the lists have filled the amount labels that
            ' SumarCuentas reads.
            SumarCuentas()
            CalcularStatusRegistro()
            Return resultado
        Catch ex As Exception

            ' Any failure, including one inside the list fills or SumarCuentas, closes the
            ' connection and returns False, possibly leaving the form partly loaded.
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub Mi_carga(ByVal okfind As Boolean)
        If okfind Then
            ' Copies row 0 of MyData into the controls; numeric columns pass through Val, so an
            ' empty or non-numeric value becomes 0.
            lblidcta.Text = Val(MyData.Rows(0)("prid").ToString)
            'Fecha reserva
            lblfechareserva.Text = FechaFormatedCustomFromYMD(MyData.Rows(0)("prdatersv").ToString)
            'Fecha reserva 
            date1.Value = FechaFormatedCustomFromYMD(MyData.Rows(0)("prchin").ToString)
            date2.Value = FechaFormatedCustomFromYMD(MyData.Rows(0)("prchout").ToString)
            lblnoches.Text = Val(MyData.Rows(0)("prfct").ToString)
            Dim bus As String = MyData.Rows(0)("prhin").ToString
            ' Times are stored as HHMMSS digits, e.g. "143005" shows as "14:30:05"; an empty value
            ' leaves the label as it was.
            If bus <> "" Then lblhingreso.Text = Microsoft.VisualBasic.Left(bus, 2) & ":" & Mid(bus, 3, 2) & ":" & Mid(bus, 5, 2)
            bus = MyData.Rows(0)("prhout").ToString
            If bus <> "" Then lblhsalida.Text = Microsoft.VisualBasic.Left(bus, 2) & ":" & Mid(bus, 3, 2) & ":" & Mid(bus, 5, 2)
            nhabitaciones.Value = Val(MyData.Rows(0)("prnrohabita").ToString)
            nadultos.Value = Val(MyData.Rows(0)("pradultos").ToString)
            nkids.Value = Val(MyData.Rows(0)("prkids").ToString)
            lblextras.Text = MyData.Rows(0)("prextras").ToString
            lblidcliente.Text = Val(MyData.Rows(0)("pridcliente").ToString)
            lblci.Text = MyData.Rows(0)("prcicliente").ToString
            lblnombreCliente.Text = MyData.Rows(0)("prname").ToString
            lblidentifica.Text = DevIdentificaSTR(Val(MyData.Rows(0)("pridencliente").ToString))
            lbldircliente.Text = MyData.Rows(0)("prdir").ToString
            lbltelcliente.Text = MyData.Rows(0)("prtelecliente").ToString
            lblemailcliente.Text = MyData.Rows(0)("premailcliente").ToString
            lblidhuesp.Text = Val(MyData.Rows(0)("pridhuesped").ToString)
            lblstatus.Text = StatusReservacSTR(Val(MyData.Rows(0)("prstatus").ToString))
            'fully
            lblstandarcount.Text = "Normal"
            ' Only the value 1 marks the account as anonymous; any other value keeps "Normal".
            isAnonimo = Val(MyData.Rows(0)("prfully").ToString)
            If isAnonimo = 1 Then lblstandarcount.Text = "Anónimo"
            ' Amounts pass through Reemplazardecimales before CDbl, then are formatted with decTot
            ' decimals.
            lblTpreReserva.Text = My_Formati(CDbl(ModMain.Reemplazardecimales(MyData.Rows(0)("prtotal").ToString)), decTot, 1)
            lblPreAbono.Text = My_Formati(CDbl(ModMain.Reemplazardecimales(MyData.Rows(0)("prabono").ToString)), decTot, 1)
            Lblaplicaparaigtf.Text = My_Formati(CDbl(ModMain.Reemplazardecimales(MyData.Rows(0)("protrmoneda").ToString)), decTot, 1)
            lblmonereserv.Text = DevMonedaSTR(Val(MyData.Rows(0)("prmon1").ToString))
            ' When the reservation currency differs from the process currency, the three amounts
            ' are reconverted to the process currency and Iscambiado is set; only the clearing
            ' branch resets it to False, which is why FindCuentaLocal clears first.
            If lblmonedaProceso.Text <> lblmonereserv.Text Then
                lblTpreReserva.Text = My_Formati(PriceInDifMoneyUPS(CDbl(ModMain.Reemplazardecimales(MyData.Rows(0)("prtotal").ToString)), DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text)), decTot, 1)
                lblPreAbono.Text = My_Formati(PriceInDifMoneyUPS(CDbl(ModMain.Reemplazardecimales(MyData.Rows(0)("prabono").ToString)), DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text)), decTot, 1)
                Lblaplicaparaigtf.Text = My_Formati(PriceInDifMoneyUPS(CDbl(ModMain.Reemplazardecimales(MyData.Rows(0)("protrmoneda").ToString)), DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text)), decTot, 1)
                Iscambiado = True
            End If
            ' CheckState accepts only 0, 1 or 2; any other stored value throws.
            chkcarro.CheckState = Val(MyData.Rows(0)("pcarro").ToString)

            lblidreserva.Text = Val(MyData.Rows(0)("pridreservaantes").ToString) 'reserva que se uso para generar el registro
            cmbestadia.Text = EstadiasSTR(Val(MyData.Rows(0)("printerno").ToString)) 'tipo de estadia
            lblaquienfactura.Text = Val(MyData.Rows(0)("prcampo").ToString) 'cuentas separadas se pone 1

        Else
            ' Clearing branch: zeroes ids and counts, blanks client fields and sets both dates to
            ' the date text held by the main form.
            lblidcta.Text = 0
            lblfechareserva.Text = ""
            'Fecha reserva
            date1.Value = My.Forms.Main.lblfecaja.Text
            date2.Value = My.Forms.Main.lblfecaja.Text
            lblhingreso.Text = "No Definido"
            lblhsalida.Text = "No Definido"
            Iscambiado = False
            lblnoches.Text = 0
            nhabitaciones.Value = 0
            nadultos.Value = 0
            nkids.Value = 0
            lblextras.Text = ""
            lblidcliente.Text = 0
            lblci.Text = ""
            lblnombreCliente.Text = ""
            lblidentifica.Text = DevIdentificaSTR(0)
            lbldircliente.Text = ""
            lbltelcliente.Text = ""
            lblemailcliente.Text = ""
            lblidhuesp.Text = 0
            lblstatus.Text = StatusReservacSTR(0)
            chkcarro.CheckState = 0
            lblTpreReserva.Text = My_Formati(0, decTot, 1)
            lblPreAbono.Text = My_Formati(0, decTot, 1)
            lblmonereserv.Text = lblmonedaProceso.Text
            cmbestadia.Text = EstadiasSTR(0) 'por default tiempo

            lblidreserva.Text = 0 'reserva que se uso para generar el registro
            lblaquienfactura.Text = 0
            'Nuevo huesped
            lblhuespedo.Text = "Huesped"
        End If
    End Sub

    Sub PermitirHabitasEdit()
        ' Returns without change while a save is pending, when no account is loaded, or when the
        ' registration is applied.
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Aplicada" Then Exit Sub

        OthersA_block(False)
        ' When the assigned rooms equal the required count, the room-selection controls are
        ' disabled; otherwise they stay enabled.
        If Val(lblrequerida.Text) = Val(LblHabAsignada.Text) Then
            HabitaBut_block(True)
        Else
            HabitaBut_block(False)
        End If
        tlquitar1.Enabled = False
        tlincluir.Enabled = False
    End Sub
    Private Sub HabitaBut_block(ByVal truep As Boolean)
        ' The flag is inverted, so True disables the four controls and False enables them.
        If truep = False Then
            truep = True
        Else
            truep = False
        End If
        cmbtipo.Enabled = truep
        cmbnrocamas.Enabled = truep
        btnhabita.Enabled = truep
        btnplan.Enabled = truep
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then date2.Focus()
    End Sub

    Private Sub date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        ' Only changes made by the user through the focused picker trigger recalculation, so
        ' loading date1 from the database does not.
        If date1.Focused = False Then Exit Sub
        CalcularStatusRegistro()
    End Sub

    'nuevo
    Sub calcularnoches()
        ' Stay types above 1 count in fractions with a minimum of 1; other types take whole nights
        ' between the two dates.
        Dim bin As Integer = EstadiasINT(cmbestadia.Text)
        If bin > 1 Then
            lblcuantoes.Text = "Fracción"
            If CDbl(lblnoches.Text) = 0 Then lblnoches.Text = 1
        Else
            lblcuantoes.Text = "Noches"
            lblnoches.Text = Calcnoches(date1.Value, date2.Value)
        End If
        Label37.Text = lblcuantoes.Text
    End Sub

    Private Sub date2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then tab2.Focus()
    End Sub

    Private Sub date2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date2.ValueChanged
        If date2.Focused = False Then Exit Sub
        CalcularStatusRegistro()
    End Sub


    ''' <summary>
    ''' The day count is truncated toward zero, so a check-out 36 hours before check-in gives -1;
    ''' Str's leading space is dropped by the Integer conversion.
    ''' </summary>
    Public Function Calcnoches(ByVal dInicio As Date, ByVal dFin As Date) As String
        Dim cuantos As Integer = 0
        ' Whole days only: 2 days 23 hours counts as 2.
        cuantos = Str(DateDiff(DateInterval.Second, dInicio, dFin) \ 86400)
        Dim bin As Integer = cuantos
        Return cuantos
    End Function


    'pasa a habitaciones
    Private Sub Btnhabita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhabita.Click
        ' An already open Habitaciones form is closed first so it is prepared afresh for the
        ' current dates.
        If FormIsOpenYet("Habitaciones") Then Habitaciones.Close()
        ' The search label's "0 Encontradas" text stops the dialog from opening and shows a
        ' no-availability message.
        If Label42.Text = "0 Encontradas" Then MsgBox("¡No hay " & cmbtipo.Text & " Encontrada con disponibilidad!", MsgBoxStyle.Exclamation, "No hay disponibilidad") : Exit Sub
        Habitaciones.PreparaEntornoHab("adminpr", 1, date1.Value, date2.Value)
        ' ShowDialog blocks until the room window closes; the plan and price steps below run only
        ' afterwards.
        Habitaciones.ShowDialog() ' segun eso selecciono uno
        'If no cambio entonces verifico el anterior
        If Val(lblidplan.Text) > 0 Then DefinirPlanenBase(CInt(Val(lblidplan.Text)), cmbestadia.Text)
        CalcPlanxprecio() 'Calculamos segun plan
        btnplan.Focus()
    End Sub


End Class
