' Handles room availability and room assignment for a reservation on the admin form. Changing the
' room type or category runs Verificardisponibilidad, which subtracts overlapping bookings
' (ObtieneReservasFecha) from the room count (ObtieneNroHabitdisponible) and shows the result only
' when TotalizarHabitacionesDisponibles is also positive. DefinirPlanenBase loads a plan's price,
' and CalcPlanxprecio multiplies it by the nights and enables tlincluir, whose handler adds the
' room to the dbreser grid and saves it. The query methods share the form-level CoN, MyCommand,
' MyAdapter and MyData objects, so each one opens the connection, refills MyData and closes the
' connection in turn. Label42's text "0 Encontradas" serves as the flag for no confirmed
' availability.
Imports System.Net.Mail
Imports System.Data
Imports System.Math
Imports MySql.Data.MySqlClient
Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts rooms of the given htipo and hcat whose hstatusbusy is 0 by filling MyData and taking
    ''' its row count. It returns 0 when the connection fails or the query throws.
    ''' Verificardisponibilidad uses the count only as a gate: it must be positive before a result
    ''' is shown, but the number displayed comes from a different subtraction.
    ''' </summary>
    Private Function TotalizarHabitacionesDisponibles(ByVal etipo As Integer, ByVal ecamas As Integer) As Integer
        Dim nrows As Integer

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Try
            ' MyData is shared with the other query methods, so a new table is created on each
            ' call; Fill on the old table would add these rows to the previous result.
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select hstatusbusy from habitas where hstatusbusy=0 and htipo=" & etipo & " and hcat=" & ecamas & " order by hcat asc;"

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            nrows = 0
            If MyData.Rows.Count > 0 Then
                nrows = MyData.Rows.Count

            End If
            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
            Return nrows
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try


    End Function

    ''' <summary>
    ''' Loads "&lt;room&gt;.jpg" from the Places folder under RutaMain and EmpFolder, using the room
    ''' number in lblnrohab. For example, room 105 reads ...Places\105.jpg. The box is cleared
    ''' first, so an empty room number, a missing file or a load error all leave it blank.
    ''' </summary>
    Friend Sub MostrarPictureHabitacion()
        pbpicture.Image = Nothing
        If lblnrohab.Text = "" Then Exit Sub
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder + "Places\" _
           & lblnrohab.Text & ".jpg") = True Then
            Try
                pbpicture.Image = Returnimage(lblnrohab.Text, RutaMain.ToString & EmpFolder + "Places\", ".jpg")
            Catch ex As Exception
                pbpicture.Image = Nothing
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Opens the Planes dialog for the current room selection. Type, category, availability and
    ''' room number are checked in that order, and the handler stops with a message at the first one
    ''' that is missing.
    ''' </summary>
    Private Sub btnaddplan_Click(sender As Object, e As EventArgs) Handles btnplan.Click
        If TiposHabitacionesINT(cmbtipo.Text) = 0 Then
            MsgBox("¡Debe seleccionar el Tipo de Habitación o Lugar!", vbExclamation, "Faltan los tipos")
            Exit Sub
        End If

        If CategoriasHabitacionesINT(cmbnrocamas.Text) = 0 Then
            MsgBox("¡Debe seleccionar la categoria de habitaciones primero!", vbExclamation, "Faltan las categorías")
            Exit Sub
        End If
        If Label42.Text = "0 Encontradas" Then
            MsgBox("¡No hay " & cmbtipo.Text & " Encontrada con disponibilidad!", vbExclamation, "No hay disponibilidad")
            Exit Sub
        End If


        If lblnrohab.Text = "" Then
            MsgBox("¡No ha definido el Número de " & cmbtipo.Text & "!", vbExclamation, "Datos incompletos")
            Exit Sub
        End If

        ' ShowDialog cannot be called on a form that is already visible, so any open Planes window
        ' is closed before it is shown modally.
        If FormIsOpenYet("Planes") = True Then
            Planes.Close()
        End If

        ' The selected category text goes in the Tag and lblllamada marks this form as the caller;
        ' both are set before ShowDialog blocks.
        Planes.cmbaplicplan.Tag = cmbnrocamas.Text
        Planes.lblllamada.Text = "adminpr"
        Planes.ShowDialog()
        ToolStrip4.Focus()


    End Sub


    ''' <summary>
    ''' Loads plan bfind from planes into the plan labels and puts the price for the stay type into
    ''' txtELreserva. It returns True when the row exists and False when it is not found or the
    ''' query throws. A zero bfind or a failed connection exits without assigning a result, so the
    ''' function returns the Boolean default, False.
    ''' </summary>
    Friend Function DefinirPlanenBase(ByVal bfind As Integer, ByVal tipoestadia As String) As Boolean

        If bfind = 0 Then Exit Function
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM planes where pidplan=" & bfind & ";"

        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            Dim yfind As Boolean
            If MyData.Rows.Count > 0 Then
                lblidplan.Text = Val(MyData.Rows(0)("pidplan").ToString)
                lblplanf.Text = MyData.Rows(0)("pdes").ToString
                lblmoneoriginal1.Text = DevMonedaSTR(Val(MyData.Rows(0)("pmoneydif").ToString))
                lbliva.Text = Val(MyData.Rows(0)("piva").ToString)
                lblotrplan.Text = CategoriasHabitacionesSTR(Val(MyData.Rows(0)("paplica").ToString))
                Dim pdolar As Double
                pdolar = 0.0
                ' "Estadía Corta" uses pt3 and "Estadía Media" uses pt4. Any other stay type uses
                ' pt2 when lblidreserva holds a positive id, and pt1 otherwise. For example, a
                ' long stay with lblidreserva 57 reads pt2.
                If tipoestadia = "Estadía Corta" Then
                    pdolar = Reemplazardecimales(MyData.Rows(0)("pt3").ToString)
                ElseIf tipoestadia = "Estadía Media" Then
                    pdolar = Reemplazardecimales(MyData.Rows(0)("pt4").ToString)
                Else
                    If Val(lblidreserva.Text) > 0.0 Then
                        pdolar = Reemplazardecimales(MyData.Rows(0)("pt2").ToString)
                    Else
                        pdolar = Reemplazardecimales(MyData.Rows(0)("pt1").ToString)
                    End If

                End If
                ' The price is formatted with decTot decimals; CalcPlanxprecio later multiplies it
                ' by the nights.
                txtELreserva.Text = My_Formati(pdolar, decTot, 1)

                yfind = True
            Else
                ' When the plan is not found, the plan fields get the same defaults that
                ' LocalHabitaclear sets.
                lblidplan.Text = 0
                lblplanf.Text = ""
                lblmoneoriginal1.Text = Mone.ToString
                lbliva.Text = 0
                lblotrplan.Text = ""
                txtELreserva.Text = 0
                yfind = False
            End If
            CN_Close(CoN)
            Return yfind
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Pressing Enter moves focus along the entry order: cmbestadia, nhabitaciones, nadultos,
    ''' nkids, date1; a second chain runs cmbtipo, cmbnrocamas, btnhabita.
    ''' </summary>
    Private Sub cmbestadia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbestadia.KeyPress
        If e.KeyChar = ChrW(13) Then
            nhabitaciones.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Focused check skips changes made by code, so only a user's selection recalculates. date2
    ''' is disabled when EstadiasINT of the chosen stay is greater than 1.
    ''' </summary>
    Private Sub cmbestadia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbestadia.SelectedIndexChanged
        If cmbestadia.Focused = False Then Exit Sub
        TimeProcess(cmbestadia.Text)
        If EstadiasINT(cmbestadia.Text) > 1 Then
            date2.Enabled = False
        Else
            date2.Enabled = True
        End If
        CalcularStatusRegistro()

    End Sub

    Private Sub cmbtipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipo.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbnrocamas.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The availability check needs a stay type; with "No Definida" the handler warns and stops.
    ''' </summary>
    Private Sub cmbtipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipo.SelectedIndexChanged
        If cmbtipo.Focused = False Then Exit Sub

        If cmbestadia.Text = "No Definida" Then
            MsgBox("¡El tiempo de estadía no esta definido!", vbExclamation, "Falta el tiempo de Estadía")
            Exit Sub

        Else
            Verificardisponibilidad()
        End If

    End Sub

    ''' <summary>
    ''' Computes the free rooms of the selected type and category for date1 to date2 and shows the
    ''' result in lbla, lblb, picthabit, Label42 and lblindica. The count is all matching rooms
    ''' minus overlapping bookings, for example 8 rooms minus 3 bookings gives "5 Encontradas". It
    ''' is shown only when that difference and TotalizarHabitacionesDisponibles are both positive.
    ''' The plan labels are reset, so a plan must be chosen again after every check.
    ''' </summary>
    Sub Verificardisponibilidad()
        ' This runs before the checks below read lblnoches and lblhuespedes.
        CalcularStatusRegistro()
        ' A long stay needs at least one night, while short and medium stays must start and end on
        ' the same day (zero nights).
        If cmbestadia.Text = "Estadía Larga" Then
            If Val(lblnoches.Text) = 0 Then
                MsgBox("¡Las fechas de Check-IN y Check-OUT deben permitir 1 noche como minimo!", vbExclamation, cmbestadia.Text)
                Exit Sub
            End If
        ElseIf (cmbestadia.Text = "Estadía Corta" Or cmbestadia.Text = "Estadía Media") And Val(lblnoches.Text) > 0 Then
            MsgBox("¡Las estadías medias y cortas aplican para el mismo día!", vbExclamation, cmbestadia.Text)
            Exit Sub
        End If
        If Val(lblhuespedes.Text) = 0 Then
            MsgBox("¡Es necesario definir el número de huespedes!", vbExclamation, "Reservaciones")
            Exit Sub
        End If

        ' The result fields are reset to "not found" first, so any path that does not reach a
        ' positive count leaves Label42 at "0 Encontradas".
        lbla.Text = "-"
        lblb.Text = "-"
        picthabit.BackgroundImage = My.Resources._error
        Label42.Text = "0 Encontradas"
        lblindica.Text = "Defina el Tipo, Categoria y estadía a Definir"
        ' lbla and lblb are set to ":)" when a type and a category are selected; the query runs
        ' only when both are set.
        If Val(TiposHabitacionesINT(cmbtipo.Text)) > 0 Then
            lbla.Text = ":)"
        End If
        If Val(CategoriasHabitacionesINT(cmbnrocamas.Text)) > 0 Then
            lblb.Text = ":)"
        End If

        If lbla.Text = ":)" And lblb.Text = ":)" Then
            lblindica.Text = "No hay " & cmbtipo.Text & " " & cmbnrocamas.Text & " Disponibles"
            Dim ntothabit As Integer
            'habitaciones totales
            ntothabit = ObtieneNroHabitdisponible(TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text))

            If ntothabit > 0 Then
                Dim ntotreservas As Integer

                'habitaciones Reservadas
                ntotreservas = ObtieneReservasFecha(date1.Value, date2.Value, TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text))

                Dim ntrueht As Integer
                ' The difference can be zero or negative when overlapping bookings equal or exceed
                ' the room count; only a positive value is displayed.
                ntrueht = ntothabit - ntotreservas
                If ntrueht > 0 Then

                    Dim nquitar As Integer
                    ' nquitar only gates the display; its value is never shown.
                    nquitar = TotalizarHabitacionesDisponibles(TiposHabitacionesINT(cmbtipo.Text), CategoriasHabitacionesINT(cmbnrocamas.Text))
                    If nquitar > 0 Then
                        Label42.Text = ntrueht & " Encontradas"
                        picthabit.BackgroundImage = My.Resources.accept
                        lblindica.Text = "Disponibles (" & ntrueht & ") " & cmbtipo.Text & " " & cmbnrocamas.Text
                    End If
                End If

            End If

            lblidplan.Text = 0
            lblplanf.Text = "No Definido"
        End If


    End Sub

    ''' <summary>
    ''' Counts rooms whose hstatusbusy is not 3. The type and category filters are added only when
    ''' the value is greater than 0, so ntipo 2 with nespacio 0 counts every type-2 room of any
    ''' category. It returns 0 when the connection fails or the query throws.
    ''' </summary>
    Function ObtieneNroHabitdisponible(ByVal ntipo As Integer, ByVal nespacio As Integer) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim condstring As String = ""
            Dim calststring As String = ""
            If ntipo > 0 Then
                calststring = " and htipo=" & ntipo & ""
            End If

            If nespacio > 0 Then
                calststring = calststring & " and hcat=" & nespacio
            End If
            MyCommand.CommandText = "select hcode from habitas where hstatusbusy<>3" & calststring & " order by hcat asc;"

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nrowsIN As Integer
            nrowsIN = 0

            nrowsIN = MyData.Rows.Count

            CN_Close(CoN)
            Return nrowsIN
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Counts the reservlst rows with the given ptipo and pcate whose dates overlap the requested
    ''' stay. The dates arrive as strings and are converted implicitly when compared with the Date
    ''' values read from each row. It returns 0 when the connection fails or the query throws.
    ''' </summary>
    Function ObtieneReservasFecha(ByVal ndate1 As String, ByVal ndate2 As String, ByVal ntipo As Integer, ByVal nplan As Integer) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim condstring As String = ""
            Dim calststring As String = ""
            calststring = " where ptipo=" & ntipo & " and pcate=" & nplan
            MyCommand.CommandText = "select pidpresereva,pdatestart,pdatefinish from reservlst" & calststring & " order by pidpresereva asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nrowsIN As Integer
            nrowsIN = 0
            If MyData.Rows.Count > 0 Then

                Dim rr1 As Integer = MyData.Rows.Count - 1
                For i As Integer = 0 To rr1
                    Dim datestart As Date = MyData.Rows(i)("pdatestart").ToString
                    Dim datefinisht As Date = MyData.Rows(i)("pdatefinish").ToString
                    Dim Datefinishintag As Date = datefinisht
                    Dim isent As Boolean
                    isent = False
                    Datefinishintag = DateAdd(DateInterval.Day, -1, datefinisht)
                    ' A stored booking counts as overlapping when the requested stay shares at
                    ' least one night with it, so the check-out days stay free. For example, a
                    ' booking from day 10 to 13 covers days 10 to 12; a request starting on day 13
                    ' or leaving on day 10 is not counted.
                    If ndate1 >= datestart And ndate1 <= Datefinishintag Then
                        isent = True
                    Else
                        ' This branch counts stays that start before the booking and leave after
                        ' its first day. For a booking from day 10 to 13, a request from 8 to 11
                        ' counts, but 8 to 10 does not, because ndate2 must be strictly later than
                        ' the start.
                        If (ndate1 < datestart And ndate2 > datestart) Then
                            isent = True
                        Else
                            isent = False
                        End If

                    End If
                    If isent = True Then
                        nrowsIN = nrowsIN + 1
                    End If
                Next

            End If

            CN_Close(CoN)
            Return nrowsIN
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Applies the same overlap rule as ObtieneReservasFecha, but to rows already in the dbreser
    ''' grid instead of the database. Columns 1 and 2 hold the type and category text, which are
    ''' converted to ids; columns 12 and 13 hold the start and end dates, matching the Rows.Add
    ''' order in tlincluir_Click. Only rows matching both ntipo and nplan are counted, and any
    ''' exception returns 0.
    ''' </summary>
    Function QuitarObtieneReservasFechaMontada(ByVal ndate1 As String, ByVal ndate2 As String, ByVal ntipo As Integer, ByVal nplan As Integer) As Integer


        Try

            Dim nrowsIN As Integer
            nrowsIN = 0

            Dim rr1 As Integer = dbreser.Rows.Count - 1
            For i As Integer = 0 To rr1
                ' The requested dates are converted on every pass even though they do not depend
                ' on i.
                Dim datestart1 As Date = FechaFormatedYMD(ndate1)
                Dim datefinish1 As Date = FechaFormatedYMD(ndate2)

                Dim datestart2 As Date = FechaFormatedYMD(dbreser.Item(12, i).Value)
                Dim datefinish2 As Date = FechaFormatedYMD(dbreser.Item(13, i).Value)


                Dim datefinisht As Date = datefinish2
                Dim Datefinishintag As Date = datefinisht
                Dim isent As Boolean
                isent = False
                If TiposHabitacionesINT(dbreser.Item(1, i).Value) = ntipo And
                    CategoriasHabitacionesINT(dbreser.Item(2, i).Value) = nplan Then
                    Datefinishintag = DateAdd(DateInterval.Day, -1, datefinisht)
                    If datestart1 >= datestart2 And datestart1 <= Datefinishintag Then
                        isent = True
                    Else
                        If (datestart1 < datestart2 And datefinish1 > datestart2) Then
                            isent = True
                        Else
                            isent = False
                        End If

                    End If
                    If isent = True Then
                        nrowsIN = nrowsIN + 1
                    End If
                End If


            Next


            Return nrowsIN

        Catch ex As Exception

            Return 0
        End Try

    End Function


    Private Sub cmbnrocamas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbnrocamas.KeyPress
        If e.KeyChar = ChrW(13) Then
            btnhabita.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A category change reruns the availability check, but only when the user made the selection.
    ''' </summary>
    Private Sub cmbnrocamas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbnrocamas.SelectedIndexChanged
        If cmbnrocamas.Focused = False Then Exit Sub
        Verificardisponibilidad()
    End Sub

    ''' <summary>
    ''' Cancels the current edit: it locks the controls, clears the reservation, disables the tool
    ''' buttons and reloads the room list with 0. When Toacc is 1 and an account id exists, that
    ''' account is reloaded; otherwise the account id is cleared and tlnew is enabled. Toacc and
    ''' isAnonimo are reset to 0 at the end.
    ''' </summary>
    Private Sub tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        Ctrls_block(True)
        ClearReserva()
        TlLooks(False)
        tledit.Enabled = False
        tlkill.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False

        LlenarReservasHabit(0)
        If Toacc = 1 Then
            If Val(lblidcta.Text) > 0 Then
                FindCuentaLocal(Val(lblidcta.Text))
            End If

        Else
            lblidcta.Text = 0
            Mi_carga(False)
            tlnew.Enabled = True
        End If
        Toacc = 0
        tab2.SelectTab(0)
        lblindica.Text = "Sin indicaciones"
        isAnonimo = 0
        lblstandarcount.Text = "Normal"
    End Sub

    Private Sub nhabitaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nhabitaciones.KeyPress
        If e.KeyChar = ChrW(13) Then
            nadultos.Focus()
        End If
    End Sub

    Private Sub nhabitaciones_ValueChanged(sender As Object, e As EventArgs) Handles nhabitaciones.ValueChanged
        If nhabitaciones.Focused = False Then Exit Sub
        CalcularStatusRegistro()
    End Sub

    Private Sub nadultos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nadultos.KeyPress
        If e.KeyChar = ChrW(13) Then
            nkids.Focus()
        End If
    End Sub

    Private Sub nadultos_ValueChanged(sender As Object, e As EventArgs) Handles nadultos.ValueChanged
        If nadultos.Focused = False Then Exit Sub
        CalcularStatusRegistro()
    End Sub

    Private Sub nkids_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nkids.KeyPress
        If e.KeyChar = ChrW(13) Then
            date1.Focus()
        End If
    End Sub

    Private Sub nkids_ValueChanged(sender As Object, e As EventArgs) Handles nkids.ValueChanged
        If nkids.Focused = False Then Exit Sub
        CalcularStatusRegistro()
    End Sub

    ''' <summary>
    ''' Adds the selected room to the reservation grid, saves it and passes the room to SetRoomLock.
    ''' The guards run in this order: the reservation is not already applied, lblporcent is at least
    ''' 40, no save is pending, an account is set, availability was found, the required-room limits
    ''' hold, the dates are valid and a room is chosen.
    ''' </summary>
    Private Sub tlincluir_Click(sender As Object, e As EventArgs) Handles tlincluir.Click
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", vbExclamation, "Reservación Aplicada")
            Exit Sub
        End If
        If Val(lblporcent.Text) < 40 Then
            MsgBox("¡Faltan parametros importantes por definir en el registro!", vbExclamation, "Faltan datos de registro")
            Exit Sub
        End If
        If tlsave.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidcta.Text) = 0 Then
            Exit Sub
        End If
        If Label42.Text = "0 Encontradas" Then
            Exit Sub
        End If
        ' These limits apply only when a required count is set. The handler stops when assigned
        ' rooms equal required rooms, or when the grid already has as many rows as required but
        ' fewer have room numbers. For example, required 3 with 3 rows and 2 assigned means an
        ' existing row must be edited.
        If Val(lblrequerida.Text) > 0 Then

            If Val(lblrequerida.Text) = Val(LblHabAsignada.Text) Then
                MsgBox("¡Ya está asignado el número maximo de Habitaciones Requeridas!", vbExclamation, "Habitaciones requeridas: " & lblrequerida.Text & ", Asignadas: " & LblHabAsignada.Text)
                Exit Sub
            End If
            If Val(lblrequerida.Text) = Val(dbreser.RowCount) And Val(LblHabAsignada.Text) < Val(lblrequerida.Text) Then
                MsgBox("¡Debe modificar las reservas de Habitaciones sin numero de habitación asignado!", vbExclamation, "Falta asignar número Habitacion a las reservas")
                Exit Sub
            End If
        End If
        ' Check-in is compared with the date shown in Main.lblfecaja, not with the system clock.
        If date1.Value < CDate(Main.lblfecaja.Text) Then
            MsgBox("La fecha de Check-IN no puede ser menor que la fecha de Hoy", vbExclamation, "Error en Fecha de Check-IN")
            Exit Sub
        End If
        If date2.Value < date1.Value Then
            MsgBox("La fecha de Check-OUT no puede ser menor que la fecha de Check-IN", vbExclamation, "Error en Fecha de Check-OUT")
            Exit Sub
        End If

        If VerificarFechaseingreso(date1.Value) = False Then
            MsgBox("¡La fecha de Asignación de la Habitación es Superior a la fecha de hoy, no puede asignar habitación con mas de 1 día antes de la fecha!", vbExclamation, "Fecha de Asignación es superior a fecha actual")
            Exit Sub
        End If
        If lblnrohab.Text = "" Then
            MsgBox("¡Falta seleccionar el numero de Habitación!", vbExclamation, "Faltan lo mas importante")
            Exit Sub
        End If

        Dim telreser, telprecio, telplan, telnoches As Double
        Dim telplanres As Integer
        Dim techeckchk As Integer
        Dim monetelp As String

        ' The price is converted only when the plan currency differs from the process currency. A
        ' plan priced in Mone goes through PriceInDifMoneyDownS and any other plan through
        ' PriceInDifMoneyUPS, both using the exchange value of the plan's original currency.
        telreser = txtELreserva.Text
        telplanres = EstadiasINT(cmbestadia.Text)
        monetelp = lblmonedaProceso.Text
        If lblmoneoriginal1.Text = lblmonedaProceso.Text Then
            'manten
        Else
            If lblmoneoriginal1.Text = Mone.ToString Then
                'cop a dolares
                telreser = PriceInDifMoneyDownS(telreser, DevMonedaValorcambioInternaDBL(lblmoneoriginal1.Text))
            Else
                ' dolares a cop
                telreser = PriceInDifMoneyUPS(telreser, DevMonedaValorcambioInternaDBL(lblmoneoriginal1.Text))
            End If
        End If
        telprecio = 0.0
        telplan = 0.0
        techeckchk = 0
        Dim matax As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(lbliva.Text)))
        If YesIva = True Then
            ' With YesIva, the price is divided by a factor built as "1." followed by the tax
            ' digits. The tax is formatted as "00.00" and stripped of both separator kinds, so the
            ' result does not depend on the culture. For example, 19 becomes "19.00", then "1900",
            ' then 1.19, so 119 becomes 100; 5 gives 1.05.
            telreser = My_Formati(telreser / Val("1." & Replace(Replace(Format(matax, "00.00"), ",", ""), ".", "")), decTot, 0)
        End If

        ' The grid column order matters: QuitarObtieneReservasFechaMontada reads columns 1, 2, 12
        ' and 13. Columns 8 to 11 start at zero.
        dbreser.Rows.Add(New Object() {lblnrohab.Text, cmbtipo.Text, cmbnrocamas.Text,
             Val(lblidplan.Text), My_Formati(telreser, decTot, 1), monetelp, lbliva.Text,
             lblnochesi.Text, 0, 0, 0, 0, date1.Value, date2.Value})

        ' The whole room list is saved for the account; a failure only shows a warning, and the
        ' room is still passed to SetRoomLock.
        If GuarDarHabitaList(Val(lblidcta.Text)) = False Then MsgBox("¡No se pudo guardar el listado de habitaciones!", vbExclamation + vbOKOnly, "Error en listado de habitaciones")
        SumarReservacion()
        SetRoomLock(lblnrohab.Text, 1, Val(lblidcta.Text), 0)
        ' The selection is cleared so the next room starts blank, and tlincluir stays disabled
        ' until a new price is computed.
        LocalHabitaclear()
        tlincluir.Enabled = False
        Dim nvaler As Integer = 1

        If Val(lblrequerida.Text) = Val(LblHabAsignada.Text) Then
            nvaler = 2

        End If
        ' The account is reloaded after the room is added.
        FindCuentaLocal(Val(lblidcta.Text))
        ' An anonymous reservation that is still "Incompleta" gets chkcarro checked, and its
        ' status is recalculated.
        If isAnonimo = 1 And lblstatus.Text = "Incompleta" Then
            chkcarro.CheckState = CheckState.Checked
            CalcularStatusRegistro()
        End If

    End Sub

    ''' <summary>
    ''' Resets every room-selection field to its default, including the flags that other methods
    ''' test: "0 Encontradas" in Label42 and an empty lblnrohab. The final CalcPlanxprecio sees a
    ''' price of 0 and leaves tlincluir disabled.
    ''' </summary>
    Sub LocalHabitaclear()
        lblmoneoriginal1.Text = Mone.ToString
        lbliva.Text = ""
        txtELreserva.Text = 0
        lblelsub.Text = 0
        lblidplan.Text = 0
        lblplanf.Text = ""
        lblotrplan.Text = ""
        cmbtipo.Text = TiposHabitacionesSTR(0)
        cmbnrocamas.Text = CategoriasHabitacionesSTR(0)
        lblnrohab.Text = ""
        lblhabdescribe.Text = ""
        lblubica.Text = ""
        lblidplan.Text = 0
        pbpicture.Image = Nothing
        Label42.Text = "0 Encontradas"
        lblindica.Text = "Defina el Tipo y Categoria de Habitación a Buscar"
        picthabit.BackgroundImage = My.Resources._error
        CalcPlanxprecio()
        cmbtipo.Focus()
    End Sub

    ''' <summary>
    ''' The subtotal is the price times the nights in lblnochesi; a non-numeric price counts as 0.
    ''' For example, 80 times 3 nights gives 240 and enables tlincluir, while 0 nights leaves it
    ''' disabled.
    ''' </summary>
    Friend Sub CalcPlanxprecio()

        tlincluir.Enabled = False
        Dim el, elx As Double
        If IsNumeric(txtELreserva.Text) Then
            el = txtELreserva.Text
        End If

        elx = el * Val(lblnochesi.Text)
        lblelsub.Text = My_Formati(elx, decTot, 1)
        If elx > 0.0 Then
            tlincluir.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' A click or key release on the grid stores the current row in Slrow1 and enables tlquitar1;
    ''' an empty grid does nothing. The guest grid does the same with Slrow2 and tlquitarhuesped.
    ''' </summary>
    Private Sub dbreser_Click(sender As Object, e As EventArgs) Handles dbreser.Click
        If dbreser.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)
    End Sub

    Private Sub dbreser_KeyUp(sender As Object, e As KeyEventArgs) Handles dbreser.KeyUp
        If dbreser.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)
    End Sub
    Private Sub TlLooks(ByVal truep As Boolean)
        tlquitar1.Enabled = truep
    End Sub

    Private Sub dbhuespedes_Click(sender As Object, e As EventArgs) Handles dbhuespedes.Click
        If dbhuespedes.Rows.Count = 0 Then Exit Sub
        Slrow2 = dbhuespedes.CurrentRow.Index
        HlLooks(True)
    End Sub

    Private Sub dbhuespedes_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhuespedes.KeyUp
        If dbhuespedes.Rows.Count = 0 Then Exit Sub
        Slrow2 = dbhuespedes.CurrentRow.Index
        HlLooks(True)
    End Sub

    Private Sub HlLooks(ByVal truep As Boolean)
        tlquitarhuesped.Enabled = truep
    End Sub

    ''' <summary>
    ''' Enables or disables tlremovecars.
    ''' </summary>
    Private Sub Hcatslooks(ByVal truep As Boolean)
        tlremovecars.Enabled = truep
    End Sub

End Class
