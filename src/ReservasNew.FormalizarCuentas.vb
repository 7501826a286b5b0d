' Handles the room and linked-account side of a reservation form. It totals the room grid and the
' linked-account grid into labels, in the billing currency and converted by the general exchange
' rate, and it adds or removes rooms. Adding a room reuses a blank account when one exists, saves
' it, links a reservation room line to it and reloads both grids; removing a room blanks its
' account and deletes that line. Availability is the count from ObtieneNroHabitdisponible minus
' the reservation lines whose dates overlap the stay. Several handlers share Slrow1, IsnEwOrEdit
' and EditandoPrecioN, and Slrow1 must be set by a click or key on the room grid before removal.
Imports MySql.Data.MySqlClient
Partial Public Class ReservasNew
    Inherits Form

    ''' <summary>
    ''' Each row adds column 4 (the quantity, taken as 0 when not numeric) times column 7, passed
    ''' through My_Formati with decTot and mode 0. For example, 2 × 35.5 adds 71 to Ttotal. An empty
    ''' or non-numeric column 7 makes CDbl raise an exception.
    ''' </summary>
    Sub SumarHabitaciones()
        Dim Ttotal As Double
        Dim mc As Double
        Dim cant As Double
        Dim i As Integer

        For i = 0 To dbreser.Rows.Count - 1
            cant = 0
            mc = 0
            If IsNumeric(dbreser.Item(4, i).Value) Then cant = dbreser.Item(4, i).Value
            mc = My_Formati(cant * CDbl(dbreser.Item(7, i).Value), decTot, 0)
            Ttotal = Ttotal + mc
        Next

        ' This counts grid rows, not summed quantities; Verificardisponibilidad compares this
        ' label against lblrequerida.
        Me.lblTotalHabInlcuidas.Text = dbreser.Rows.Count
        lblTotalSuma.Text = My_Formati(Ttotal, decTot, 1)

        lblTotalSumaDIV.Text = ""
        If lblMonedaFact.Text <> Mone.ToString Then lblTotalSumaDIV.Text = My_Formati(PriceInDifMoneyUPS(Ttotal, lblTasaCambioGeneral.Text), decTot, 1)

        ' When the billing currency differs from Mone, the converted total is labelled with Mone
        ' and computed by PriceInDifMoneyUPS. Otherwise it is labelled with the billing currency
        ' and computed by PriceInDifMoneyDownS. Both use the rate text in lblTasaCambioGeneral.
        If Me.lblMonedaFact.Text <> Mone.ToString Then
            Label68.Text = Mone.ToString
            lblTotalSumaDIV.Text = My_Formati(PriceInDifMoneyUPS(Ttotal, lblTasaCambioGeneral.Text), decTot, 1)
        Else
            Label68.Text = lblMonedaFact.Text
            lblTotalSumaDIV.Text = My_Formati(PriceInDifMoneyDownS(Ttotal, lblTasaCambioGeneral.Text), decTot, 1)
        End If
    End Sub
    ''' <summary>
    ''' Sums columns 13 and 14 of the linked-account grid, counting non-numeric cells as 0, and
    ''' shows their difference as the balance. For example, 500 and 200 give a balance of 300. Each
    ''' figure is then shown again, converted by the same rate rules as the room total.
    ''' </summary>
    Sub SumarCuentasDone()
        Dim smtcuentas As Double = 0
        Dim Tfacturado As Double = 0
        Dim Tmon1 As Double = 0
        Dim tmon2 As Double = 0

        Dim i As Integer
        For i = 0 To dbCuentas.Rows.Count - 1
            Tmon1 = 0
            tmon2 = 0
            If IsNumeric(dbCuentas.Item(13, i).Value) Then Tmon1 = dbCuentas.Item(13, i).Value
            If IsNumeric(dbCuentas.Item(14, i).Value) Then tmon2 = dbCuentas.Item(14, i).Value

            smtcuentas = smtcuentas + Tmon1
            Tfacturado = Tfacturado + tmon2
        Next

        Me.lblTcuentasVinc.Text = dbCuentas.Rows.Count
        lbltotcuenta1.Text = My_Formati(smtcuentas, decTot, 1)
        lbltotfacturado1.Text = My_Formati(Tfacturado, decTot, 1)
        lbltotalsaldo1.Text = My_Formati(smtcuentas - Tfacturado, decTot, 1)

        ' The rate is refreshed from DevMonedaValorcambioInternaDBL only while the invoiced total
        ' is exactly 0. Once anything is invoiced, the rate already in the label is kept for every
        ' conversion below.
        If Tfacturado = 0 Then Me.lblTasaCambioGeneral.Text = DevMonedaValorcambioInternaDBL(Me.lblMonedaFact.Text)

        If Me.lblMonedaFact.Text <> Mone.ToString Then
            lbltotcuenta1DIV.Text = My_Formati(PriceInDifMoneyUPS(smtcuentas, lblTasaCambioGeneral.Text), decTot, 1)
            lbltotfacturado1DIV.Text = My_Formati(PriceInDifMoneyUPS(Tfacturado, lblTasaCambioGeneral.Text), decTot, 1)
            ' The balance is converted from the label text just written, so the already formatted
            ' value is what gets converted.
            lbltotalsaldo1DIV.Text = My_Formati(PriceInDifMoneyUPS(lbltotalsaldo1.Text, lblTasaCambioGeneral.Text), decTot, 1)
            Label39.Text = Mone.ToString
        Else
            lbltotcuenta1DIV.Text = My_Formati(PriceInDifMoneyDownS(smtcuentas, lblTasaCambioGeneral.Text), decTot, 1)
            lbltotfacturado1DIV.Text = My_Formati(PriceInDifMoneyDownS(Tfacturado, lblTasaCambioGeneral.Text), decTot, 1)
            lbltotalsaldo1DIV.Text = My_Formati(PriceInDifMoneyDownS(lbltotalsaldo1.Text, lblTasaCambioGeneral.Text), decTot, 1)
            Label39.Text = lblMonedaFact.Text
        End If
    End Sub
    ''' <summary>
    ''' Creates nCantidad account-and-room pairs for room nroHab. Each pass saves an account through
    ''' Inst_AddEdit_CuentasVincNew, with the id of a blank account when ObtenerCuentasVincReciclada
    ''' finds one and 0 otherwise. When that save succeeds, it adds the reservation room line that
    ''' points at the account.
    ''' </summary>
    Sub AddItem(nroHab As String, nCantidad As Double, nPrecioUni As Double, Ntotal As Double, Nmoneda As String, ctasacambio As Double, niva As Integer, nNoches As Integer)
        Dim i As Integer = 0
        Dim cta As Double
        Dim idCuenta As Integer

        ' With nCantidad 0 the loop does not run, but both grids are still reloaded below.
        For i = 0 To nCantidad - 1
            cta = CDbl(lblSub.Text)
            ' The lookup runs again on each pass, after the previous pass has saved its account,
            ' so each lookup sees the earlier save.
            idCuenta = ObtenerCuentasVincReciclada()
            If Inst_AddEdit_CuentasVincNew(idCuenta, Val(lblIdReservaMain.Text), lblFechaReserva.Text, lblIngreso.Text, lblSalida.Text, TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text), Val(lblidplan.Text), Val(lbltnoches.Text), nroHab, 0, Val(lblidHuspedorCustomer.Text), DevMonedaID(Nmoneda), ctasacambio, Ntotal, 0, nPrecioUni, 0, EstadiasINT(cmbestadia.Text), niva, CustomerOrHuespedByte(cmbCustomerorHuesped.Text), Val(nadultos.Value), Val(nkids.Value), Val(ninfantes.Value), False) Then
                ' The reused id, or else the id read back here, is the one the reservation room line is linked to.
                Dim IdCta As Integer = If(idCuenta > 0, idCuenta, ObtenerUltimoIDdeloqueSEACreado("cctaid", "cuentavinc"))
                AddOrEditHabitacInReservaNew(False, Val(lblIdReservaMain.Text), IdCta, nroHab, lblIngreso.Text, lblSalida.Text, TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text), EstadiasINT(cmbestadia.Text), 0)
            End If
        Next

        ' Reloading both grids shows the new lines; the totals shown depend on what these reloads
        ' put in the grids.
        LlenarReservasHabitNew(Val(lblIdReservaMain.Text))
        LlenarCuentasVinculadas(Val(lblIdReservaMain.Text))
    End Sub
    Private Sub TlIncluir_Click(sender As Object, e As EventArgs) Handles TlIncluir.Click
        Incluir()
    End Sub
    Private Sub dbreser_Click(sender As Object, e As EventArgs) Handles dbreser.Click
        ' On an empty grid CurrentRow is Nothing, so reading its Index would throw.
        If dbreser.Rows.Count = 0 Then Exit Sub
        ' The row index is kept in Slrow1, which tlRemover_Click reads later.
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)
    End Sub
    Private Sub dbreser_KeyUp(sender As Object, e As KeyEventArgs) Handles dbreser.KeyUp
        If dbreser.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)
    End Sub
    ''' <summary>
    ''' Enables or disables the remove button, but leaves it unchanged while IsnEwOrEdit is 0.
    ''' </summary>
    Private Sub TlLooks(ByVal truep As Boolean)
        If IsnEwOrEdit = 0 Then Exit Sub
        tlRemover.Enabled = truep
    End Sub
    ''' <summary>
    ''' Saves a pre-reservation with id 0 and status 1 through Inst_AddEdit_PreservaNew. Returns the
    ''' id that ObtenerUltimoIDdeloqueSEACreado reads back for prid in prereserv, or 0 if the save
    ''' fails.
    ''' </summary>
    Private Function MadeRersevaLine(ByVal ndatereserva As String, nfcehain As String, nfechaout As String, nnoches As Integer, nnhahitaciones As Integer, nnadultos As Integer, nnkids As Integer, ninfantes As Integer, nmonedax As String, ByVal netasaCambio As Double, ByVal NroINternoEstadia As Byte) As Integer
        Dim nmoneyINT As Byte = DevMonedaID(nmonedax)
        Dim Nstatus As Byte = 1
        Dim nidprereserva As Integer = 0
        If Inst_AddEdit_PreservaNew(0, ndatereserva, nfcehain, nfechaout, nnoches, nnhahitaciones, nnadultos, nnkids, ninfantes, txtObservaciones.Text, txtRifTitular.Text, Val(lblidHuspedorCustomer.Text), txtNombreTitular.Text, 0, nmoneyINT, Nstatus, 0, NroINternoEstadia, UsuarioEnMemoriaTemporal, "", "", "", 0, "", "", "", netasaCambio, 0, True) Then
            nidprereserva = ObtenerUltimoIDdeloqueSEACreado("prid", "prereserv")
        End If
        Return nidprereserva
    End Function

    ''' <summary>
    ''' Needs UnivarlValidation to pass and at least one room row. It then sets the reservation to
    ''' status 2 with its room total, opens the third tab, disables Continuar, enables the
    ''' formalization panel and rechecks step three.
    ''' </summary>
    Private Sub tlFormalizar_Click(sender As Object, e As EventArgs) Handles tlContinuar.Click
        If Not UnivarlValidation() Then Exit Sub
        Dim Nstatus As Byte = 2
        If Val(lblrequerida.Text) <= Val(lblTotalHabInlcuidas.Text) Then Nstatus = 2
        If dbreser.RowCount = 0 Then
            MsgBox("¡Debe definir las cuentas de habitaciones a vincular!", vbExclamation, "Datos de habitaciones Incompletos")
            Exit Sub
        End If
        ' In both cases the amount passed is the one shown against Mone: the plain total when
        ' billing is in Mone, otherwise the converted total that Label68 labels as Mone. Both come
        ' from label text implicitly converted to Double, so the labels must hold parseable
        ' numbers.
        Dim totalsumaff As Double = lblTotalSuma.Text
        If lblMonedaFact.Text <> Mone.ToString Then totalsumaff = lblTotalSumaDIV.Text

        ReservChangueStatus(Val(lblIdReservaMain.Text), Nstatus, totalsumaff)
        ActivarEfecto(308, 0)
        tab2.SelectTab(2)
        tlContinuar.Enabled = False
        PnlFormaliza.Enabled = True
        CheckStatusPaso3()
    End Sub
    Private Sub cmbtipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipo.KeyPress
        ' Enter moves focus along the entry order: type, then beds, then the plan button.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            cmbnrocamas.Focus()
        End If
    End Sub
    Private Sub cmbtipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipo.SelectedIndexChanged
        ' Only changes made while the combo has focus start the check, so filling the combo from
        ' code shows no messages.
        If Not cmbtipo.Focused Then Exit Sub
        Verificardisponibilidad()
    End Sub
    Private Sub cmbnrocamas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbnrocamas.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            btnplan.Focus()
        End If
    End Sub
    Private Sub cmbnrocamas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbnrocamas.SelectedIndexChanged
        If Not cmbnrocamas.Focused Then Exit Sub
        Verificardisponibilidad()
    End Sub
    ''' <summary>
    ''' Sets an accept or error image for each combo. When both type and category resolve to ids, it
    ''' subtracts the overlapping reserved count from ObtieneNroHabitdisponible's count. For
    ''' example, 5 and 3 show "Disponibles (2)". A result of 0 or less shows the "No hay" text with
    ''' a cross and sets lblTCategoria to 0.
    ''' </summary>
    Public Sub Verificardisponibilidad()
        If Not UnivarlValidation() Then Exit Sub
        ' Stops once the included rooms reach the required count, e.g. 3 of 3.
        If Val(lblTotalHabInlcuidas.Text) >= Val(lblrequerida.Text) Then
            MsgBox("¡Ya se incluyeron todas las habitaciones requeridas!", vbExclamation, "Limite de habitaciones alcanzado")
            Exit Sub
        End If

        lblIndica.Text = ""
        pbhab1.BackgroundImage = My.Resources._error
        pbHab2.BackgroundImage = My.Resources._error
        Dim tipo As Integer = Val(TiposHabitacionesINT(cmbtipo.Text))
        If tipo > 0 Then pbhab1.BackgroundImage = My.Resources.accept
        Dim plan As Integer = Val(CategoriasHabitacionesINT(cmbnrocamas.Text))
        If plan > 0 Then pbHab2.BackgroundImage = My.Resources.accept

        ' Without both ids the check ends here: lblIndica stays empty, lblTCategoria keeps its
        ' value and CheckStatusPaso2 is not called.
        If tipo = 0 Or plan = 0 Then Exit Sub
        Dim NoHayDisponibilidad = True
        Dim NroHabdisponible = ObtieneNroHabitdisponible(TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text), lblIngreso.Text, lblSalida.Text)
        If NroHabdisponible > 0 Then
            Dim eganochadas = ObtieneReservasFechaNew(lblIngreso.Text, lblSalida.Text, TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text))
            Dim enRead As Integer = NroHabdisponible - eganochadas
            If enRead > 0 Then
                NoHayDisponibilidad = False
                lblIndica.Text = "Disponibles (" & enRead & ") " & cmbtipo.Text & " " & cmbnrocamas.Text
                lblTCategoria.Text = enRead
            End If
        End If

        If NoHayDisponibilidad Then
            pbHab2.BackgroundImage = My.Resources.cross
            lblIndica.Text = "No hay " & cmbtipo.Text & " " & cmbnrocamas.Text & " Disponibles"
            lblTCategoria.Text = 0
        End If
        CheckStatusPaso2()
    End Sub
    ''' <summary>
    ''' Counts reservlstin rows for the type and category whose stay overlaps the requested one. The
    ''' test is half-open (start &lt; requested end and finish &gt; requested start), so an existing
    ''' 10th–12th stay against a requested 12th–14th stay counts 0. It returns 0 on connection
    ''' failure or any error.
    ''' </summary>
    Public Function ObtieneReservasFechaNew(ByVal ndate1 As String, ByVal ndate2 As String, ByVal ntipo As Integer, ByVal nplan As Integer) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0

        Dim nTotRegistros As Integer = 0
        Try
            ' The strings are converted to dates with the current culture; if a string cannot be
            ' parsed, the Catch returns 0.
            Dim fechaInicio As Date = ndate1
            Dim fechaFin As Date = ndate2

            Dim consulta As String = "SELECT COUNT(ptnrohab) FROM reservlstin WHERE ptipo = @ntipo AND pcate = @nplan AND pdatestart < @fecha_fin AND pdatefinish > @fecha_inicio"
            Using Command As New MySqlCommand(consulta, CoN)
                Command.Parameters.AddWithValue("@ntipo", ntipo)
                Command.Parameters.AddWithValue("@nplan", nplan)
                Command.Parameters.AddWithValue("@fecha_inicio", fechaInicio)
                Command.Parameters.AddWithValue("@fecha_fin", fechaFin)

                ' The shared connection is opened only if it is not already open.
                If CoN.State <> ConnectionState.Open Then CoN.Open()

                Dim result = Command.ExecuteScalar()
                If Not IsDBNull(result) AndAlso result IsNot Nothing Then
                    nTotRegistros = Convert.ToInt32(result)
                End If
            End Using

            Return nTotRegistros
        Catch ex As Exception
            Return 0
        Finally
            ' Finally closes CoN on every path, including the Returns inside the Try.
            CN_Close(CoN)
        End Try

    End Function
    ''' <summary>
    ''' Counts rows of the on-screen room grid, using columns 12 and 13 as check-in and check-out,
    ''' that clash with the given dates for the same type and category. Dates are converted through
    ''' FechaFormatedYMD, and any failure returns 0.
    ''' </summary>
    Public Function ObtieneReservasFechaMontada(ByVal ndate1 As String, ByVal ndate2 As String, ByVal ntipo As Integer, ByVal nplan As Integer) As Integer
        Try
            Dim nCountRegistros As Integer = 0
            For i As Integer = 0 To dbreser.Rows.Count - 1
                Dim fechaInicio As Date = FechaFormatedYMD(ndate1)
                Dim fechaFin As Date = FechaFormatedYMD(ndate2)
                Dim fechaCheckIN As Date = FechaFormatedYMD(dbreser.Item(12, i).Value)
                Dim fechaCheckOut As Date = FechaFormatedYMD(dbreser.Item(13, i).Value)
                Dim fechaTemporal = fechaCheckOut
                Dim esInfo As Boolean = False

                ' Only grid rows of the same type and category count, and only when the start or
                ' end date falls within that row's occupied nights, or the stay spans them.
                If (TiposHabitacionesINT(dbreser.Item(1, i).Value) = ntipo And CategoriasHabitacionesINT(dbreser.Item(2, i).Value) = nplan) Then
                    ' The check-out day is not an occupied night, so a row from the 10th to the
                    ' 13th covers the 10th to the 12th. A request starting on the 13th does not
                    ' count. A request ending on the 10th does count, because the requested end
                    ' date is tested inclusively.
                    fechaTemporal = DateAdd(DateInterval.Day, -1, fechaCheckOut)

                    If (fechaInicio >= fechaCheckIN And fechaInicio <= fechaTemporal) Then
                        esInfo = True
                    ElseIf (fechaFin >= fechaCheckIN And fechaFin <= fechaTemporal) Then
                        esInfo = True
                    ElseIf (fechaInicio < fechaCheckIN And fechaFin > fechaTemporal) Then
                        esInfo = True
                    Else
                        esInfo = False
                    End If

                    If esInfo Then nCountRegistros += 1
                End If
            Next

            Return nCountRegistros
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Editing the price needs edit mode and a chosen plan. The first time, Seguro must set HRespA
    ''' to True before the field is unlocked. After that, EditandoPrecioN skips the prompt on later
    ''' clicks.
    ''' </summary>
    Private Sub DefinirElPrecioManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirElPrecioManualmenteToolStripMenuItem.Click
        If IsnEwOrEdit = 0 Then Exit Sub
        If Val(lblidplan.Text) = 0 Then
            MsgBox("¡Debe seleccionar un plan primero para cambiar su precio!", vbExclamation, "Sin plan seleccionado")
            Exit Sub
        End If
        If EditandoPrecioN Then
            Me.TxtPrecioNoche.ReadOnly = False
            Me.TxtPrecioNoche.Focus()
        Else
            ' HRespA is cleared first, so only Seguro setting it grants access.
            HRespA = False : Seguro(15, "Cambiar precio de Plan de Hospedaje " & Val(lblidplan.Text) & " - " & lblplanf.Text)
            If Not HRespA Then Exit Sub
            Me.TxtPrecioNoche.ReadOnly = False
            EditandoPrecioN = True
            Me.TxtPrecioNoche.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Removes the room at Slrow1. Removal is refused outside edit mode, for status "Aplicada", on
    ''' a No answer, or when column 11 holds an invoiced amount above 0. The account in column 10 is
    ''' blanked first, and only if that succeeds is its reservlstin line deleted. Both grids reload
    ''' and the button is disabled whatever the outcome.
    ''' </summary>
    Private Sub tlRemover_Click(sender As Object, e As EventArgs) Handles tlRemover.Click
        If IsnEwOrEdit = 0 Then
            TlLooks(False)
            Exit Sub
        End If

        If lblStatus.Text = "Aplicada" Then Exit Sub

        Dim rpt As String = MsgBox("¿Desea Eliminar la habitación Seleccionada " & dbreser.Item(2, Slrow1).Value & " " & dbreser.Item(3, Slrow1).Value & "...?", vbQuestion + vbYesNo, "Eliminar habitación dentro de la reserva")
        If rpt = vbNo Then Exit Sub
        Dim cantidadSaldoFacturado As Double = 0
        If IsNumeric(dbreser.Item(11, Slrow1).Value) Then cantidadSaldoFacturado = dbreser.Item(11, Slrow1).Value
        If cantidadSaldoFacturado > 0 Then
            MsgBox("¡No puede eliminar una Cuenta con Saldo Facturado!", vbInformation, "Imposible quitar habitación")
            Exit Sub
        End If

        Dim FechaAlaterna = "01/01/1900 00:00:00"
        If LiberarCuentaAction(Val(dbreser.Item(10, Slrow1).Value)) Then
            If CrearVarios("delete from reservlstin where pidpresereva=" & Val(lblIdReservaMain.Text) & " and pidcuenta=" & Val(dbreser.Item(10, Slrow1).Value), 1) Then
                MsgBox("¡Cuenta y Reservación Removidas Satisfactoriamente!", vbInformation, "Removida del listado")
            End If
        End If
        LlenarReservasHabitNew(Val(lblIdReservaMain.Text))
        LlenarCuentasVinculadas(Val(lblIdReservaMain.Text))
        TlLooks(False)
        CheckStatusPaso2()
    End Sub
    ''' <summary>
    ''' Sets the account's reservation, room, holder, amount and guest fields to zero or empty.
    ''' ObtenerCuentasVincReciclada looks for cidreserva, ctotcuenta, ctipo and ccate all 0, so it
    ''' can hand the account out again.
    ''' </summary>
    Public Function LiberarCuentaAction(ByVal cctaid As Integer) As Boolean
        Dim nsql As String = "UPDATE cuentavinc SET cidreserva=0,ctipo=0,ccate=0,cplan=0,cnoches=0,ctnrohab=''," &
