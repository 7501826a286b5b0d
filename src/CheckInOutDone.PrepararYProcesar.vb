' Loads a lodging account into the check-in/check-out form, prices the chosen plan in the
' reservation's billing currency, and then runs either the check-in or the check-out.
' PreparaEntornoCheckINOut fills the header labels and, when the local account is found, loads the
' guests and vehicles, applies status-based locking and reprices from the plan id. The methods
' share state through label texts: lblStatus, lblidplan, lbltnoches, lblMonedaFact and
' lblTasaCambioGeneral are written by one method and read by the pricing and processing code.
' tlProcess_Click chooses check-in or check-out from the caption that BlooquearSegunStatus gives
' tlProcess.
Imports MySql.Data.MySqlClient
Partial Public Class CheckInOutDone
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CheckInOutDone_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing here releases the form whenever it closes; the processing branches below also
        ' call Close followed by Dispose.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Must run before the form is shown, because the later steps read the labels filled here. The
    ''' customer type byte is stored as text in lblcustomerorHuespedTipe and is converted back to a
    ''' byte before the holder data is loaded.
    ''' </summary>
    Friend Sub PreparaEntornoCheckINOut(NroCuenta As Int32, cidCliente As Integer, cTipoClienteHisped As Byte)
        lblMonedaFact.Text = DevMonedaSTR(MonedReserva) 'Defimos la Moneda de Facturación de la Reserva
        lblTasaCambioGeneral.Text = DevMonedaValorcambioInternaDBL(lblMonedaFact.Text)
        Label34.Text = lblMonedaFact.Text 'Signo de monedad para el alojamiento
        Label24.Text = lblMonedaFact.Text 'Signo de moneda para los Servicios
        lblNroCuenta.Text = NroCuenta
        cmbestadia.Items.Clear()
        ' Items are added in the order 0, 3, 2, 1, so the combo lists them in that order, and
        ' entry 0 is selected by default.
        cmbestadia.Items.Add(EstadiasSTR(0))
        cmbestadia.Items.Add(EstadiasSTR(3))
        cmbestadia.Items.Add(EstadiasSTR(2))
        cmbestadia.Items.Add(EstadiasSTR(1))
        cmbestadia.Text = EstadiasSTR(0)
        lblidclienteorcustomer.Text = cidCliente
        lblcustomerorHuespedTipe.Text = CustomerOrHuespedSTR(cTipoClienteHisped)

        ' Everything below depends on BuscarCuentaLocal finding the account, which fills labels
        ' such as lblStatus and lblidplan; if it is not found, only the header data set above
        ' remains.
        If BuscarCuentaLocal(Val(lblNroCuenta.Text)) Then
            SumarHUespedes()
            LlenarHuespedes(Val(lblNroCuenta.Text))
            LlenarCars(Val(lblNroCuenta.Text))
            lbltitularReserva.Text = "No Determinado"
            If Val(lblidclienteorcustomer.Text) > 0 Then
                ' Type 1 loads the holder from guest data, and any other type loads it from
                ' customer holder data; an id of 0 or less skips both, so the title stays "No
                ' Determinado".
                If CustomerOrHuespedByte(lblcustomerorHuespedTipe.Text) = 1 Then
                    DatosHuespedesAqui(Val(lblidclienteorcustomer.Text), 0)
                Else
                    DatosTitular(Val(lblidclienteorcustomer.Text), 0)
                End If
            End If
            BlooquearSegunStatus()
            CheckStatusPasoAll()
            OthersA_block(False)
            If Val(lblidplan.Text) > 0 Then 'Esta Identificado el plan
                DefinirPlanenBase(Val(lblidplan.Text), cmbestadia.Text)
                MostrarPictureHabitacion()
                ' CheckStatusPasoAll runs a second time so that the layout reflects the plan and
                ' room just loaded.
                CheckStatusPasoAll() 'Actualizar diseño por Status
            End If
        End If

    End Sub
    ''' <summary>
    ''' Starts fully locked with the Check-IN caption, then unlocks by status. Status 1 enables
    ''' editing and switches the button to Check-OUT, 2 enables editing only, and 3 to 5 stay
    ''' locked. Any other value unlocks all panels and allows Check-IN.
    ''' </summary>
    Sub BlooquearSegunStatus()
        LookPanles(False)
        TlEdit.Enabled = False
        tlProcess.Enabled = False
        tlProcess.Text = "Procesar Check-IN"
        Select Case StatusCuentaByte(lblStatus.Text)
            Case 1  '++++++++++++++++++Ocupado+++++++++++++++++++++++++++++++++++
                TlEdit.Enabled = True
                tlProcess.Enabled = True
                tlProcess.Text = "Procesar Check-OUT"

            Case 2  '++++++++++++++++++Edición(Reservas)+++++++++++++++++++++++++
                TlEdit.Enabled = True

            Case 3   '++++++++++++++++++Vencido(Reserva)+++++++++++++++++++++++++
                '--
            Case 4  '++++++++++++++++++Facturado+++++++++++++++++++++++++
                '--
            Case 5  '++++++++++++++++++Facturado+++++++++++++++++++++++++
                '--
            Case Else
                LookPanles(True)
                tlProcess.Enabled = True
        End Select
    End Sub
    ''' <summary>
    ''' The parameter is the enabled state; True enables all eight containers and False disables
    ''' them.
    ''' </summary>
    Sub LookPanles(falsep As Boolean)
        pnlEstadia.Enabled = falsep
        pnlRooms.Enabled = falsep
        PnlReserva.Enabled = falsep
        Pnlusuarios.Enabled = falsep
        pnlHuesedes.Enabled = falsep
        pnlvehiculos.Enabled = falsep
        ToolStrip5.Enabled = falsep
        ToolStrip6.Enabled = falsep
    End Sub

    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btnHabita_Click(sender As Object, e As EventArgs) Handles btnHabita.Click
        ' An open instance is closed first, so the dialog is prepared fresh with the "checkinNew"
        ' mode and the current in and out dates.
        If FormIsOpenYet("Habitaciones") Then Habitaciones.Close()
        Habitaciones.PreparaEntornoHab("checkinNew", 1, dateIn.Value, dateOut.Value)
        Habitaciones.ShowDialog()
        ' The plan is read again after the room dialog returns, because the room choice can change
        ' the price shown.
        If Val(lblidplan.Text) > 0 Then 'Esta Identificado el plan
            DefinirPlanenBase(Val(lblidplan.Text), cmbestadia.Text)
        End If
        CalcPlanxprecio()
        ' The Tag keeps the room number as chosen at this point.
        lblnrohab.Tag = lblnrohab.Text
        btnplan.Focus()

    End Sub
    ''' <summary>
    ''' The subtotal is the nightly price times the nights. For example, a price of 50 with
    ''' lbltnoches at 3 gives 150, formatted with decTot decimals. A non-numeric price counts as 0,
    ''' which leaves lblIndica unchanged.
    ''' </summary>
    Friend Sub CalcPlanxprecio()
        Dim preciopuro As Double
        If IsNumeric(TxtPrecioNoche.Text) Then preciopuro = TxtPrecioNoche.Text
        Dim totxplan As Double
        totxplan = preciopuro * Val(lbltnoches.Text)
        lblelsub.Text = My_Formati(totxplan, decTot, 1)
        If totxplan > 0 Then lblIndica.Text = "Precio x " & Val(lbltnoches.Text) & " " & cmbestadia.Text & " " & lblMonedaFact.Text & " " & lblelsub.Text
        SumarCuentasDone() 'Toda suma siempre al final
    End Sub

    Private Sub btnplan_Click(sender As Object, e As EventArgs) Handles btnplan.Click
        ' Checked before closing Planes, so an empty room number leaves any open plan form alone.
        If lblnrohab.Text = "" Then
            MsgBox("¡No ha definido el Número de " & lblTipoHabitacion.Text & "!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If FormIsOpenYet("Planes") Then Planes.Close()
        If TiposHabitacionesINT(lblTipoHabitacion.Text) = 0 Then
            MsgBox("¡Debe seleccionar el Tipo de Habitación o Lugar!", MsgBoxStyle.Exclamation, "Faltan los tipos")
        ElseIf CategoriasHabitacionesINT(lblNrocamas.Text) = 0 Then
            MsgBox("¡Debe seleccionar la categoria de habitaciones primero!", MsgBoxStyle.Exclamation, "Faltan las categorías")
        ElseIf lblnrohab.Text = "" Then
            MsgBox("¡No ha definido el Número de " & lblTipoHabitacion.Text & "!", MsgBoxStyle.Exclamation, "Datos incompletos")
        Else

            ' The Tag passes the room category text to the plan dialog, and lblllamada tells it
            ' which screen called it.
            Planes.cmbaplicplan.Tag = lblNrocamas.Text
            Planes.lblllamada.Text = "checknew"
            Planes.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Returns False without touching the labels when the id is 0 or the connection fails. A found
    ''' row fills the plan labels and the nightly price; a missing row resets them to 0 or empty.
    ''' The connection is closed on both the normal and the exception path. On success the subtotal
    ''' is recalculated here as well.
    ''' </summary>
    Friend Function DefinirPlanenBase(bfind As Integer, tipoestadia As String) As Boolean
        If bfind = 0 Then Exit Function

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        DefinirPlanenBase = False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM planes where pidplan=" & bfind & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                'Definimos resultado
                lblidplan.Text = Val(MyData.Rows(0).Item("pidplan").ToString)
                lblplanf.Text = MyData.Rows(0).Item("pdes").ToString
                Dim monplan As Byte = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                lbliva.Text = Val(MyData.Rows(0).Item("piva").ToString)
                lblotrplan.Text = CategoriasHabitacionesSTR(Val(MyData.Rows(0).Item("paplica").ToString))
                Dim precio1 As Double = MyData.Rows(0).Item("pt1").ToString
                Dim precio2 As Double = 0
                'determinamos el precio segun la estadia
                If tipoestadia = "Estadía Corta" Then
                    precio1 = MyData.Rows(0).Item("pt3").ToString
                ElseIf tipoestadia = "Estadía Media" Then
                    precio1 = MyData.Rows(0).Item("pt4").ToString
                Else
                    precio1 = MyData.Rows(0).Item("pt1").ToString
                    precio2 = MyData.Rows(0).Item("pt2").ToString
                End If
                Dim factortax As Double = lblTasaCambioGeneral.Text
                ' Conversion happens only when the plan's currency differs from the billing
                ' currency. The price first goes through the plan currency's rate and then through
                ' the billing rate. precio2 is converted only when it is positive.
                If lblMonedaFact.Text <> DevMonedaSTR(monplan) Then
                    Dim factorplan As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(monplan))
                    precio1 = PriceInDifMoneyUPS(precio1, factorplan)
                    If precio2 > 0 Then precio2 = PriceInDifMoneyUPS(precio2, factorplan)
                    precio1 = PriceInDifMoneyDownS(precio1, factortax)
                    If precio2 > 0 Then precio2 = PriceInDifMoneyDownS(precio2, factortax)
                End If
                ' PrecioAoB = 1 shows the second price; for short and medium stays that value is 0
                ' at this point.
                If PrecioAoB = 1 Then
                    TxtPrecioNoche.Text = My_Formati(precio2, decTot, 1)
                Else
                    TxtPrecioNoche.Text = My_Formati(precio1, decTot, 1)
                End If
                DefinirPlanenBase = True
            Else
                lblidplan.Text = 0
                lblplanf.Text = ""
                lbliva.Text = 0
                lblotrplan.Text = ""
                TxtPrecioNoche.Text = 0
                DefinirPlanenBase = False
            End If
            CN_Close(CoN)
            If DefinirPlanenBase Then CalcPlanxprecio()
        Catch ex As Exception
            CN_Close(CoN)
            DefinirPlanenBase = False
        End Try
    End Function
    ''' <summary>
    ''' Counts the errors so that every date problem is reported in one pass, and returns True only
    ''' when the count is zero. The first comparison converts the label text to a date implicitly.
    ''' </summary>
    Function UnivarlValidation() As Boolean
        UnivarlValidation = True
        Dim errlist As Integer = 0
        If dateIn.Value < Main.lblfecaja.Text Then
            MsgBox("La fecha de Check-IN no puede ser menor que la fecha de Hoy", MsgBoxStyle.Exclamation, "Error en Fecha de Check-IN")
            errlist += 1
        End If

        If dateOut.Value < dateIn.Value Then
            MsgBox("La fecha de Check-OUT no puede ser menor que la fecha de Check-IN", MsgBoxStyle.Exclamation, "Error en Fecha de Check-OUT")
            errlist += 1
        End If
        ' Zero nights means the dates are not yet set, so focus moves to the check-out date.
        If Val(lbltnoches.Text) = 0 Then
            MsgBox("¡Es necesario definir las fechas de CheckIN y Check-OUT!", MsgBoxStyle.Exclamation, "Reservaciones")
            dateOut.Focus()
            errlist += 1
        End If
        If errlist > 0 Then UnivarlValidation = False

    End Function

    ''' <summary>
    ''' Does nothing while TlSave is enabled. Otherwise it branches on the caption that
    ''' BlooquearSegunStatus set.
    ''' </summary>
    Private Sub tlProcess_Click(sender As Object, e As EventArgs) Handles tlProcess.Click
        If TlSave.Enabled Then Exit Sub
        If lblnrohab.Text = "" Then
            MsgBox("¡Debe seleccionar una habitación Específica para vincular a la cuenta!", MsgBoxStyle.Exclamation, "Falta seleccionar la habitación")
            Exit Sub
        End If

        If tlProcess.Text = "Procesar Check-IN" Then
            If dbhuespedes.RowCount = 0 Then
                MsgBox("¡No se ha definido ningún huesped para la Habitación " & lblnrohab.Text & "!", MsgBoxStyle.Exclamation, "Acceso garantizado")
                Exit Sub
            End If


            ' An empty vehicle grid is accepted only when chkcarro is checked.
            If dbcars.RowCount = 0 Then
                If chkcarro.CheckState <> CheckState.Checked Then
                    MsgBox("¡No se han determinado los datos de los Vehiculos vinculados!", MsgBoxStyle.Exclamation, "Falta la validación de los vehiculos")
                    Exit Sub
                End If
            End If
            ' Only after HcaerCheckIN succeeds are the room blocked, the room lock record added
            ' with status 1 and the reservation form refreshed.
            If HcaerCheckIN(Val(lblNroCuenta.Text), lblnrohab.Text, Val(lblidhuesp.Text), Val(lblidclienteorcustomer.Text), CustomerOrHuespedByte(lblcustomerorHuespedTipe.Text)) Then
                Dim setstatus As Byte = 1
                SetBloquearHabitacion(lblnrohab.Text, 1, 0, 0) 'Bloquear la Habitación
                AddReservHabLocki(Val(lblNroCuenta.Text), lblnrohab.Text, lblIngreso.Text, lblSalida.Text, setstatus) 'Colocar a la atura la Habitacion
                'buscamos si la reserva esta ya en uso de alguna habitación
                If VerificarSiestaactaParaDejarEnUso(Val(lblReservaNro.Text)) Then
                    ChangueStatusHospedades(Val(lblReservaNro.Text))
                End If
                ReservasNew.FindReservaLocal(Val(lblReservaNro.Text))
                MsgBox("¡Ya puede dar acceso a los huespedes a la habitación " & lblnrohab.Text, MsgBoxStyle.Information, "Acceso garantizado")
                Me.Close()
                Me.Dispose()
            End If
        Else
            Dim Buutoon As Short = MsgBox("¿Desea realizar el Cierre (Check-Out) de la Habitación " & lblnrohab.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Proceder con el Check-Out")
            If Buutoon = vbNo Then Exit Sub
            ' When the planned departure is after the cash date in Main, a second confirmation is
            ' required before an early check-out.
            If CDate(lblSalida.Text) > Main.lblfecaja.Text Then
                Buutoon = MsgBox("¿La cuenta no esta a tiempo de finalizar aun así desea finalizarla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Proceder con el Check-Out antes de tiempo")
                If Buutoon = vbNo Then Exit Sub
            End If
            If HcaerCheckOUT(Val(lblNroCuenta.Text)) Then
                ReservasNew.FindReservaLocal(Val(lblReservaNro.Text))
                ReiniciarProcesos()
                MsgBox("Proceso de Check-Out Satisfactorio", MsgBoxStyle.Information, "Proceso Satisfactorio")
                Me.Close()
                Me.Dispose()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets prstatus to 3 for the given reservation id and returns whatever CrearVarios reports.
    ''' </summary>
    Function ChangueStatusHospedades(idreserv1 As Integer) As Boolean
        If CrearVarios("Update prereserv Set prstatus=3 where prid=" & idreserv1 & ";", 0) Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
