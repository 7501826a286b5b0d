' Loads, edits and checks one room reservation on this form. It covers the customer who books, the
' guest who stays, the stay dates and room availability. Mi_carga fills the controls from the
' first row of the shared MyData table, or resets them for a new reservation, so MyData must be
' filled before it is called with True. Customer and guest lookups split a pipe-separated record
' into one of two field sets, chosen by a 0/1 side flag, and clear that side when the record is
' empty or malformed. Most input changes end in CalcularStausReserva. ObtieneNroHabitdisponible
' refills MyData, so the loaded reservation row must be read before an availability check runs.
Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With okfind True, copies row 0 of MyData into the controls and turns stored codes into
    ''' display text through the lookup helpers. With False, it sets up a blank new reservation.
    ''' Setting date1, date2 and the numeric boxes fires their ValueChanged handlers, so nights,
    ''' guest total and status are recalculated while loading.
    ''' </summary>
    Private Sub Mi_carga(ByVal okfind As Boolean)
        If okfind = True Then
            lblidreserva.Text = Val(MyData.Rows(0).Item("prid").ToString)
            lblfechareserva.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("prdatersv").ToString)
            date1.Value = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("prchin").ToString)
            date2.Value = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("prchout").ToString)
            nhabitaciones.Value = Val(MyData.Rows(0).Item("prnrohabita").ToString)
            nadultos.Value = Val(MyData.Rows(0).Item("pradultos").ToString)
            nkids.Value = Val(MyData.Rows(0).Item("prkids").ToString)
            txtextras.Text = MyData.Rows(0).Item("prextras").ToString
            lblidclienteA.Text = Val(MyData.Rows(0).Item("pridcliente").ToString)
            txtci.Text = MyData.Rows(0).Item("prcicliente").ToString
            txtnombre.Text = MyData.Rows(0).Item("prname").ToString
            cmbidentifica.Text = DevIdentificaSTR(Val(MyData.Rows(0).Item("pridencliente").ToString))
            txtdir.Text = MyData.Rows(0).Item("prdir").ToString
            txttelcliente.Text = MyData.Rows(0).Item("prtelecliente").ToString
            txtemailcliente.Text = MyData.Rows(0).Item("premailcliente").ToString
            lblidclienteB.Text = Val(MyData.Rows(0).Item("pridhuesped").ToString)
            txtcihuesped.Text = MyData.Rows(0).Item("prprcihuesped").ToString
            txtnhuesped.Text = MyData.Rows(0).Item("prnamehuesped").ToString
            cmbidentifichuesped.Text = DevIdentificaSTR(Val(MyData.Rows(0).Item("pridenhuesped").ToString))
            txttel.Text = MyData.Rows(0).Item("prtelehuesped").ToString
            txtemail.Text = MyData.Rows(0).Item("premailhuesped").ToString
            lblstatus.Text = StatusReservacSTR(Val(MyData.Rows(0).Item("prstatus").ToString))
            ' The amounts are first shown as stored, formatted with decTot decimals. When the
            ' currency differs, the block below overwrites the total and deposit.
            lbltreserva.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("prtotal").ToString), decTot, 1)
            lblabonado.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("prabono").ToString), decTot, 1)
            Lblaplicaparaigtf.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("protrmoneda").ToString), decTot, 1)
            lblmonereserv.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("prmon1").ToString))
            ' When the form's working currency differs from the reservation's currency, total and
            ' deposit are converted with the working currency's internal exchange value, and
            ' Iscambiado records that the shown amounts are converted. Lblaplicaparaigtf keeps the
            ' stored, unconverted figure.
            If LblmonedaProceso.Text <> lblmonereserv.Text Then
                lbltreserva.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("prtotal").ToString), DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text)), decTot, 1)
                lblabonado.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("prabono").ToString), DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text)), decTot, 1)
                Iscambiado = True
            Else
                Iscambiado = False
            End If
            ' The hours are stored as HHmmss, so "130000" shows as "13:00:00".
            Dim bus As String = MyData.Rows(0).Item("prhin").ToString
            ' The empty check keeps a missing hour blank; without it, Left and Mid on "" would
            ' produce "::".
            txthoraingreso.Text = If(bus = "", "", Strings.Left(bus, 2) & ":" & Mid(bus, 3, 2) & ":" & Mid(bus, 5, 2))
            bus = MyData.Rows(0).Item("prhout").ToString
            txthorasalida.Text = If(bus = "", "", Strings.Left(bus, 2) & ":" & Mid(bus, 3, 2) & ":" & Mid(bus, 5, 2))
            cmbambitofly.Text = AmbitoFlySTR(Val(MyData.Rows(0).Item("prambitofly").ToString))
            txtprocedencia.Text = MyData.Rows(0).Item("prlprocedencia").ToString
            txtaerolinea.Text = MyData.Rows(0).Item("praerolinea").ToString
            txtfynumber.Text = MyData.Rows(0).Item("prflynumb").ToString
            txthoravuelo.Text = MyData.Rows(0).Item("prhorafly").ToString
            txttransportehotel.Text = MyData.Rows(0).Item("prtrasportahotel").ToString
            txtequipaje.Text = MyData.Rows(0).Item("prequipaje").ToString
            lbloperador.Text = MyData.Rows(0).Item("pruser").ToString
            ' prcampo chooses who is billed: 0 selects the guest option, any other value selects
            ' the customer option. Label23's exact text is later read by Button1_Click and
            ' txtcihuesped_KeyPress to pick guest or customer lookups.
            lblaquienfactura.Text = Val(MyData.Rows(0).Item("prcampo").ToString)
            If Val(lblaquienfactura.Text) = 0 Then
                rdbut1.Checked = True
                Label23.Text = "ID Huesped"
            Else
                rdbut2.Checked = True
                Label23.Text = "ID Cliente"
            End If
        Else
            ' Defaults for a new reservation: ID 0, one room, one adult, no children, and default
            ' identification, status and flight-scope texts.
            lblidreserva.Text = 0
            lblfechareserva.Text = ""
            ' Both dates start at the date shown in Main's lblfecaja, so the night count starts at
            ' 0 until the user changes a date.
            date1.Value = Main.lblfecaja.Text
            date2.Value = Main.lblfecaja.Text
            nhabitaciones.Value = 1
            nadultos.Value = 1
            nkids.Value = 0
            txtextras.Text = ""
            lblidclienteA.Text = 0
            txtci.Text = ""
            txtnombre.Text = ""
            cmbidentifica.Text = DevIdentificaSTR(0)
            txtdir.Text = ""
            txttelcliente.Text = ""
            txtemailcliente.Text = ""
            lblidclienteB.Text = 0
            txtcihuesped.Text = ""
            txtnhuesped.Text = ""
            cmbidentifichuesped.Text = DevIdentificaSTR(0)
            txttel.Text = ""
            txtemail.Text = ""
            lblstatus.Text = StatusReservacSTR(0)
            lbltreserva.Text = 0
            lblabonado.Text = 0
            Lblaplicaparaigtf.Text = 0
            Iscambiado = False
            ' A new reservation takes the working currency, so no conversion applies and
            ' Iscambiado stays False.
            lblmonereserv.Text = LblmonedaProceso.Text
            txthoraingreso.Text = ""
            txthorasalida.Text = ""
            cmbambitofly.Text = AmbitoFlySTR(0)
            txtprocedencia.Text = ""
            txtaerolinea.Text = ""
            txtfynumber.Text = ""
            txthoravuelo.Text = ""
            txttransportehotel.Text = ""
            txtequipaje.Text = ""
            lbloperador.Text = ""
            lblaquienfactura.Text = 0
            rdbut1.Checked = True
            Label23.Text = "ID Huesped"
        End If
    End Sub
    ''' <summary>
    ''' The Focused check means only a user click acts. Checked changes made in code, such as in
    ''' Mi_carga, are ignored. Choosing the guest sets the billing flag to 0.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbut1.CheckedChanged
        If rdbut1.Focused = False Then
            Exit Sub
        End If
        Label23.Text = "ID Huesped"
        lblaquienfactura.Text = 0
    End Sub
    ''' <summary>
    ''' Billing the customer sets the flag to 1. If a customer name is present, it copies the
    ''' customer's ID, document, name, identification type, phone and email into the guest fields,
    ''' so the customer is also recorded as the guest. The guest side has no address box, so the
    ''' address is not copied.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles rdbut2.CheckedChanged
        If rdbut2.Focused = False Then
            Exit Sub
        End If
        Label23.Text = "ID Cliente"
        lblaquienfactura.Text = 1
        If txtnombre.Text <> "" Then
            lblidclienteB.Text = lblidclienteA.Text
            txtcihuesped.Text = txtci.Text
            txtnhuesped.Text = txtnombre.Text
            cmbidentifichuesped.Text = cmbidentifica.Text
            txttel.Text = txttelcliente.Text
            txtemail.Text = txtemailcliente.Text
        End If
        Call CalcularStausReserva()
    End Sub
    ''' <summary>
    ''' Opens the search dialog that matches Label23: the guest list when billing the guest,
    ''' otherwise the customer list. Status is recalculated afterward either way.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Label23.Text = "ID Huesped" Then
            Huespedes.lblllamada.Text = "Prereserva"
            Call Huespedes.ShowDialog()
            ' If lblidclienteB holds a positive ID after the dialog closes, the guest is reloaded
            ' by that ID with op 0.
            If Val(lblidclienteB.Text) > 0 Then
                Call DatosHuespedesAqui(Val(lblidclienteB.Text), 0)
            End If
        Else
            ' The chkopcion text tells listaClientes which caller opened it, so these strings must
            ' match what that form expects.
            listaClientes.chkopcion.Text = "reservaciones1"
            Call listaClientes.ShowDialog()
        End If
        Call CalcularStausReserva()
    End Sub
    ''' <summary>
    ''' The same customer list is opened with "reservaciones0" for the booking-customer side.
    ''' </summary>
    Private Sub btnlugar_Click(sender As Object, e As EventArgs) Handles btnlugar.Click
        listaClientes.chkopcion.Text = "reservaciones0"
        Call listaClientes.ShowDialog()
        Call CalcularStausReserva()
    End Sub
    ''' <summary>
    ''' Enter in the guest document box looks up the guest, or the customer when billing the
    ''' customer, and puts the result on the guest side.
    ''' </summary>
    Private Sub txtcihuesped_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcihuesped.KeyPress
        If e.KeyChar = Chr(13) Then
            ' With the customer document empty, the guest fields are cleared and no lookup runs.
            If txtci.Text = "" Then
                Call LimpiarClientes(1)
                Exit Sub
            End If
            If e.KeyChar = Chr(13) Then
                ' Lookups happen only in edit mode, while tlsave is enabled.
                If tlsave.Enabled = True Then
                    If txtcihuesped.Text = "" Then
                        Call LimpiarClientes(1)
                        Exit Sub
                    End If
                    If Label23.Text = "ID Huesped" Then
                        Call DatosHuespedesAqui(txtcihuesped.Text, 1)
                    Else
                        Call DatosClientesAqui(txtcihuesped.Text, 1, 1)
                    End If
                    ' Not found leaves the guest ID at 0, so the guest fields are unlocked and
                    ' focus moves to the identification type to register a new guest. Found locks
                    ' them and moves focus to the toolbar.
                    If Val(lblidclienteB.Text) = 0 Then
                        Call HuespedLock(False)
                        cmbidentifichuesped.Focus()
                    Else
                        Call HuespedLock(True)
                        ToolStrip1.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the customer document box looks up the customer. If none is found, the fields are
    ''' unlocked for entry; otherwise they are locked and focus moves to the billing choice.
    ''' </summary>
    Private Sub txtci_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtci.KeyPress
        If e.KeyChar = Chr(13) Then
            If tlsave.Enabled = True Then
                If txtci.Text = "" Then
                    Call LimpiarClientes(1)
                    Exit Sub
                End If
                Call DatosClientesAqui(txtci.Text, 1, 0)
                If Val(lblidclienteA.Text) = 0 Then
                    Call CustomerLock(False)
                    cmbidentifica.Focus()
                Else
                    Call CustomerLock(True)
                    rdbut1.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up a customer by document and writes it to the customer side (Donde 0) or the guest
    ''' side (any other value). op is passed unchanged to ObtenerDatosdeClientes.
    ''' </summary>
    Friend Sub DatosClientesAqui(ByVal bfind As String, ByVal op As Integer, ByVal Donde As Int16)
        If bfind = "" Then
            Exit Sub
        End If
        ' Dots and dashes are removed, so " 12.345.678-9 " becomes "123456789" before the search.
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        Dim datosCliente As String = ObtenerDatosdeClientes(bfind, op)
        Try
            If datosCliente = "" Then
                Call LimpiarClientes(Donde)
            Else
                ' Record layout used here: 0 ID, 1 name, 2 document, 3 address, 4 phone, 5 email,
                ' 10 identification code. Only the customer side takes the address.
                Dim V() As String = Split(datosCliente, "|")
                If Donde = 0 Then
                    lblidclienteA.Text = Val(V(0))
                    txtci.Text = V(2)
                    txtnombre.Text = V(1)
                    txtdir.Text = V(3)
                    txttelcliente.Text = V(4)
                    txtemailcliente.Text = V(5)
                    cmbidentifica.Text = DevIdentificaSTR(Val(V(10)))
                Else
                    lblidclienteB.Text = Val(V(0))
                    txtcihuesped.Text = V(2)
                    txtnhuesped.Text = V(1)
                    txttel.Text = V(4)
                    txtemail.Text = V(5)
                    cmbidentifichuesped.Text = DevIdentificaSTR(Val(V(10)))
                End If
                Dim vnum1 As Double = 0.0
                Dim vnum2 As Double = 0.0
                Dim vnum3 As Double = 0.0
                If IsNumeric(V(6)) = True Then
                    vnum1 = V(6)
                End If
                If IsNumeric(V(7)) = True Then
                    vnum2 = V(7)
                End If
                If IsNumeric(V(8)) = True Then
                    vnum3 = V(8)
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as a record with fewer than eleven fields making V(10) out of
            ' range, clears the side named by Donde.
            Call LimpiarClientes(Donde)
        End Try
    End Sub
    ''' <summary>
    ''' Clears one side's ID and details but keeps the document number typed, so a new entry can
    ''' continue from it. The identification combo is reset to the default only when it is blank.
    ''' </summary>
    Private Sub LimpiarClientes(ByVal donde As Int16)
        If donde = 0 Then
            lblidclienteA.Text = 0
            txtnombre.Clear()
            txtdir.Clear()
            txttelcliente.Clear()
            txtemailcliente.Clear()
            If cmbidentifica.Text = "" Then
                cmbidentifica.Text = DevIdentificaSTR(0)
            End If
        Else
            lblidclienteB.Text = 0
            txtnhuesped.Clear()
            If cmbidentifichuesped.Text = "" Then
                cmbidentifichuesped.Text = DevIdentificaSTR(0)
            End If
            txttel.Clear()
            txtemail.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Loads a guest into the guest side. op 0 is used with an ID from the dialog and op 1 with a
    ''' typed document. This record puts the identification code at field 3.
    ''' </summary>
    Friend Sub DatosHuespedesAqui(ByVal bfind As String, ByVal op As Integer)
        If bfind = "" Then
            Exit Sub
        End If
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        Dim datosHuesped As String = ObtenerDatosHuespeden1Linea(bfind, op)
        Try
            If datosHuesped = "" Then
                Call LimpiarClientes(1)
            Else
                Dim V() As String = Split(datosHuesped, "|")
                lblidclienteB.Text = Val(V(0))
                txtcihuesped.Text = V(2)
                txtnhuesped.Text = V(1)
                txttel.Text = V(4)
                txtemail.Text = V(5)
                cmbidentifichuesped.Text = DevIdentificaSTR(Val(V(3)))
                ' A positive field 6 marks the guest as blocked, and field 7 is shown as the
                ' reason. Otherwise the alert is cleared.
                If Val(V(6)) > 0 Then
                    lblalerta.Text = "Huesped Bloqueado por " & V(7)
                Else
                    lblalerta.Text = ""
                End If
            End If
        Catch ex As Exception
            Call LimpiarClientes(1)
        End Try
    End Sub
    ''' <summary>
    ''' Guards run in order: already editing, no reservation loaded (ID 0), status "Aplicada", then
    ''' user confirmation.
    ''' </summary>
    Private Sub tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If tlsave.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidreserva.Text) = 0 Then
            Exit Sub
        End If
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", MsgBoxStyle.Exclamation, "Retención Aplicada")
            Exit Sub
        End If
        Dim est78 As Integer = MsgBox("¿Desea Modificar los datos de la Reservación " & lblidreserva.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar datos de Reserva")
        If est78 = vbNo Then
            Exit Sub
        End If
        ' Seguro must leave HRespA True for the edit to continue.
        Call Seguro(67, "Modificar los datos de la Reservación " & lblidreserva.Text & " - " & txtnombre.Text)
        If HRespA = False Then
            Exit Sub
        End If
        ' Unlocks the data controls, switches the toolbar to save/cancel only, and sets Toacc to 1
        ' for the save step to read.
        Call Ctrls_block(False)
        Call Habita_block(True)
        Call TlLooks(False)
        tlsave.Enabled = True : tlcancel.Enabled = True : tledit.Enabled = False : tlkill.Enabled = False : tlaumentarsaldo.Enabled = False : tldisminuyesaldo.Enabled = False
        Call LocalHabitaclear()
        Toacc = 1
        date1.Focus()
    End Sub
    ''' <summary>
    ''' Enter moves focus through date1, date2, rooms, adults, children and extras, in that order.
    ''' </summary>
    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            date2.Focus()
        End If
    End Sub
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        Call calcularnoches()
    End Sub
    ''' <summary>
    ''' Both date handlers share this, so nights, the check-in/out labels and the status stay in
    ''' step with either date.
    ''' </summary>
    Sub calcularnoches()
        lbltnoches.Text = Calcnoches(date1.Value, date2.Value)
        lblcheckin1.Text = date1.Value
        lblchecout1.Text = date2.Value
        Call CalcularStausReserva()
    End Sub
    Private Sub date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(13) Then
            nhabitaciones.Focus()
        End If
    End Sub
    Private Sub date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged
        Call calcularnoches()
    End Sub
    ''' <summary>
    ''' Whole days between the two dates, from seconds with integer division. 10:00 on day 1 to
    ''' 09:00 on day 3 is 169200 s, and 169200 \ 86400 = 1 night. An end date before the start gives
    ''' a negative count.
    ''' </summary>
    Public Function Calcnoches(ByVal dInicio As Date, ByVal dFin As Date) As String
        Dim vd As Integer = 0
        vd = Str(DateDiff("s", dInicio, dFin) \ 86400)
        Dim mystr As Integer = vd
        Return vd
    End Function
    Private Sub nadultos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nadultos.KeyPress
        If e.KeyChar = Chr(13) Then
            nkids.Focus()
        End If
    End Sub
    Private Sub nadultos_ValueChanged(sender As Object, e As EventArgs) Handles nadultos.ValueChanged
        ' The total is adults plus children, e.g. 2 + 1 = 3. The nkids handler computes the same
        ' value.
        lblthuespedes.Text = Val(nadultos.Value) + Val(nkids.Value)
        Call CalcularStausReserva()
    End Sub
    Private Sub nkids_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nkids.KeyPress
        If e.KeyChar = Chr(13) Then
            txtextras.Focus()
        End If
    End Sub
    Private Sub nkids_ValueChanged(sender As Object, e As EventArgs) Handles nkids.ValueChanged
        lblthuespedes.Text = Val(nadultos.Value) + Val(nkids.Value)
        Call CalcularStausReserva()
    End Sub
    Private Sub nhabitaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nhabitaciones.KeyPress
        If e.KeyChar = Chr(13) Then
            nadultos.Focus()
        End If
    End Sub
    Private Sub nhabitaciones_ValueChanged(sender As Object, e As EventArgs) Handles nhabitaciones.ValueChanged
        Call CalcularStausReserva()
    End Sub
    Private Sub txtci_LostFocus(sender As Object, e As EventArgs) Handles txtci.LostFocus
        Call CalcularStausReserva()
    End Sub
    Private Sub txtcihuesped_LostFocus(sender As Object, e As EventArgs) Handles txtcihuesped.LostFocus
        Call CalcularStausReserva()
    End Sub
    ''' <summary>
    ''' Delegates to the menu item so exit logic has one place.
    ''' </summary>
    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Checks that nights and guests are set, then shows how many rooms of the chosen type and
    ''' category are free. The error image and "0 Encontradas" remain unless a positive count is
    ''' found.
    ''' </summary>
    Public Sub Verificardisponibilidad()
        Call CalcularStausReserva()
        If Val(lbltnoches.Text) = 0 Then
            MsgBox("¡Es necesario definir las fechas de CheckIN y Check-OUT!", MsgBoxStyle.Exclamation, "Reservaciones")
            tab2.SelectTab(2)
            date1.Focus()
            Exit Sub
        End If
        If Val(lblthuespedes.Text) = 0 Then
            MsgBox("¡Es necesario definir el número de huespedes!", MsgBoxStyle.Exclamation, "Reservaciones")
            nadultos.Focus()
            tab2.SelectTab(2)
            Exit Sub
        End If
        lbla.Text = "-" : lblb.Text = "-"
        picthabit.BackgroundImage = My.Resources._error
        Label42.Text = "0 Encontradas"
        lblindica.Text = "Defina el Tipo, Categoria y estadía a Definir"
        ' Each combo must map to a positive code to earn ":)". If either is missing, the method
        ' stops with the prompt text.
        If Val(TiposHabitacionesINT(cmbtipo.Text)) > 0 Then
            lbla.Text = ":)"
        End If
        If Val(CategoriasHabitacionesINT(cmbnrocamas.Text)) > 0 Then
            lblb.Text = ":)"
        End If
        If lbla.Text <> ":)" Or lblb.Text <> ":)" Then
            Exit Sub
        End If
        ' The not-available message is set first and replaced only when rooms are found.
        lblindica.Text = "No hay " & cmbtipo.Text & " " & cmbnrocamas.Text & " Disponibles"
        Dim vc As Integer = ObtieneNroHabitdisponible(TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text), date1.Value, date2.Value, txthoraingreso.Text, txthorasalida.Text)
        If vc > 0 Then
            Dim vcr As Integer = ObtieneReservasFechaMontada(date1.Value, date2.Value, TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text))
            ' Free rooms minus reservations already placed on the range, e.g. 5 - 2 = 3 shows "3
            ' Encontradas". Zero or less keeps the not-available message.
            Dim OKHabita As Integer = vc - vcr
            If OKHabita > 0 Then
                Label42.Text = OKHabita & " Encontradas"
                picthabit.BackgroundImage = My.Resources.accept
                lblindica.Text = "Disponibles (" & OKHabita & ") " & cmbtipo.Text & " " & cmbnrocamas.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 when the connection fails or any error occurs. Otherwise it returns how many
    ''' matching rooms pass the time-range check.
    ''' </summary>
    Function ObtieneNroHabitdisponible(ByVal ntipo As Integer, ByVal nespacio As Integer, ByVal Nfechadesde As String, ByVal Nfechahasta As String, ByVal Nhoradesde As String, ByVal NhoraHasta As String) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Try
            ' This replaces the shared MyData, discarding any reservation row Mi_carga read from
            ' it.
            MyData = New DataTable : MyCommand.Connection = CoN
            Dim sqlCounterbloq As String = ""
            Dim sqlfilter As String = ""
            ' A type or category of 0 adds no filter, so every room whose hstatusbusy is not 3 is
            ' considered.
            If ntipo > 0 Then
                sqlfilter = " and htipo=" & ntipo & ""
            End If
            If nespacio > 0 Then
                sqlfilter = sqlfilter & " and hcat=" & nespacio
            End If
            MyCommand.CommandText = "select hcode from habitas where hstatusbusy<>3" & sqlfilter & " order by hcat asc;"
            MyAdapter.SelectCommand = MyCommand : MyAdapter.Fill(MyData)
            ' The room codes are copied into an off-screen grid, so the per-room checks do not
            ' depend on MyData.
            Dim grdHabitaReserva As New DataGridView
            grdHabitaReserva.Columns.Clear()
            For e As Integer = 0 To 3
                grdHabitaReserva.Columns.Add(e, "list" & e)
            Next
            grdHabitaReserva.Rows.Clear()
            grdHabitaReserva.AllowUserToAddRows = False
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    grdHabitaReserva.Rows.Add(MyData.Rows(i).Item("hcode").ToString)
                Next
            End If
            ' The connection is closed before the per-room checks start.
            CN_Close(CoN)
            If grdHabitaReserva.RowCount = 0 Then
                Return 0
            Else
                Dim h01 As Integer = 0
                For i As Integer = 0 To grdHabitaReserva.RowCount - 1
                    ' Rooms for which FindReservaTimes returns False are counted. For example,
                    ' four rooms with one True result give 3.
                    If FindReservaTimes(grdHabitaReserva.Item(0, i).Value, Nfechadesde, Nfechahasta, Nhoradesde, NhoraHasta) = False Then
                        h01 += 1
                    End If
                Next
                Return h01
            End If
        Catch ex As Exception
            ' After an error the connection is closed and 0 is returned, which the caller shows as
            ' none available.
            CN_Close(CoN)
            Return 0
        End Try
    End Function
End Class