"cidtitular=0,cidcliente=0,cmoneydif=0,ctotcuenta=0,cotromonto=0,cmontorestaurant=0,cone=0,ctwo=0,ctre=0,cfor=0," &
"cadultos=0,ckids=0,cinfantes=0,cpedidopago=0 WHERE cctaid=" & cctaid

        If CrearVarios(nsql, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only a user change clears a holder id that is already chosen, before step three is
    ''' rechecked.
    ''' </summary>
    Private Sub cmbCustomerorHuesped_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCustomerorHuesped.SelectedIndexChanged
        If Not cmbCustomerorHuesped.Focused Then Exit Sub
        If Val(lblidHuspedorCustomer.Text) > 0 Then LimpiarTitular()
        CheckStatusPaso3()
    End Sub

    ''' <summary>
    ''' After validation, saves the reservation header. On success it reloads the accounts, shows
    ''' the fourth tab, reloads the reservation and enables the accounts panel.
    ''' </summary>
    Private Sub tlReservaOficial_Click(sender As Object, e As EventArgs) Handles tlReservaOficial.Click
        If Not UnivarlValidation() Then Exit Sub
        If AlmacenarDatosReserva() Then
            LlenarCuentasVinculadas(Val(lblIdReservaMain.Text))
            MsgBox("¡Proceso de Reserva y Cuentas procesadas Satisfactoriamente!", vbInformation, "Proceso satisfactorio")
            ActivarEfecto(530, 0)
            tab2.SelectTab(3)
            FindReservaLocal(Val(lblIdReservaMain.Text))

            PnlCuentas.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the header over the existing id with the form's fields and lblTotalSuma, raising the
    ''' status to at least 2: a stored 1 becomes 2 and a 3 stays 3. On failure it shows a message
    ''' and returns False.
    ''' </summary>
    Public Function AlmacenarDatosReserva() As Boolean
        AlmacenarDatosReserva = True
        Dim nstus As Byte = StatusReservacINT(lblStatus.Text)
        If nstus < 2 Then nstus = 2
        If Not Inst_AddEdit_PreservaNew(Val(lblIdReservaMain.Text), lblFechaReserva.Text, lblIngreso.Text, lblSalida.Text, Val(lbltnoches.Text), Val(lblHabitaciones.Text), Val(nadultos.Value), Val(nkids.Value), Val(ninfantes.Value), txtObservaciones.Text, txtRifTitular.Text, Val(lblidHuspedorCustomer.Text), txtNombreTitular.Text, lblTotalSuma.Text, DevMonedaID(lblMonedaFact.Text), nstus, CustomerOrHuespedByte(cmbCustomerorHuesped.Text), EstadiasINT(cmbestadia.Text), UsuarioEnMemoriaTemporal, txtprocedencia.Text, txtaerolinea.Text, txtfynumber.Text, AmbitoFlyINT(cmbambitofly.Text), txthoravuelo.Text, txttransportehotel.Text, txtequipaje.Text, lblTasaCambioGeneral.Text, 0, True) Then
            MsgBox("¡No se logró almacenar los datos de la Reserva!", vbExclamation, "Problemas al almacenar los datos") : AlmacenarDatosReserva = False
        End If
    End Function
    Private Sub TlSeleccAll_Click(sender As Object, e As EventArgs) Handles TlSeleccAll.Click
        If dbCuentas.RowCount = 0 Then Exit Sub
        checkCheckIs()
    End Sub
    ''' <summary>
    ''' When the caption reads "Quitar Selección", every column 0 checkbox is cleared; any other
    ''' caption sets them all. The caption then flips, and SeleccionarDocs is called.
    ''' </summary>
    Sub checkCheckIs()
        If dbCuentas.RowCount = 0 Then Exit Sub
        Dim i As Integer
        For i = 0 To dbCuentas.RowCount - 1
            If TlSeleccAll.Text = "Quitar Selección" Then
                If dbCuentas.Item(0, i).Value Then dbCuentas.Item(0, i).Value = False
            Else
                If Not CBool(dbCuentas.Item(0, i).Value) Then dbCuentas.Item(0, i).Value = True
            End If
        Next

        If TlSeleccAll.Text = "Seleccionar Todas" Then
            TlSeleccAll.Text = "Quitar Selección"
        Else
            TlSeleccAll.Text = "Seleccionar Todas"
        End If
        SeleccionarDocs()
    End Sub
    Sub blpoqueotnCtas()
        TlFacturar.Enabled = False
        TlOpenCount.Enabled = False
    End Sub

    Private Sub TlOpenCount_Click(sender As Object, e As EventArgs) Handles TlOpenCount.Click
        MOstrarCUentaUnica()
    End Sub
    ''' <summary>
    ''' Opens the check-in/out dialog only when no save is pending, there are accounts and lblSele
    ''' reads exactly 1. A reservation with status 1 is saved first, which raises it to 2.
    ''' </summary>
    Sub MOstrarCUentaUnica()
        If TlSave.Enabled Then Exit Sub
        If dbCuentas.RowCount = 0 Then Exit Sub
        If Not Val(lblSele.Text) = 1 Then Exit Sub
        If StatusReservacINT(lblStatus.Text) = 1 Then
            If AlmacenarDatosReserva() Then
                LlenarCuentasVinculadas(Val(lblIdReservaMain.Text))
            End If
        End If

        ' Column 17 of row selectedI, not Slrow1, supplies the value the dialog is prepared with.
        CheckInOutDone.PreparaEntornoCheckINOut(Val(dbCuentas.Item(17, selectedI).Value), Val(lblidHuspedorCustomer.Text), CustomerOrHuespedByte(cmbCustomerorHuesped.Text))
        lblCtaNroSelect.Text = ""
        ' Setting this caption makes checkCheckIs clear every checkbox and flip the caption back
        ' to "Seleccionar Todas".
        TlSeleccAll.Text = "Quitar Selección" : checkCheckIs()
        CheckInOutDone.ShowDialog()
        ' Once the modal dialog closes, the invoice and open buttons are disabled.
        blpoqueotnCtas()
    End Sub

    ''' <summary>
    ''' Returns the lowest cctaid of a blank account, or 0 when there is none or the query fails. On
    ''' 0, AddItem reads back the id of the newly created account.
    ''' </summary>
    Private Function ObtenerCuentasVincReciclada() As Integer
        Dim IdCuenta As Integer = 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            ' MyData, MyCommand and MyAdapter are not local, so this call replaces whatever MyData
            ' held before.
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select cctaid from cuentavinc where cidreserva=0 and ctotcuenta=0 and ctipo=0 and ccate=0 order by cctaid asc"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                IdCuenta = Val(MyData.Rows(0).Item("cctaid").ToString)
            End If
            CN_Close(CoN)

            Return IdCuenta
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        Finally
        End Try
    End Function
End Class
