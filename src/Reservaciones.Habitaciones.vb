' Handles the rooms side of a reservation form. It counts bookings of a room type and category
' that overlap a requested stay, taken either from the reservlst table or from the rows already in
' the dbreser grid. It also adds and removes grid rooms, totals them, and deletes or pays into
' whole reservations. Adding or removing a room saves the grid through GuarDarHabitaListReservas,
' recomputes totals with SumarCuentas, then writes status and total with ReservChangueStatus
' before reloading. Form labels such as lblasignada, lblrequerida, lbltreserva and lblstatus hold
' the shared state these steps read and write.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Drawing.Drawing2D
Partial Public Class Reservaciones
    Inherits Form

    ''' <summary>
    ''' Counts the reservlst bookings of type ntipo and category nplan whose stay overlaps ndate1 to
    ''' ndate2. Each row is tested separately and matches are added up.
    ''' </summary>
    Public Function ObtieneReservasFecha(ndate1 As String, ndate2 As String, ntipo As Integer, nplan As Integer) As Integer
        ' A failed connection returns 0, the same value as "no overlapping bookings", so callers
        ' cannot tell the two apart.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim wAND As String = ""
            Dim wANDNiv As String = ""
            wANDNiv = " where ptipo=" & ntipo & " and pcate=" & nplan
            MyCommand.CommandText = "select pidpresereva,pdatestart,pdatefinish from reservlst" & wANDNiv & " order by pidpresereva asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim mtemp As Integer = 0
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    Dim fecha1 As Date = MyData.Rows(i).Item("pdatestart").ToString
                    Dim fecha2 As Date = MyData.Rows(i).Item("pdatefinish").ToString
                    ' Inside the loop, fecha1 and fecha2 are the stored booking and fecha3 and
                    ' fecha4 are the requested stay; the request dates are reparsed on every row.
                    Dim fecha3 As Date = FechaFormatedYMD(ndate1)
                    Dim fecha4 As Date = FechaFormatedYMD(ndate2)
                    Dim fechaconsecutiva As Date = fecha2
                    Dim mvalor As Boolean = False
                    fechaconsecutiva = DateAdd(DateInterval.Day, -1, fecha2)
                    ' The check-out day is excluded, so a stay from the 10th to the 12th occupies
                    ' the 10th and 11th. A booking is counted when the requested stay shares at
                    ' least one night with that span.
                    If (fecha3 >= fecha1 And fecha3 <= fechaconsecutiva) Then
                        mvalor = True
                    Else
                        ' Catches requests that start before the booking and end after its first
                        ' night. For a booking from the 10th to the 12th, a request from the 8th
                        ' to the 11th counts because 11 > 10. A request from the 8th to the 10th
                        ' does not, since its check-out equals the booking's check-in.
                        If (fecha3 < fecha1 And fecha4 > fecha1) Then
                            mvalor = True
                        Else
                            mvalor = False
                        End If
                    End If
                    If mvalor = True Then mtemp = mtemp + 1
                Next
            End If
            ' The connection is closed on both the success and the exception path, and any
            ' exception makes the whole count 0.
            CN_Close(CoN)
            Return mtemp
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Runs the same overlap test as ObtieneReservasFecha, but over the rows already in dbreser
    ''' instead of the database. It reads columns 12 and 13 as dates and columns 1 and 2 as type
    ''' and category names.
    ''' </summary>
    Public Function ObtieneReservasFechaMontada(ndate1 As String, ndate2 As String, ntipo As Integer, nplan As Integer) As Integer
        Try
            Dim i As Integer
            Dim mtemp As Integer = 0
            For i = 0 To dbreser.Rows.Count - 1
                Dim fecha1 As Date = FechaFormatedYMD(ndate1)
                Dim fecha2 As Date = FechaFormatedYMD(ndate2)
                Dim fecha3 As Date = FechaFormatedYMD(dbreser.Item(12, i).Value)
                Dim fecha4 As Date = FechaFormatedYMD(dbreser.Item(13, i).Value)
                Dim fechaconsecutiva As Date = fecha4
                Dim mvalor As Boolean = False
                ' Only rows whose type and category names convert to ntipo and nplan are tested.
                ' Here fecha1 and fecha2 are the request and fecha3 and fecha4 the grid row, the
                ' reverse of the naming in ObtieneReservasFecha.
                If TiposHabitacionesINT(dbreser.Item(1, i).Value) = ntipo And CategoriasHabitacionesINT(dbreser.Item(2, i).Value) = nplan Then
                    fechaconsecutiva = DateAdd(DateInterval.Day, -1, fecha4)
                    If (fecha1 >= fecha3 And fecha1 <= fechaconsecutiva) Then
                        mvalor = True
                    Else
                        If (fecha1 < fecha3 And fecha2 > fecha3) Then
                            mvalor = True
                        Else
                            mvalor = False
                        End If
                    End If
                    If mvalor = True Then mtemp = mtemp + 1
                End If
            Next
            Return mtemp
        Catch ex As Exception
            ' A failure on any row, such as a cell that cannot be formatted as a date, discards
            ' the partial count and returns 0.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Enter moves focus from the type combo to the category combo and then to btnhabita.
    ''' </summary>
    Private Sub cmbtipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipo.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbnrocamas.Focus()
        End If
    End Sub
    Private Sub cmbtipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipo.SelectedIndexChanged
        ' Skips the availability check when the selection changes without the combo having focus,
        ' for example when LocalHabitaclear assigns its Text before focusing it.
        If cmbtipo.Focused = False Then Exit Sub
        Verificardisponibilidad()
    End Sub
    Private Sub cmbnrocamas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbnrocamas.KeyPress
        If e.KeyChar = Chr(13) Then
            btnhabita.Focus()
        End If
    End Sub
    Private Sub cmbnrocamas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbnrocamas.SelectedIndexChanged
        If cmbnrocamas.Focused = False Then Exit Sub
        Verificardisponibilidad()
    End Sub
    ''' <summary>
    ''' Subtotal is the price box times the nights label: 50 for 3 nights gives 150. A non-numeric
    ''' price leaves precio at 0, so tlincluir stays disabled.
    ''' </summary>
    Friend Sub CalcPlanxprecio()
        tlincluir.Enabled = False
        Dim precio As Double
        If IsNumeric(txtELreserva.Text) = True Then precio = txtELreserva.Text
        Dim subtotalS As Double = precio * Val(lblnochesi.Text)
        lblelsub.Text = My_Formati(subtotalS, decTot, 1)
        If subtotalS > 0 Then tlincluir.Enabled = True
    End Sub
    ''' <summary>
    ''' Adds the chosen room to the grid. It first checks in this order: not in edit mode, a nonzero
    ''' subtotal, a room found, fewer rooms assigned than required, not applied, check-in not before
    ''' the cash date, check-out not before check-in, and a nonzero night count.
    ''' </summary>
    Private Sub tlincluir_Click(sender As Object, e As EventArgs) Handles tlincluir.Click
        If tlsave.Enabled = True Then Exit Sub
        If lblelsub.Text = 0 Then Exit Sub
        ' "0 Encontradas" is the text LocalHabitaclear sets, so a room can only be added after a
        ' search has replaced it.
        If Label42.Text = "0 Encontradas" Then Exit Sub
        If Val(lblrequerida.Text) = Val(lblasignada.Text) Then
            MsgBox("¡Ya esta asignado el numero maximo de Habitaciones Requeridas!", vbExclamation, "Habitaciones requeridas: " & lblrequerida.Text & ", Asignadas: " & lblasignada.Text)
            Exit Sub
        End If
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", vbExclamation, "Reservación Aplicada")
            Exit Sub
        End If
        If date1.Value < Main.lblfecaja.Text Then
            MsgBox("La fecha de Check-IN no puede ser menor que la fecha de Hoy", vbExclamation, "Error en Fecha de Check-IN")
            Exit Sub
        End If
        If date2.Value < date1.Value Then
            MsgBox("La fecha de Check-OUT no puede ser menor que la fecha de Check-IN", vbExclamation, "Error en Fecha de Check-OUT")
            Exit Sub
        End If
        If Val(lbltnoches.Text) = 0 Then
            MsgBox("¡Es necesario definir las fechas de CheckIN y Check-OUT!", vbExclamation + vbOK, "Reservaciones")
            date1.Focus()
            Exit Sub
        End If
        Dim precion As Double = txtELreserva.Text
        ' When the price's original currency differs from the process currency, a base-currency
        ' price (Mone) takes one PriceInDifMoneyDownS step with the process rate. Any other
        ' currency first goes through PriceInDifMoneyUPS with its own rate and then through
        ' PriceInDifMoneyDownS.
        If lblmoneoriginal1.Text <> LblmonedaProceso.Text Then
            If lblmoneoriginal1.Text = Mone.ToString Then
                precion = PriceInDifMoneyDownS(precion, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
            Else
                precion = PriceInDifMoneyDownS(PriceInDifMoneyUPS(precion, DevMonedaValorcambioInternaDBL(lblmoneoriginal1.Text)), DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
            End If
        End If
        Dim subtotal As Double = 0
        Dim subtotalS As Double = 0
        Dim mespor As Integer = 0
        ' The tax rate is looked up through the tax name for the id held in lbliva.
        Dim tasaiva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(lbliva.Text)))
        If YesIva = True Then
            ' When prices include tax, the tax is stripped before storing. The rate is formatted
            ' "00.00", any decimal comma or dot is removed and "1." is prefixed, so a rate of 16
            ' gives 1.16 whether the culture uses a comma or a dot. For
            ' example, 116 / 1.16 = 100.
            precion = My_Formati(precion / Val("1." & Replace(Replace(Format(tasaiva, "00.00"), ",", ""), ".", "")), decTot, 0)
        End If
        ' Grid columns are: 0 room, 1 type, 2 category, 3 plan id, 4 net price, 5 currency, 6 tax
        ' id, 7 nights, 8–11 zeros, 12 check-in and 13 check-out. SumarHabitaciones reads columns
        ' 4, 6 and 7, and the overlap and date checks read 12 and 13.
        dbreser.Rows.Add(lblnrohab.Text, cmbtipo.Text, cmbnrocamas.Text, Val(lblidplan.Text), My_Formati(precion, decTot, 1), LblmonedaProceso.Text, lbliva.Text, lblnochesi.Text, 0, 0, 0, 0, date1.Value, date2.Value)
        ' The list is saved right after the row is added. A failed save only shows a message; the
        ' totals and status below are still updated.
        If GuarDarHabitaListReservas(Val(lblidreserva.Text)) = False Then MsgBox("¡No se pudo guardar el listado de habitaciones!", vbExclamation, "Error en listado de habitaciones")
        SumarCuentas()
        LocalHabitaclear()
        CalcularStausReserva()
        tlincluir.Enabled = False
        ' SumarCuentas has already refreshed lblasignada and lbltreserva, so the status is 2 when
        ' the new row fills the required count and 1 otherwise.
        Dim nestado As Integer = 1
        If Val(lblrequerida.Text) = Val(lblasignada.Text) Then nestado = 2
        ReservChangueStatus(Val(lblidreserva.Text), nestado, lbltreserva.Text)
        FindReservaX(Val(lblidreserva.Text))
        ListarReservaciones(cmblist1.Text)

    End Sub

    ''' <summary>
    ''' Writes the status and the total, passed through PrepararMontosDBLparaDB, into the prereserv
    ''' row and returns whether CrearVarios succeeded.
    ''' </summary>
    Public Function ReservChangueStatus(idreserv1 As Integer, nstatus As Short, mtotal As Double) As Boolean
        If CrearVarios("Update prereserv Set prstatus=" & nstatus & ",prtotal=" & PrepararMontosDBLparaDB(mtotal) & " where prid=" & idreserv1 & ";", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' For each grid row, the room total is price (col 4) times nights (col 7), plus tax at the
    ''' rate for col 6; the rows are summed. For example, 100 for 2 nights at 16% gives 200 + 32 =
    ''' 232.
    ''' </summary>
    Public Sub SumarHabitaciones()
        Dim subtotal As Double
        ' Totals are reset first and only written after the whole loop, so an exception on any row
        ' leaves both total labels at zero.
        lblasignada.Text = 0
        lblthabitaciones.Text = My_Formati(0, decTot, 1)
        lblalcambio.Text = My_Formati(0, decTot, 1)
        Try
            Dim i As Integer
            Dim totaltem As Double = 0
            For i = 0 To dbreser.Rows.Count - 1
                Dim lcantidad As Double = 0
                If IsNumeric(dbreser.Item(4, i).Value) = True Then lcantidad = dbreser.Item(4, i).Value
                Dim lprecio As Double = My_Formati(lcantidad * CDbl(dbreser.Item(7, i).Value), decTot, 0)
                Dim tasa As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(dbreser.Item(6, i).Value)))
                ' The tax factor is built as "0." plus the digits of the "00.00" formatted rate:
                ' 16 gives "1600", which is 0.16, and 5 gives "0500", which is 0.05.
                Dim totiva As Double = My_Formati(lprecio * Val("0." & Replace(Replace(Format(tasa, "00.00"), ",", ""), ".", "")), decTot, 0)
                Dim lsubtota As Double = My_Formati(totiva + lprecio, decTot, 0)
                totaltem = totaltem + lsubtota
            Next
            lblthabitaciones.Text = My_Formati(totaltem, decTot, 1)
            lblalcambio.Text = My_Formati(lblthabitaciones.Text, decTot, 1)
            ' lblalcambio shows the same total converted with the process currency's rate when
            ' that currency is not the base one.
            If LblmonedaProceso.Text <> Mone.ToString Then
                lblalcambio.Text = My_Formati(PriceInDifMoneyUPS(lblthabitaciones.Text, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text)), decTot, 1)
            End If
        Catch ex As Exception
        End Try
        ' Set outside the Try, so the assigned count always matches the grid even if the totals
        ' failed.
        lblasignada.Text = dbreser.Rows.Count
    End Sub
    ''' <summary>
    ''' Room totals must be computed before service totals are added. A non-numeric label counts as
    ''' 0 in the reservation total.
    ''' </summary>
    Public Sub SumarCuentas()
        SumarHabitaciones()
        SumarServicios()
        Dim subtotal As Double = 0
        Dim subtotal2 As Double = 0
        If IsNumeric(lblthabitaciones.Text) = True Then subtotal = lblthabitaciones.Text
        If IsNumeric(lbltservicios.Text) = True Then subtotal2 = lbltservicios.Text
        lbltreserva.Text = My_Formati(subtotal + subtotal2, decTot, 1)
    End Sub
    ''' <summary>
    ''' Resets the room entry fields. The "0 Encontradas" text blocks tlincluir_Click, and calling
    ''' CalcPlanxprecio with a price of 0 disables tlincluir.
    ''' </summary>
    Public Sub LocalHabitaclear()
        lblmoneoriginal1.Text = Mone.ToString
        lbliva.Text = ""
        txtELreserva.Text = 0
        lblelsub.Text = 0
        lblidplan.Text = 0
        lblplanf.Text = ""
        cmbtipo.Text = TiposHabitacionesSTR(0)
        cmbnrocamas.Text = CategoriasHabitacionesSTR(0)
        lblnrohab.Text = ""
        lblhabdescribe.Text = ""
        lblubica.Text = ""
        lblidplan.Text = 0
        pbpicture.Image = Nothing
        Label42.Text = "0 Encontradas"
        picthabit.BackgroundImage = My.Resources.cross
        CalcPlanxprecio()
        cmbtipo.Focus()
    End Sub
    ''' <summary>
    ''' Returns True only when every grid row has exactly these check-in and check-out values,
    ''' compared as given against the cell values. An empty grid gives 0 = 0 and returns True.
    ''' </summary>
    Public Function VerificarLogicadefechasenHabita(fechaA As String, fechaB As String) As Boolean
        Dim i As Integer
        Dim mcuenta As Integer
        For i = 0 To dbreser.Rows.Count - 1
            If fechaA = dbreser.Item(12, i).Value And fechaB = dbreser.Item(13, i).Value Then mcuenta = mcuenta + 1
        Next
        If mcuenta = dbreser.Rows.Count Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Enter moves through the client fields in order: txtnombre, txtdir, txtemailcliente,
    ''' txttelcliente, then rdbut1.
    ''' </summary>
    Private Sub txtnombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnombre.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdir.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Leaving the client or guest name recomputes the reservation status.
    ''' </summary>
    Private Sub txtnombre_LostFocus(sender As Object, e As EventArgs) Handles txtnombre.LostFocus
        CalcularStausReserva()
    End Sub
    Private Sub txtnhuesped_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnhuesped.KeyPress
        If e.KeyChar = Chr(13) Then
            txtemail.Focus()
        End If
    End Sub
    Private Sub txtnhuesped_LostFocus(sender As Object, e As EventArgs) Handles txtnhuesped.LostFocus
        CalcularStausReserva()
    End Sub
    ''' <summary>
    ''' Removes the grid row at Slrow1 after confirmation. It then repeats the save, total, status
    ''' and reload sequence used when adding a room, and calls TlLooks(False).
    ''' </summary>
    Private Sub tlquitar1_Click(sender As Object, e As EventArgs) Handles tlquitar1.Click
        If tlsave.Enabled = True Then Exit Sub
        If lblstatus.Text = "Aplicada" Then Exit Sub
        Dim valor As String
        valor = MsgBox("¿Desea Eliminar esta reserva para " & dbreser.Item(1, Slrow1).Value & " " & dbreser.Item(2, Slrow1).Value & "...?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar habitación dentro de la reserva")
        If valor = vbNo Then
            Exit Sub
        End If
        If dbreser.Rows.Count = 1 Then
            dbreser.Rows.Clear()
        Else
            dbreser.Rows.RemoveAt(Slrow1)
        End If
        If GuarDarHabitaListReservas(Val(lblidreserva.Text)) Then MsgBox("¡Removida Satisfactoriamente!", vbInformation, "Removida del listado") Else MsgBox("¡No se pudo guardar el listado de habitaciones!", vbExclamation, "Error en listado de habitaciones")
        SumarCuentas()
        Dim nestado As Integer = 1
        If Val(lblrequerida.Text) = Val(lblasignada.Text) Then nestado = 2
        ReservChangueStatus(Val(lblidreserva.Text), nestado, lbltreserva.Text)
        FindReservaX(Val(lblidreserva.Text))
        CalcularStausReserva()
        ListarReservaciones(cmblist1.Text)
        TlLooks(False)
    End Sub
    ''' <summary>
    ''' Deletes the whole reservation, but only after confirmation and only when HRespA is True
    ''' after Seguro(112, ...).
    ''' </summary>
    Private Sub tlkill_Click(sender As Object, e As EventArgs) Handles tlkill.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidreserva.Text) = 0 Then Exit Sub
        Dim valor As String = MsgBox("¿Desea Eliminar esta Reservación (" & Strings.Left(lblidreserva.Text, 50) & "...?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Reserva")
        If valor = vbNo Then
            Exit Sub
        End If
        Seguro(112, "Eliminar Reserva nro. " & lblidreserva.Text)
        If HRespA = True Then
            ' The prereserv header is deleted first. The related reservlst, habitalock and npedido
            ' rows (ltipoi 4, lcuenta 1) are deleted only if that succeeds, and their own results
            ' are not checked.
            If CrearVarios("DELETE FROM prereserv where prid=" & Val(lblidreserva.Text) & ";", 0) = True Then
                CrearVarios("DELETE FROM reservlst where pidpresereva=" & Val(lblidreserva.Text) & ";", 0)
                CrearVarios("delete from habitalock where hidreserva=" & Val(lblidreserva.Text) & ";", 0)
                CrearVarios("delete from npedido where lmesa=" & Val(lblidreserva.Text) & " and ltipoi =4 and lcuenta=1;", 0)
                MsgBox("¡" & Strings.Left("Reserva Nro. " & lblidreserva.Text, 50) & "... Eliminada Satisfactoriamente!", vbInformation, "Eliminado Reservación")
                tledit.Enabled = False
                tlkill.Enabled = False
                tlaumentarsaldo.Enabled = False
                tldisminuyesaldo.Enabled = False
                tlsave.Enabled = False
                tlcancel.Enabled = False
                ' After deletion, the toolbar actions are disabled, the form is cleared, and the
                ' first tab and a fresh list are shown.
                Habita_block(True)
                Mi_carga(False)
                LocalHabitaclear()
                tabmainr.SelectTab(0)
                ListarReservaciones(cmblist1.Text)
            Else
                MsgBox("¡Petición no realizada!", vbInformation, "Error al Eliminar")
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Records an income document linked to the reservation id in the process currency. This is
    ''' refused when the total is 0 or the reservation is applied.
    ''' </summary>
    Private Sub tlaumentarsaldo_Click(sender As Object, e As EventArgs) Handles tlaumentarsaldo.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidreserva.Text) = 0 Then Exit Sub
        If lbltreserva.Text = 0 Then
            MsgBox("¡No puede hacer un abono hasta haber definido un monto total!", vbExclamation + vbOK, "Abono de reserva")
        Else
            If lblstatus.Text = "Aplicada" Then
                MsgBox("¡Esta reservación ya esta aplicada!", vbExclamation + vbOK, "Retención Aplicada")
                Exit Sub
            End If
            Dim valor As Short = MsgBox("¿Confirme que desea realizar un Abono a la reserva actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Abono o deposito a Favor")
            If valor = vbNo Then Exit Sub
            Dim precioComp As Double = lbltreserva.Text
            If LblmonedaProceso.Text <> Mone.ToString Then
                precioComp = PriceInDifMoneyUPS(lbltreserva.Text, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
            End If
            PrepararDocsIngresosNew(7, 1, 0, "Ingreso por Abono a Reserva " & lblidreserva.Text, "", 0, Main.lblfecaja.Text, 0, lbltreserva.Text, 0, 0, 0, False, Val(lblidreserva.Text), "", DevMonedaID(LblmonedaProceso.Text), UsuarioEnMemoriaTemporal, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
        End If
    End Sub
    ''' <summary>
    ''' Records a refund of the amount paid in. It requires a numeric, nonzero lblabonado and
    ''' converts that amount to base currency when the process currency differs.
    ''' </summary>
    Private Sub tldisminuyesaldo_Click(sender As Object, e As EventArgs) Handles tldisminuyesaldo.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidreserva.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", vbExclamation + vbOK, "Retención Aplicada")
            Exit Sub
        End If
        If IsNumeric(lblabonado.Text) = False Then Exit Sub
        If lblabonado.Text = 0 Then
            MsgBox("¡No puede devolver un abono porque que no ha realizado!", vbExclamation + vbOK, "No hay Abonos de reserva")
        Else
            Dim valor As Short = MsgBox("¿Confirme que desea Devolver un Abono realizado a la reserva actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Total Abono " & lblabonado.Text)
            If valor = vbNo Then Exit Sub
            Dim precioComp As Double = lblabonado.Text
            If LblmonedaProceso.Text <> Mone.ToString Then
                precioComp = PriceInDifMoneyUPS(lblabonado.Text, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
            End If
            PrepararDocsEgresosNew(0, 7, 1, precioComp, "Reintegro de Abono a Reserva Nro. " & lblidreserva.Text, "", "0", Main.lblfecaja.Text, 0, lblabonado.Text, 0, 0, 0, False, Val(lblidreserva.Text), "", DevMonedaID(LblmonedaProceso.Text), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
        End If
    End Sub

    Private Sub cmblist1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmblist1.SelectedIndexChanged
        ' The list is only reloaded on a user-made selection and never while an edit is pending.
        If tlsave.Enabled = True Then Exit Sub
        If cmblist1.Focused = False Then Exit Sub
        ListarReservaciones(cmblist1.Text)
    End Sub
    ''' <summary>
    ''' Enter from the extras field moves to txtci, and from the id-type combo to txtnombre.
    ''' </summary>
    Private Sub txtextras_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtextras.KeyPress
        If e.KeyChar = Chr(13) Then
            txtci.Focus()
        End If
    End Sub
    Private Sub cmbidentifica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbidentifica.KeyPress
        If e.KeyChar = Chr(13) Then
            txtnombre.Focus()
        End If
    End Sub
    Private Sub cmbidentifica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbidentifica.SelectedIndexChanged
    End Sub
    Private Sub txtdir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then
            txtemailcliente.Focus()
        End If
    End Sub
    Private Sub txtemailcliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemailcliente.KeyPress
        If e.KeyChar = Chr(13) Then
            txttelcliente.Focus()
        End If
    End Sub
    Private Sub txttelcliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttelcliente.KeyPress
        If e.KeyChar = Chr(13) Then
            rdbut1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The guest fields chain on Enter: cmbidentifichuesped, txtnhuesped, txtemail, txttel, then
    ''' the toolbar.
    ''' </summary>
    Private Sub cmbidentifichuesped_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbidentifichuesped.KeyPress
        If e.KeyChar = Chr(13) Then
            txtnhuesped.Focus()
        End If
    End Sub
    Private Sub txtemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemail.KeyPress
        If e.KeyChar = Chr(13) Then
            txttel.Focus()
        End If
    End Sub
    Private Sub txttel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then
            ToolStrip3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The flag is inverted, so Lockconsultas(True) disables the five query controls and
    ''' Lockconsultas(False) enables them.
    ''' </summary>
    Public Sub Lockconsultas(truep As Boolean)
        If truep = True Then truep = False Else truep = True
        date1cn.Enabled = truep
        date2cn.Enabled = truep
        nhabitacn.Enabled = truep
        nhuespedadulto.Enabled = truep
        nhuespedkids.Enabled = truep
    End Sub
End Class
