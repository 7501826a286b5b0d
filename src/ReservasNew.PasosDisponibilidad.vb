' Runs the availability and room-assignment steps of a reservation wizard on this form. Four
' status checks turn indicator images from error to accept and enable the next toolbar button.
' ActivarEfecto moves the floating pointer image onto that button, and Timer1 hides it again.
' BuscarDisponibilidad counts free rooms per type and category and lists them. A chosen plan then
' sets the nightly price, and Incluir creates the reservation header once and adds items.
' IsnEwOrEdit gates every step: 0 does nothing, 1 is a new reservation and 2 is edit. Step state
' lives in label texts read back with Val.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.ComponentModel
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification
Imports ZXing
Imports ZXing.Common
Partial Public Class ReservasNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts three conditions: nights above zero, rooms above zero and guests above zero. Only
    ''' when all three hold (count 3) is the query button enabled. Example: 3 nights, 2 rooms and 0
    ''' guests gives a count of 2, so Tlconsultar is disabled. pbTitular is reset to error here and
    ''' only CheckStatusPaso3 sets it back to accept.
    ''' </summary>
    Public Sub CheckStatusPaso1()
        Dim ncompleterooms As Int16 = 0

        PbFechas.BackgroundImage = My.Resources._error
        PbRooms.BackgroundImage = My.Resources._error
        pbHUespedes.BackgroundImage = My.Resources._error
        pbTitular.BackgroundImage = My.Resources._error


        If Val(lbltnoches.Text) > 0 Then
            ncompleterooms = ncompleterooms + 1
            PbFechas.BackgroundImage = My.Resources.accept
        Else
            ' For stay types 2 or 3 with zero nights, dates still count as complete when check-in
            ' precedes check-out, but PbFechas keeps the error image.
            If EstadiasINT(cmbestadia.Text) = 2 Or EstadiasINT(cmbestadia.Text) = 3 Then
                If dateIn.Value < dateOut.Value Then
                    ncompleterooms = ncompleterooms + 1

                End If
            End If
        End If
        If Val(lblHabitaciones.Text) > 0 Then
            ncompleterooms = ncompleterooms + 1
            PbRooms.BackgroundImage = My.Resources.accept
        End If
        If Val(lblTotHuspedes.Text) > 0 Then
            ncompleterooms = ncompleterooms + 1
            pbHUespedes.BackgroundImage = My.Resources.accept
        End If

        ' With IsnEwOrEdit at 0 no button state is touched, only the indicator images.
        If IsnEwOrEdit > 0 Then
            If IsnEwOrEdit = 1 Then 'new
                If ncompleterooms = 3 Then
                    Tlconsultar.Enabled = True
                    ActivarEfecto(300, 0)
                    lblWay.Text = "Pulse el Botón Consultar disponibilidad para Iniciar"

                Else
                    Tlconsultar.Enabled = False
                End If
            Else
                If ncompleterooms = 3 Then
                    ' In edit mode a missing operator requires authorization through Seguro first.
                    ' If HRespA comes back False, the sub returns before enabling the query
                    ' button, leaving its previous state.
                    If lbloperador.Text = "" Then
                        Seguro(67, "Nueva Reservación")
                        If HRespA = False Then Exit Sub
                        lbloperador.Text = UsuarioEnMemoriaTemporal
                    End If
                    Tlconsultar.Enabled = True
                    ActivarEfecto(300, 0)
                    lblWay.Text = "Pulse el Botón Consultar disponibilidad para Iniciar"
                Else
                    Tlconsultar.Enabled = False
                End If
            End If
        End If

    End Sub
    Public Sub CheckStatusPaso2()
        Dim ncompleterooms As Int16 = 0

        PbhabGet.BackgroundImage = My.Resources._error

        ' Val of an empty label is 0, so with both labels blank this comparison passes. Example: 2
        ' included against 3 required keeps the error image and disables Continuar.
        If Val(lblTotalHabInlcuidas.Text) >= Val(lblrequerida.Text) Then
            ncompleterooms = ncompleterooms + 1
            PbhabGet.BackgroundImage = My.Resources.accept
        End If


        If IsnEwOrEdit > 0 Then
            If ncompleterooms > 0 Then
                ' Once enough rooms are included, querying is closed off and only continuing is
                ' allowed.
                Tlconsultar.Enabled = False
                tlContinuar.Enabled = True
                ActivarEfecto(630, 0)
            Else
                tlContinuar.Enabled = False
            End If

        End If


    End Sub
    Public Sub CheckStatusPaso3()
        Dim ncompleterooms As Int16 = 0

        pbTitular.BackgroundImage = My.Resources._error

        ' A holder or customer id above zero marks the holder as chosen, which enables the
        ' official reservation button.
        If Val(lblidHuspedorCustomer.Text) > 0 Then
            pbTitular.BackgroundImage = My.Resources.accept
            ncompleterooms = ncompleterooms + 1
        End If

        If IsnEwOrEdit > 0 Then
            If ncompleterooms >= 1 Then
                tlReservaOficial.Enabled = True
                ActivarEfecto(357, 0)
            Else
                tlReservaOficial.Enabled = False
            End If

        End If


    End Sub
    Public Sub CheckStatusPaso4()
        Dim ncompleterooms As Int16 = 0

        PbVinculated.BackgroundImage = My.Resources._error

        ' Linked accounts exist when dbCuentas has rows. Select-all is enabled only when the
        ' reservation status maps to 2; otherwise the button keeps its current state.
        If dbCuentas.RowCount > 0 Then
            PbVinculated.BackgroundImage = My.Resources.accept
            ncompleterooms = ncompleterooms + 1
        End If

        If IsnEwOrEdit > 0 Then
            If ncompleterooms > 0 Then
                If StatusReservacINT(lblStatus.Text) = 2 Then
                    TlSeleccAll.Enabled = True
                    ActivarEfecto(510, 0)
                End If
            Else
                TlSeleccAll.Enabled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' The coordinates are horizontal offsets of toolbar buttons. The pointer stays visible until
    ''' the next Timer1 tick hides it and stops the timer.
    ''' </summary>
    Public Sub ActivarEfecto(ncordx As Integer, ncordy As Integer)
        PbFloat.Visible = True
        PbFloat.Left = ncordx
        PbFloat.Top = ncordy
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Sets the extra travel fields to read-only when truep is True. The flight-scope combo gets
    ''' the opposite state.
    ''' </summary>
    Private Sub Lock_Extras(truep As Boolean)

        txtObservaciones.ReadOnly = truep
        txtprocedencia.ReadOnly = truep
        txtaerolinea.ReadOnly = truep
        txtfynumber.ReadOnly = truep
        txthoravuelo.ReadOnly = truep
        txttransportehotel.ReadOnly = truep
        txtequipaje.ReadOnly = truep
        ' Inverts the ByVal parameter locally, so the caller's value is unaffected and the combo
        ' is enabled exactly when the text boxes are editable.
        If truep = False Then

            truep = True
        Else
            truep = False
        End If
        cmbambitofly.Enabled = truep
    End Sub
    Private Sub tlDescartar_Click(sender As Object, e As EventArgs) Handles tlDescartar.Click
        ' MsgBox returns MsgBoxResult, where 7 is No, so declining keeps the process intact.
        Dim D0 As Int16 = MsgBox("¿Confirme que desea descartar el Proceso de Nueva Reserva?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Descartar Proceso")
        If D0 = 7 Then Exit Sub

        lbloperador.Text = ""
        lblStatus.Text = StatusReservacSTR(0)
        tlDescartar.Enabled = False
        TlNew.Enabled = True
        lblWay.Text = "Pulse Nueva Reserva para Iniciar"
        ' Panels are locked and cleared before the buttons are restored, so the wizard returns to
        ' its starting state.
        LockAllPnales()
        ClearPanel1()
        PbResult.BackgroundImage = Nothing
        PbReserva.Value = 0
        Tlconsultar.Image = My.Resources.application_form_magnify
        ' In new mode the pointer goes back to the New button; in edit mode saving is disabled and
        ' editing re-enabled.
        If IsnEwOrEdit = 1 Then
            ActivarEfecto(30, 0)
        ElseIf IsnEwOrEdit = 2 Then
            TlSave.Enabled = False
            TlEdit.Enabled = True
        End If
    End Sub
    Public Sub LockAllPnales()


        PnlReserva.Enabled = False

        PnlFormaliza.Enabled = False
        PnlCuentas.Enabled = False
        tlDescartar.Enabled = False
        PnlHabit.Enabled = False

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        PbFloat.Visible = False
        Timer1.Enabled = False
    End Sub


    ''' <summary>
    ''' Checks every rule rather than stopping at the first failure. One message is shown per
    ''' failing rule and the failures are counted in nStep. Any failure returns False. Example:
    ''' check-in before the cash date with zero guests shows two messages, nStep is 2 and the result
    ''' is False. The cash date is parsed from Main.lblfecaja with CDate, so it depends on the
    ''' current culture.
    ''' </summary>
    Public Function UnivarlValidation() As Boolean
        Dim result As Boolean = True, nStep As Integer = 0


        If dateIn.Value < CDate(Main.lblfecaja.Text) Then
            MsgBox("La fecha de Check-IN no puede ser menor que la fecha de Hoy", MsgBoxStyle.Exclamation, "Error en Fecha de Check-IN")
            nStep = nStep + 1
        End If
        If dateOut.Value < dateIn.Value Then
            MsgBox("La fecha de Check-OUT no puede ser menor que la fecha de Check-IN", MsgBoxStyle.Exclamation, "Error en Fecha de Check-OUT")
            nStep = nStep + 1
        End If
        If Val(lbltnoches.Text) = 0 Then
            MsgBox("¡Es necesario definir las fechas de CheckIN y Check-OUT!", MsgBoxStyle.Exclamation, "Reservaciones")
            dateOut.Focus()
            nStep = nStep + 1
        End If
        If Val(lblTotHuspedes.Text) = 0 Then
            MsgBox("¡Es necesario definir el número de huespedes!", MsgBoxStyle.Exclamation, "Reservaciones")
            nadultos.Focus()
            nStep = nStep + 1
        End If
        If Val(lblHabitaciones.Text) = 0 Then
            MsgBox("¡Es necesario definir el Número de Habitaciones!", MsgBoxStyle.Exclamation, "Reservaciones")
            nHabitaciones.Focus()
            nStep = nStep + 1
        End If


        If nStep > 0 Then result = False

        Return result
    End Function
    ''' <summary>
    ''' The button caption acts as the mode. The initial caption runs the search. After a successful
    ''' search BuscarDisponibilidad changes the caption, so the next click opens the room tab and
    ''' enables the room panel. The comparison is exact, so any caption change breaks this switch.
    ''' </summary>
    Private Sub Tlconsultar_Click(sender As Object, e As EventArgs) Handles Tlconsultar.Click
        Dim bfcek As Boolean
        If IsnEwOrEdit = 0 Then Exit Sub
        If UnivarlValidation() = False Then Exit Sub
        If Tlconsultar.Text = "Consultar disponibilidad para Iniciar" Then
            bfcek = BuscarDisponibilidad()
            If bfcek = True Then ActivarEfecto(212, 0)
        Else
            ActivarEfecto(212, 0)
            tab2.SelectTab(1)
            Tlconsultar.Enabled = False
            PnlHabit.Enabled = True
            cmbtipo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Loops over room types 1 to 5 and categories 1 to 12. For each pair it subtracts the
    ''' reservations returned for the date range from the room count. Positive remainders are summed
    ''' into ncount and listed as rows in dbx. The progress bar advances once per type. The result
    ''' is True only when the requested room count fits within ncount. Example: type 1, category 2
    ''' has 4 rooms and 1 reservation, giving a row "3 … Disponibles". With 2 rooms requested the
    ''' flag turns green and True is returned.
    ''' </summary>
    Friend Function BuscarDisponibilidad() As Boolean

        Dim nCatAll As Integer = 5, nRoomsR As Integer = 3, bProccess As Boolean

        dbx.Columns.Clear()
        dbx.Columns.Add(CStr(0), "")
        ' Rebuilds the list as a single unnamed column sized to the grid width, dropping earlier
        ' results.
        dbx.Columns(0).Width = dbx.Width - 100
        dbx.Rows.Clear()

        Dim rCat As Integer, ncount As Integer = 0
        PbReserva.Maximum = nCatAll
        For I = 1 To nCatAll
            For i2 = 1 To 12
                Dim n2 As String = CStr(i2)
                If I > 0 And CDbl(n2) > 0 Then
                    ' The reservation count is only queried when rooms of this pair exist, which
                    ' saves a query for empty combinations.
                    rCat = ObtieneNroHabitdisponible(I, CInt(n2), CStr(dateIn.Value), CStr(dateOut.Value))
                    If rCat > 0 Then
                        Dim bfk As Integer = ObtieneReservasFechaNew(CStr(dateIn.Value), CStr(dateOut.Value), I, CInt(n2))
                        Dim FinalDisp As Integer = rCat - bfk
                        If FinalDisp > 0 Then
                            ncount += FinalDisp
                            dbx.Rows.Add(CStr(FinalDisp) & " " & TiposHabitacionesSTR(I) & " " & CategoriasHabitacionesSTR(i2) & " Disponibles")
                            ' Refresh repaints the form after each row, so results appear during
                            ' the long loop.
                            Refresh()
                        End If

                    End If
                End If
            Next

            PbReserva.Value = I
        Next
        PbReserva.Value = 0
        ' With no rows, bProccess keeps its default False and the caption is not changed, so the
        ' next click searches again.
        If dbx.Rows.Count = 0 Then

            lblWay.Text = "No hay Habitaciones Disponibles"
            PbResult.BackgroundImage = My.Resources.cross
            Tlconsultar.Image = My.Resources.application_form_magnify

        Else
            lblWay.Text = CStr(ncount) + " Habitaciones Disponibles Encontradas"
            ' ncount sums across all types and categories, so the request passes when enough rooms
            ' exist in total, even if they are spread over several categories.
            If Val(lblHabitaciones.Text) <= ncount Then
                PbResult.BackgroundImage = My.Resources.flag_green
                bProccess = True
                Tlconsultar.Text = "Continuar y Seleccionar Habitaciones"
                lblWay.Text = "Pulse el botón - Continuar y Seleccionar Habitaciones"
                Tlconsultar.Image = My.Resources.accept
                PnlCuentas.Enabled = False
            Else
                PbResult.BackgroundImage = My.Resources._error

            End If


        End If
        Return bProccess
    End Function
    ''' <summary>
    ''' Counts rows in habitas whose hstatusbusy is not 3, filtered by type and category only when
    ''' each is above zero. Example: ntipo 2 with nespacio 0 adds only " and htipo=2". A failed
    ''' connection or any exception returns 0, which callers cannot tell apart from no rooms.
    ''' </summary>
    Public Function ObtieneNroHabitdisponible(ntipo As Integer, nespacio As Integer, Nfechadesde As String, Nfechahasta As String) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim wherestring As String = "", wherestring2 As String = "",
                totalHabitaciones As Integer = 0

            If ntipo > 0 Then wherestring2 = " and htipo=" + CStr(ntipo) + ""
            If nespacio > 0 Then wherestring2 += " and hcat=" + CStr(nespacio)

            MyCommand.CommandText = "select hcode from habitas where hstatusbusy<>3" + wherestring2 + " order by hcat asc"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            totalHabitaciones = MyData.Rows.Count

            CN_Close(CoN)
            Return totalHabitaciones
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' When the form first shows with New available, the pointer highlights that button.
    ''' </summary>
    Private Sub ReservasNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If TlNew.Enabled Then
            ActivarEfecto(25, 0)
        End If

    End Sub

    ''' <summary>
    ''' The guards run in order: quota already reached, missing type, missing category, then no
    ''' availability in lblTCategoria. The first failure shows a message and stops.
    ''' </summary>
    Private Sub btnplan_Click(sender As Object, e As EventArgs) Handles btnplan.Click
        If IsnEwOrEdit = 0 Then Exit Sub
        If Val(lblTotalHabInlcuidas.Text) >= Val(lblrequerida.Text) Then
            MsgBox("¡Ya se incluyeron todas las habitaciones requeridas!", MsgBoxStyle.Exclamation, "Limite de habitaciones alcanzado")
            Exit Sub
        End If
        If TiposHabitacionesINT(cmbtipo.Text) = 0 Then
            MsgBox("¡Debe seleccionar el Tipo de Habitación o Lugar!", MsgBoxStyle.Exclamation, "Faltan los tipos")
            Exit Sub
        End If
        If CategoriasHabitacionesINT(cmbnrocamas.Text) = 0 Then
            MsgBox("¡Debe seleccionar la categoria de habitaciones primero!", MsgBoxStyle.Exclamation, "Faltan las categorías")
            Exit Sub
        End If

        If Val(lblTCategoria.Text) = 0 Then
            MsgBox("¡No hay " + cmbtipo.Text + " " + cmbnrocamas.Text + " Encontrada con disponibilidad!", MsgBoxStyle.Exclamation, "No hay disponibilidad")
            Exit Sub

        End If


        ' Closing an open Planes form first means the dialog is reopened with the category in its
        ' combo Tag and the caller name set below.
        If FormIsOpenYet("Planes") = True Then Planes.Close()

        Planes.cmbaplicplan.Tag = cmbnrocamas.Text

        Planes.lblllamada.Text = "ReservacionesNew"
        Planes.ShowDialog()
        ToolStrip4.Focus()

    End Sub


    ''' <summary>
    ''' Loads plan bfind from planes and fills the plan labels and nightly price. bfind 0 or a
    ''' failed connection leaves the function with its default False. The price column follows the
    ''' stay type: "Estadía Corta" uses pt3, "Estadía Media" uses pt4, and any other type uses pt1
    ''' with pt2 as a second price. On success the subtotal and quantity are recalculated.
    ''' </summary>
    Friend Function DefinirPlanenBase(bfind As Integer, tipoestadia As String) As Boolean
        Dim ena As Boolean
        Dim tasaplanState As Double
        If bfind = 0 Then
            Exit Function
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM planes where pidplan=" + CStr(bfind) + ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                lblidplan.Text = CStr(Val(MyData.Rows(0)("pidplan").ToString))
                lblplanf.Text = MyData.Rows(0)("pdes").ToString()
                Dim pMoneda As Byte = CByte(Val(MyData.Rows(0)("pmoneydif").ToString))
                lbliva.Text = CStr(Val(MyData.Rows(0)("piva").ToString))
                lblotrplan.Text = CategoriasHabitacionesSTR(CInt(Val(MyData.Rows(0)("paplica").ToString)))

                'REVISAR PRECIO EN BASE A TIPO
                Dim Precio1 As Double = CDbl(MyData.Rows(0)("pt1").ToString), Precio2 As Double = 0


                If tipoestadia = "Estadía Corta" Then
                    Precio1 = CDbl(MyData.Rows(0)("pt3").ToString)
                ElseIf tipoestadia = "Estadía Media" Then
                    Precio1 = CDbl(MyData.Rows(0)("pt4").ToString)
                Else
                    Precio1 = CDbl(MyData.Rows(0)("pt1").ToString)
                    Precio2 = CDbl(MyData.Rows(0)("pt2").ToString)
                End If

                ' When the plan's currency differs from the billing currency, the price is
                ' converted with the plan currency's internal rate, then back down with
                ' lblTasaCambioGeneral. When the currencies match, tasaplanState stays 0 and only
                ' the first conversion call runs.
                If lblMonedaFact.Text <> DevMonedaSTR(pMoneda) Then tasaplanState = DevMonedaValorcambioInternaDBL(DevMonedaSTR(pMoneda))
                Precio1 = PriceInDifMoneyUPS(Precio1, tasaplanState)

                If Precio2 > 0 Then Precio2 = PriceInDifMoneyUPS(Precio2, tasaplanState)

                If lblMonedaFact.Text <> DevMonedaSTR(pMoneda) Then
                    Precio1 = PriceInDifMoneyDownS(Precio1, CDbl(lblTasaCambioGeneral.Text))
                    If Precio2 > 0 Then Precio2 = PriceInDifMoneyDownS(Precio2, CDbl(lblTasaCambioGeneral.Text))
                End If
                lblPrecio1.Text = CStr(Precio1)
                lblprecio2.Text = CStr(Precio2)

                ' PrecioAoB selects which of the two plan prices becomes the nightly price; 1
                ' picks the second one.
                If PrecioAoB = 1 Then
                    TxtPrecioNoche.Text = My_Formati(Precio2, decTot, 1)

                Else
                    TxtPrecioNoche.Text = My_Formati(Precio1, decTot, 1)
                End If


                ena = True
                tlEditPrice.Enabled = True
            Else
                ' An unknown plan id clears every plan label and disables price editing, so no
                ' stale price stays on screen.
                lblidplan.Text = CStr(0)
                lblplanf.Text = ""
                lbliva.Text = CStr(0)
                lblotrplan.Text = ""
                lblPrecio1.Text = CStr(0)

                lblprecio2.Text = CStr(0)
                TxtPrecioNoche.Text = CStr(0)
                tlEditPrice.Enabled = False
                ena = False

            End If
            CN_Close(CoN)
            If ena = True Then
                CalcPlanxprecio()
                activarCantidad()
            End If
            Return ena
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Remaining rooms equal required minus included. At 0 the box is left untouched. Example: 3
    ''' required and 1 included gives 2, so the box shows 2 and is enabled for editing. A remainder
    ''' of 1 shows 1 and stays disabled, fixing the quantity.
    ''' </summary>
    Public Sub activarCantidad()
        Dim cantidad As Integer = CInt(Val(lblrequerida.Text) - Val(lblTotalHabInlcuidas.Text))
        If cantidad = 0 Then

            Exit Sub
        End If
        txtcant.Enabled = False
        txtcant.Text = CStr(cantidad)
        If cantidad > 1 Then
            txtcant.Text = CStr(cantidad)
            txtcant.Enabled = True
            txtcant.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Subtotal equals nightly price times nights. A non-numeric price counts as 0, so the include
    ''' button stays disabled. Example: 50 × 3 nights gives 150, enables TlIncluir and builds the
    ''' summary text.
    ''' </summary>
    Friend Sub CalcPlanxprecio()
        TlIncluir.Enabled = False
        Dim Unitario As Double
        If IsNumeric(TxtPrecioNoche.Text) = True Then Unitario = CDbl(TxtPrecioNoche.Text)
        Dim Subt As Double = Unitario * Val(lbltnoches.Text)
        lblSub.Text = My_Formati(Subt, decTot, 1)

        If Subt > 0 Then
            TlIncluir.Enabled = True
            lblIndTotal.Text = "Precio x " & CStr(Val(lbltnoches.Text)) & " " & cmbestadia.Text & " " & lblMonedaFact.Text & " " & lblSub.Text
        End If
    End Sub
    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        Dim KeyAscii As Integer = AscW(e.KeyChar)

        ' Only digits, backspace and Enter pass. Other keys are replaced by ChrW(0), which
        ' suppresses them.
        If (KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8 AndAlso KeyAscii <> 13 Then
            e.KeyChar = ChrW(0)
        End If
        ' Enter adds the room line directly from the quantity box.
        If e.KeyChar = Chr(13) Then

            Incluir()
        End If
    End Sub

    Private Sub txtELreserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrecioNoche.KeyPress
        Dim KeyAscii As Integer = AscW(e.KeyChar)

        ' Decimal separators are rejected as well, so a typed nightly price can only be a whole
        ' number.
        If (KeyAscii < 48 OrElse KeyAscii > 57) AndAlso KeyAscii <> 8 AndAlso KeyAscii <> 13 Then
            e.KeyChar = ChrW(0)
        End If
        ' Enter moves to the quantity box when more than one room remains, otherwise it includes
        ' the line at once.
        If e.KeyChar = Chr(13) Then
            If txtcant.Enabled = True Then
                txtcant.Focus()
            Else
                Incluir()
            End If

        End If
    End Sub
    Private Sub TxtPrecioNoche_TextChanged(sender As Object, e As EventArgs) Handles TxtPrecioNoche.TextChanged
        ' Only recalculates while the user is typing. Programmatic changes in DefinirPlanenBase
        ' and ClearPanel2 call CalcPlanxprecio themselves.
        If TxtPrecioNoche.Focused = True Then CalcPlanxprecio()
    End Sub
    ''' <summary>
    ''' Adds the current plan and price as a reservation item. It first checks: an active mode, a
    ''' non-zero subtotal, availability, status not "Aplicada" and the date and guest rules. The
    ''' quantity must also fit the rooms still required. Example: 3 required, 1 included and a
    ''' quantity of 3 is rejected with the exceeds message.
    ''' </summary>
    Public Sub Incluir()
        If IsnEwOrEdit = 0 Then Exit Sub
        ' lblSub holds formatted text, so CDbl depends on My_Formati producing a culture-parseable
        ' number.
        If CDbl(lblSub.Text) = 0 Then Exit Sub
        If Val(lblTCategoria.Text) = 0 Then Exit Sub
        If lblStatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", MsgBoxStyle.Exclamation, "Reservación Aplicada")
            Exit Sub
        End If
        If UnivarlValidation() = False Then
            Exit Sub
        End If
        ' A non-numeric, zero or negative quantity is reset to 1 before the limit check.
        If IsNumeric(txtcant.Text) = False Then txtcant.Text = CStr(1)
        If CDbl(txtcant.Text) <= 0 Then txtcant.Text = CStr(1)
        Dim cantidad As Integer = CInt(Val(lblrequerida.Text) - Val(lblTotalHabInlcuidas.Text))
        If cantidad = 0 Then
            MsgBox("¡Ya esta asignado el numero maximo de Habitaciones Requeridas!", MsgBoxStyle.Exclamation, "Habitaciones requeridas: " & lblrequerida.Text & ", Asignadas: " & lblTotalHabInlcuidas.Text)
            Exit Sub
        Else
            If CDbl(txtcant.Text) > cantidad Then
                MsgBox("¡El numero maximo de Habitaciones es superior al total Requerido!", MsgBoxStyle.Exclamation, "Habitaciones requeridas: " & lblrequerida.Text & ", Asignadas: " & lblTotalHabInlcuidas.Text)
                Exit Sub
            End If
        End If

        'Reviso si existe la reservacion sino la creo
        Dim pUnitario As Double = CDbl(TxtPrecioNoche.Text), pSubTotal As Double = 0, pimp As Double = 0, ReservaGet As Integer = 0

        ' The reservation header is created only once. Its id is kept in lblIdReservaMain, so
        ' later inclusions attach items to the same reservation. A returned 0 aborts before any
        ' item is added.
        If Val(lblIdReservaMain.Text) = 0 Then lblIdReservaMain.Text = CStr(MadeRersevaLine(lblFechaReserva.Text, lblIngreso.Text, lblSalida.Text, CInt(Val(lbltnoches.Text)), CInt(Val(lblHabitaciones.Text)), CInt(Val(nadultos.Value)), CInt(Val(nkids.Value)), CInt(Val(ninfantes.Value)), lblMonedaFact.Text, CDbl(lblTasaCambioGeneral.Text), CByte(EstadiasINT(cmbestadia.Text))))
        If Val(lblIdReservaMain.Text) = 0 Then
            MsgBox("Imposible generar el Numero de Reserva", MsgBoxStyle.Exclamation, "Error en el proceso")
            Exit Sub
        Else
            AddItem("", CDbl(txtcant.Text), pUnitario, CDbl(lblSub.Text), lblMonedaFact.Text, CDbl(lblTasaCambioGeneral.Text), CInt(Val(lbliva.Text)), CInt(Val(lbltnoches.Text)))
            ' The panel is cleared before activarCantidad so the quantity box reflects the new
            ' remaining count.
            ClearPanel2()

            Call activarCantidad()
            TlIncluir.Enabled = False
            Dim bstatus As Integer = 1
            If Val(lblrequerida.Text) = Val(lblTotalHabInlcuidas.Text) Then bstatus = 2

            ' Re-evaluates steps 2 to 4 after each item, which enables Continuar, the official
            ' reservation and select-all as their conditions become true.
            CheckStatusPaso2()
            CheckStatusPaso3()
            CheckStatusPaso4()
        End If



    End Sub
    ''' <summary>
    ''' Resets the plan and price panel to its empty state. The nightly price ends blank, not "0",
    ''' because the later assignment wins.
    ''' </summary>
    Public Sub ClearPanel2()

        lbliva.Text = ""


        TxtPrecioNoche.Text = CStr(0)
        lblSub.Text = CStr(0)
        lblidplan.Text = CStr(0)
        lblplanf.Text = ""

        cmbtipo.Text = TiposHabitacionesSTR(0)
        cmbnrocamas.Text = CategoriasHabitacionesSTR(0)
        lblIndica.Text = ""
        lblIndTotal.Text = "Precio x Noche x Cantidad Habitaciones"

        lblidplan.Text = CStr(0)
        pbhab1.BackgroundImage = Nothing
        pbHab2.BackgroundImage = Nothing
        lblPrecio1.Text = CStr(0)

        lblprecio2.Text = CStr(0)
        lblTCategoria.Text = CStr(0)
        TxtPrecioNoche.Text = ""

        txtcant.Text = ""

        ' Called explicitly because the price TextChanged handler skips recalculation when the box
        ' is not focused. This leaves a zero subtotal with TlIncluir disabled.
        CalcPlanxprecio()
        cmbtipo.Focus()

    End Sub

End Class
