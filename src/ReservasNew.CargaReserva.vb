' Handles the reservation form's opening, closing and "new reservation" steps, and loads a stored
' reservation from the prereserv table into its controls. On load, the combos are filled from the
' Amor lookup arrays and both panels are cleared. If lblIdReservaMain already holds a positive id,
' FindReservaLocal reads that row, and Mi_carga copies it into the controls. The form then
' recomputes nights and rooms, loads the holder, fills the linked rooms and accounts, and
' BloquearSehuntatus enables tabs and panels by status. The mode flag IsnEwOrEdit and the shared
' MyData, MyCommand, MyAdapter and CoN objects carry state between these steps.
Imports Hotel.ModMain
Partial Public Class ReservasNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing always goes through Me.Close, so the FormClosing handler below runs whichever exit
    ''' the user picks.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refreshes Lobby only when that form is open, so it shows any change made here, then disposes
    ''' this form.
    ''' </summary>
    Private Sub ReservasNew_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If FormIsOpenYet("Lobby") Then Lobby.ActualizarLobby()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reuses the menu item's handler so both exits share one path.
    ''' </summary>
    Private Sub cmdexit_Click(sender As System.Object, e As System.EventArgs) Handles cmdexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' A form that already shows a loaded reservation (id above zero) cannot start a new one.
    ''' Otherwise the rest runs only when HRespA is true after Seguro(67, ...) is called.
    ''' </summary>
    Private Sub TlNew_Click(sender As System.Object, e As System.EventArgs) Handles TlNew.Click
        If Val(lblIdReservaMain.Text) > 0 Then Exit Sub
        Seguro(67, "Nueva Reservación")
        If HRespA Then
            lbloperador.Text = UsuarioEnMemoriaTemporal
            TxtPrecioNoche.ReadOnly = True
            ' Mode 1 marks a new record, and status index 1 is the same status BloquearSehuntatus
            ' reopens for editing.
            IsnEwOrEdit = 1
            lblStatus.Text = Amor.StatusReservacSTR(1)
            TlNew.Enabled = False
            PnlReserva.Enabled = True   'Activa @PANELreserva
            tlDescartar.Enabled = True
            ClearPanel1()
            ClearPanel2()
            PbResult.BackgroundImage = Nothing
            lblWay.Text = "Ingrese los Datos para Consultar disponibilidad para Iniciar"
            Tlconsultar.Image = My.Resources.application_form_magnify
            lblFechaReserva.Text = CalcularFechayHoraMas(Main.lblfecaja.Text, TimeOfDay, 0)  'Suma cero para solo formato a la Hora.
            cmbestadia.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets dates to the cash date in Main.lblfecaja and zeroes the counters before recalculating
    ''' nights, guests and rooms, so the derived labels come from the cleared inputs; then empties
    ''' the dbx grid.
    ''' </summary>
    Sub ClearPanel1()
        dateIn.Text = Main.lblfecaja.Text
        dateOut.Text = Main.lblfecaja.Text
        nHabitaciones.Value = 0
        nadultos.Value = 0
        Tlconsultar.Text = "Consultar disponibilidad para Iniciar"
        nkids.Value = 0
        lblIngreso.Text = "---"
        lblSalida.Text = "---"
        LimpiarTitular()
        Calcularnoches()
        SumarHUespedes()
        CalcularNroHabitaciones()
        dbx.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Labels that show the billing currency all copy lblMonedaFact, so the currency is set first
    ''' and the exchange rate is then looked up from it.
    ''' </summary>
    Private Sub ReservasNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dateIn.Text = Main.lblfecaja.Text
        dateOut.Text = Main.lblfecaja.Text
        lblFechaReserva.Text = CalcularFechayHoraMas(Main.lblfecaja.Text, TimeOfDay, 0)  'Suma cero para solo formato a la Hora.
        lblWay.Text = "Pulse Nueva Reserva para Iniciar"
        lblMonedaFact.Text = DevMonedaSTR(MonedReserva)
        lblTasaCambioGeneral.Text = DevMonedaValorcambioInternaDBL(lblMonedaFact.Text)
        Label34.Text = lblMonedaFact.Text
        Label24.Text = lblMonedaFact.Text
        Label69.Text = lblMonedaFact.Text
        Label68.Text = Mone.ToString
        ' Blanked here so the single-account view below opens only if loading the record fills
        ' this label.
        lblCtaNroSelect.Text = ""
        Me.Location = New Point(3, 20)
        Label25.Text = IDpais.ToString
        lblStatus.Text = Amor.StatusReservacSTR(0)

        ' Items are added in the order 0, 3, 2, 1; the shown code picks entries by text, so this
        ' order only affects what the list displays.
        cmbestadia.Items.Clear()
        cmbestadia.Items.Add(Amor.EstadiasSTR(0))
        cmbestadia.Items.Add(Amor.EstadiasSTR(3))
        cmbestadia.Items.Add(Amor.EstadiasSTR(2))
        cmbestadia.Items.Add(Amor.EstadiasSTR(1))
        cmbestadia.Text = Amor.EstadiasSTR(0)

        cmbtipo.Items.Clear()
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(0))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(1))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(2))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(3))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(4))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(5))

        ' Adds the thirteen categories with indexes 0 to 12.
        cmbnrocamas.Items.Clear()
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(0))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(1))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(2))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(3))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(4))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(5))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(6))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(7))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(8))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(9))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(10))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(11))
        cmbnrocamas.Items.Add(Amor.CategoriasHabitacionesSTR(12))

        cmbambitofly.Items.Clear()
        cmbambitofly.Items.Add(Amor.AmbitoFlySTR(0))
        cmbambitofly.Items.Add(Amor.AmbitoFlySTR(1))
        cmbambitofly.Text = Amor.AmbitoFlySTR(0)

        cmbCustomerorHuesped.Items.Clear()
        cmbCustomerorHuesped.Items.Add(Amor.CustomerOrHuespedSTR(0))
        cmbCustomerorHuesped.Items.Add(Amor.CustomerOrHuespedSTR(1))
        cmbCustomerorHuesped.Text = Amor.CustomerOrHuespedSTR(0)

        ' Clearing first and filling the lists with id 0 leaves the form empty; a stored record
        ' then overwrites these values.
        ClearPanel1()
        ClearPanel2()
        LlenarReservasHabitNew(0)
        LlenarCuentasVinculadas(0)

        'Cargar si existe este registro actualmente
        If Val(lblIdReservaMain.Text) > 0 Then
            FindReservaLocal(Val(lblIdReservaMain.Text))
            If Val(lblCtaNroSelect.Text) > 0 Then
                MOstrarCUentaUnica()
            End If
        Else
            ActivarEfecto(30, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when a row with prid = bfind exists. An id of 0, a failed connection or an
    ''' exception returns False, because Exit Function and Nothing both give a Boolean's default.
    ''' The id is an Integer, so only digits are joined into the SQL text.
    ''' </summary>
    Friend Function FindReservaLocal(bfind As Integer) As Boolean
        If bfind = 0 Then Exit Function
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * FROM prereserv where prid=" & bfind & ";"
            MyAdapter.SelectCommand = MyCommand
            ' Resets every field to new-record defaults before the query, so a missing row leaves
            ' a blank form and not the previous record.
            Mi_carga(0)
            Dim Si_esta As Boolean
            Try
                MyAdapter.Fill(MyData)
                Si_esta = False
                If MyData.Rows.Count > 0 Then
                    Si_esta = True 'se encontro un registro solamente
                    ' Overwrites the defaults with the first row's values.
                    Mi_carga(1)
                End If
                ' Closes the connection right after the fill, before the follow-up loading steps.
                CN_Close(CoN)
                Calcularnoches()
                CalcularNroHabitaciones()
                ' The holder combo decides the source: code 1 loads guest data, any other code
                ' loads customer data.
                If Val(lblidHuspedorCustomer.Text) > 0 Then
                    If Amor.CustomerOrHuespedByte(cmbCustomerorHuesped.Text) = 1 Then
                        DatosHuespedesAqui(Val(lblidHuspedorCustomer.Text), 0)
                    Else
                        DatosTitular(Val(lblidHuspedorCustomer.Text), 0)
                    End If
                End If
                SumarHUespedes()
                TlNew.Enabled = False
                LlenarReservasHabitNew(bfind)
                LlenarCuentasVinculadas(bfind)
                BloquearSehuntatus()
                Me.Text = "Registro Existente ID (" & bfind & ")"
                ActivarButtondeFin()
                Return Si_esta
            Catch ex As Exception
                CN_Close(CoN)
                PnlReserva.Enabled = False
                PnlCuentas.Enabled = False
                TlEdit.Enabled = False
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Return Nothing
            End Try
        End If
    End Function
    ''' <summary>
    ''' Maps the status text to what may be edited. Status 1 reopens the reservation panel in mode
    ''' 1. Status 2 with no reserved rooms reopens it in mode 2 on the first tab; with rooms it
    ''' enables Edit on tab 3. Statuses 2 to 4 enable accounts, status 5 only shows tab 3, and any
    ''' other text sets mode 0. The comparison is by string, so lblStatus must hold exactly a
    ''' StatusReservacSTR entry, as Mi_carga sets it.
    ''' </summary>
    Public Sub BloquearSehuntatus()
        TlEdit.Enabled = False
        If lblStatus.Text = Amor.StatusReservacSTR(1) Then
            IsnEwOrEdit = 1
            CheckStatusPaso1()
            If PnlReserva.Enabled = False Then
                PnlReserva.Enabled = True   'Activa @PANELreserva
                tlDescartar.Enabled = True
            End If
        ElseIf lblStatus.Text = Amor.StatusReservacSTR(2) Then
            If dbreser.RowCount = 0 Then
                IsnEwOrEdit = 2
                PnlReserva.Enabled = True
                tab2.SelectTab(0)
                Calcularnoches()
            Else
                TlEdit.Enabled = True
                tab2.SelectTab(3)
            End If
            CheckStatusPaso1()
            PnlCuentas.Enabled = True

        ElseIf lblStatus.Text = Amor.StatusReservacSTR(3) Then
            tab2.SelectTab(3)
            PnlCuentas.Enabled = True
            TlEdit.Enabled = True

        ElseIf lblStatus.Text = Amor.StatusReservacSTR(4) Then
            tab2.SelectTab(3)
            PnlCuentas.Enabled = True

        ElseIf lblStatus.Text = Amor.StatusReservacSTR(5) Then
            tab2.SelectTab(3)
        Else
            IsnEwOrEdit = 0
        End If
    End Sub

    ''' <summary>
    ''' Called with 0 or 1, which convert to False or True: True copies row 0 of MyData into the
    ''' controls, False restores new-record defaults.
    ''' </summary>
    Private Sub Mi_carga(okfind As Boolean) 'finder
        If okfind Then 'Campos con registros, colocarlo los datos de lo ya resservado
            ' Stored numeric codes index the same Amor arrays that filled the combos, so the
            ' resulting text matches a combo item.
            lblStatus.Text = Amor.StatusReservacSTR(Val(MyData.Rows(0)("prstatus").ToString))
            cmbestadia.Text = Amor.EstadiasSTR(Val(MyData.Rows(0)("printerno").ToString))
            ' The stored dates are taken as Date values, and dateIn and dateOut receive them
            ' directly, so no text is parsed under the current culture.
            Dim myFecha As Date = CDate(MyData.Rows(0)("prdatersv"))
            ' Shows the booking timestamp with day first and a 24-hour clock.
            lblFechaReserva.Text = myFecha.ToString("dd/MM/yyyy HH:mm:ss")
            myFecha = CDate(MyData.Rows(0)("prchin"))
            dateIn.Value = myFecha
            myFecha = CDate(MyData.Rows(0)("prchout"))
            dateOut.Value = myFecha
            lbltnoches.Text = Val(MyData.Rows(0)("prfct").ToString)
            nHabitaciones.Value = Val(MyData.Rows(0)("prnrohabita").ToString)
            nadultos.Value = Val(MyData.Rows(0)("pradultos").ToString)
            nkids.Value = Val(MyData.Rows(0)("prkids").ToString)
            ninfantes.Value = Val(MyData.Rows(0)("prinfantes").ToString)
            lblpedido.Text = Val(MyData.Rows(0)("prfully").ToString)
            txtObservaciones.Text = MyData.Rows(0)("prextras").ToString
            lblidHuspedorCustomer.Text = Val(MyData.Rows(0)("pridcliente").ToString)
            txtRifTitular.Text = MyData.Rows(0)("prcicliente").ToString
            txtNombreTitular.Text = MyData.Rows(0)("prname").ToString
            cmbCustomerorHuesped.Text = Amor.CustomerOrHuespedSTR(Val(MyData.Rows(0)("prcampo").ToString))
            cmbambitofly.Text = Amor.AmbitoFlySTR(Val(MyData.Rows(0)("prambitofly").ToString))
            txtprocedencia.Text = MyData.Rows(0)("prlprocedencia").ToString
            txtaerolinea.Text = MyData.Rows(0)("praerolinea").ToString
            txtfynumber.Text = MyData.Rows(0)("prflynumb").ToString
            txthoravuelo.Text = MyData.Rows(0)("prhorafly").ToString
            txttransportehotel.Text = MyData.Rows(0)("prtrasportahotel").ToString
            txtequipaje.Text = MyData.Rows(0)("prequipaje").ToString
            lbloperador.Text = MyData.Rows(0)("pruser").ToString
            ' The stored exchange rate is shown with decTot decimals through My_Formati.
            Dim c111 As Double = MyData.Rows(0)("pretasacambio").ToString
            lblTasaCambioGeneral.Text = My_Formati(c111, decTot, 1)
        Else 'No encontrado, debe colocar en blanco todo (vacios) para el nuevo registro
            lblStatus.Text = Amor.StatusReservacSTR(0)
            lblFechaReserva.Text = CalcularFechayHoraMas(Main.lblfecaja.Text, TimeOfDay, 0)  'Suma cero para solo formato a la Hora.
            cmbestadia.Text = Amor.EstadiasSTR(0)
            dateIn.Value = Main.lblfecaja.Text
            dateOut.Value = Main.lblfecaja.Text
            lbltnoches.Text = 0
            nHabitaciones.Value = 0
            nadultos.Value = 0
            nkids.Value = 0
            ninfantes.Value = 0
            txtObservaciones.Clear()
            lblidHuspedorCustomer.Text = 0
            txtRifTitular.Clear()
            txtNombreTitular.Clear()
            lblpedido.Text = 0
            cmbCustomerorHuesped.Text = Amor.CustomerOrHuespedSTR(0)
            cmbambitofly.Text = Amor.AmbitoFlySTR(0)
            txtprocedencia.Text = ""
            txtaerolinea.Text = ""
            txtfynumber.Text = ""
            txthoravuelo.Text = ""
            txttransportehotel.Text = ""
            txtequipaje.Text = ""
            lbloperador.Text = ""
            ' A new record takes the current rate for the billing currency, as on form load, and
            ' its billed total starts at zero.
            lblTasaCambioGeneral.Text = DevMonedaValorcambioInternaDBL(lblMonedaFact.Text)
            lbltotfacturado1.Text = My_Formati(0, decTot, 1)
        End If
    End Sub
End Class
