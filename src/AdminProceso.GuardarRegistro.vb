' Saves and edits a stay account on the front-desk form and keeps its room list in MySQL in step
' with the dbreser grid. tlsave_Click checks dates, nights, guests and rooms. It then inserts or
' updates the prereserv row, depending on the shared Toacc flag, and rewrites the room list
' through GuarDarHabitaList, which deletes and re-inserts the reservlst and habitalock rows for
' that account. tlquitar1_Click removes one grid row and calls the same rewrite. Grid handlers
' store the selected row in the shared fields Slrow3 and Slrow4, and ObtieneDatosHabitaNro fills
' the room fields from a room code held in lblllamada.Tag.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class AdminProceso
    Inherits Form

    ''' <summary>
    ''' Click and KeyUp both store the current row, so choosing a row by mouse or by arrow keys sets
    ''' Slrow3 the same way. An empty grid is skipped because it has no current row to read.
    ''' </summary>
    Private Sub dbcars_Click(sender As Object, e As EventArgs) Handles dbcars.Click
        If dbcars.Rows.Count = 0 Then Exit Sub
        Slrow3 = dbcars.CurrentRow.Index
        Hcatslooks(True)
    End Sub
    Private Sub dbcars_KeyUp(sender As Object, e As KeyEventArgs) Handles dbcars.KeyUp
        If dbcars.Rows.Count = 0 Then Exit Sub
        Slrow3 = dbcars.CurrentRow.Index
        Hcatslooks(True)
    End Sub
    ''' <summary>
    ''' The services grid follows the same pattern: Slrow4 holds the selected row and the
    ''' remove-service button is enabled.
    ''' </summary>
    Private Sub dbservicios_Click(sender As Object, e As EventArgs) Handles dbservicios.Click
        If dbservicios.Rows.Count = 0 Then Exit Sub
        Slrow4 = dbservicios.CurrentRow.Index
        HServlooks(True)
    End Sub
    Private Sub dbservicios_KeyUp(sender As Object, e As KeyEventArgs) Handles dbservicios.KeyUp
        If dbservicios.Rows.Count = 0 Then Exit Sub
        Slrow4 = dbservicios.CurrentRow.Index
        HServlooks(True)
    End Sub
    Private Sub HServlooks(truep As Boolean)
        tlquitaservicio.Enabled = truep
    End Sub
    ''' <summary>
    ''' Removes the selected room (row Slrow1 of dbreser) from a saved account and writes the
    ''' shortened list back. It does nothing while the save button is active or when no account id
    ''' is loaded.
    ''' </summary>
    Private Sub tlquitar1_Click(sender As Object, e As EventArgs) Handles tlquitar1.Click
        If tlsave.Enabled Then Exit Sub

        Dim strr As String

        If Val(lblidcta.Text) = 0 Then Exit Sub

        'primero verificamos las fechas de ingreso y de salida que sean coherentes a una habitación
        If date1.Value < CDate(Main.lblfecaja.Text) Then
            MsgBox("La fecha de Check-IN no puede ser menor que la fecha de Hoy", vbExclamation + vbOKOnly, "Error en Fecha de Check-IN")
        ElseIf date2.Value < date1.Value Then
            MsgBox("La fecha de Check-OUT no puede ser menor que la fecha de Check-IN", vbExclamation + vbOKOnly, "Error en Fecha de Check-OUT")
        Else
            ' Check-in earlier than today was already rejected above, so this only fails when
            ' check-in is too far ahead of today (see VerificarFechaseingreso).
            If VerificarFechaseingreso(date1.Value) = False Then
                MsgBox("¡La fecha de Asignación de la Habitación es muy inferior a la fecha de la reserva, no puede asignarse una habitación con mas de 1 día antes de la fecha!", vbExclamation + vbOKOnly, "Fecha de Asignación es inferior a fecha de reserva")
            Else

                ' The prompt names the room by the type and category columns (1 and 2) of the
                ' selected row.
                strr = MsgBox("¿Desea Eliminar esta " & dbreser.Item(1, Slrow1).Value & " " & dbreser.Item(2, Slrow1).Value & "...?", vbQuestion + vbYesNo, "Eliminar habitación dentro de cuenta")
                If strr = vbNo Then Exit Sub
                ' The lock is released with zeros before the row leaves the grid, because the room
                ' code is read from column 0 of that same row.
                SetRoomLock(dbreser.Item(0, Slrow1).Value, 0, 0, 0)
                If dbreser.Rows.Count = 1 Then
                    dbreser.Rows.Clear()
                Else
                    dbreser.Rows.RemoveAt(Slrow1)
                End If
                'salvamos la lista en la tabla reservlst 
                Dim listaOk As Boolean = GuarDarHabitaList(Val(lblidcta.Text))
                ' The local room fields are cleared whether or not the list was saved.
                LocalHabitaclear()
                If listaOk Then
                    MsgBox("¡Removida Satisfactoriamente!", vbInformation + vbOKOnly, "Removida del listado")
                Else
                    MsgBox("¡No se pudo guardar el listado de habitaciones!", vbExclamation + vbOKOnly, "Error en listado de habitaciones")
                End If
                ' Totals and account status are recomputed from the grid, which no longer has the
                ' removed row.
                SumarReservacion()
                CalcularStatusRegistro()
                TlLooks(False)

                PermitirHabitasEdit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the account's room list from the grid and reports whether every row was stored.
    ''' </summary>
    Private Function GuarDarHabitaList(idreserv As Integer) As Boolean
        Dim n As Integer
        ' A zero id returns the default False without touching the database.
        If idreserv = 0 Then Exit Function
        ' Both tables are emptied for the account first, so the grid becomes the whole list. Rows
        ' deleted here are not put back if a later insert fails.
        CrearVarios("delete from reservlst where pidpresereva=" & idreserv & ";", 0)
        CrearVarios("delete from habitalock where hidreserva=" & idreserv & ";", 0)
        'Ahora crear los nuevos registros
        Dim intking As Integer
        intking = 0
        TimeProcess(cmbestadia.Text)
        ' Columns 0 to 11 of each row supply the room code, the type and category names (turned
        ' into ids) and the other values. The amounts in columns 10 and 11 pass through
        ' PrepararMontosDBLparaDB. Every row gets the form's check-in and check-out dates and the
        ' same guest count and client id.
        For n = 0 To dbreser.Rows.Count - 1 Step +1
            If AddHabitacInReservai(idreserv, Me.dbreser.Item(0, n).Value, Main.lblfecaja.Text,
                                CDate(date1.Value), CDate(date2.Value), TiposHabitacionesINT(Me.dbreser.Item(1, n).Value),
                                            CategoriasHabitacionesINT(dbreser.Item(2, n).Value), Val(dbreser.Item(3, n).Value), dbreser.Item(4, n).Value, dbreser.Item(5, n).Value,
                                        Val(dbreser.Item(6, n).Value), Val(dbreser.Item(7, n).Value), Val(lblhuespedes.Text), Val(lblidcliente.Text), Val(dbreser.Item(8, n).Value), Val(dbreser.Item(9, n).Value), PrepararMontosDBLparaDB(dbreser.Item(10, n).Value), PrepararMontosDBLparaDB(dbreser.Item(11, n).Value)) = True Then

                ' A lock row is added only for rooms whose list row was inserted, using the form's
                ' entry and exit hours and status 1.
                AddReservHabLocki(idreserv, Me.dbreser.Item(0, n).Value, date1.Value, date2.Value, lblhingreso.Text, lblhsalida.Text, 1)
                intking = intking + 1
            End If
        Next
        ' Success means every row was inserted: with 3 rows and 2 successes, intking is 2 and the
        ' result is False. An empty grid gives 0 = 0 and returns True.
        If intking = dbreser.Rows.Count Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Updates the status, entry and exit hours, total and car flag of one prereserv row. Colons
    ''' are removed from the hours, so "14:30" is stored as "1430". The result is whatever
    ''' CrearVarios returns.
    ''' </summary>
    Public Function ChangueStatusHabitaLock(idreserv1 As Integer, nstatus As Short, mtotal As Double, hentrada As String, hsalida As String, ncarro As Short) As Boolean
        If CrearVarios("Update prereserv Set prstatus=" & nstatus & ",prhin='" & MySqlHelper.EscapeString("" & Replace(hentrada, ":", "")) & "',prhout='" & MySqlHelper.EscapeString("" & Replace(hsalida, ":", "")) & "',prtotal=" & PrepararMontosDBLparaDB(mtotal) & ",pcarro=" & ncarro & " where prid=" & idreserv1 & ";", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Creates or updates the stay account, writes its room list, then locks the form and may
    ''' preload a room or start auto-registration.
    ''' </summary>
    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        'calculamos primero los status de las habitaciones para tomar una decisión
        CalcularStatusRegistro()

        ' Check-in must be exactly today's cash date: earlier and later are both rejected, and
        ' check-out may not come before check-in.
        If date1.Value < CDate(Main.lblfecaja.Text) Then
            MsgBox("La fecha de Check-IN no puede ser menor que la fecha de Hoy", vbExclamation + vbOKOnly, "Error en Fecha de Check-IN")
        ElseIf date2.Value < date1.Value Then
            MsgBox("La fecha de Check-OUT no puede ser menor que la fecha de Check-IN", vbExclamation + vbOKOnly, "Error en Fecha de Check-OUT")
        ElseIf date1.Value > CDate(Main.lblfecaja.Text) Then
            MsgBox("La fecha de Check-IN no puede ser Mayor que la fecha de Hoy", vbExclamation + vbOKOnly, "Error en Fecha de Check-IN")
        Else
            'primero tenemos que verificar si las fechas estan correcta deacuerdo
            'a la cantidad de noches definidas
            If EstadiasINT(cmbestadia.Text) > 1 Then
                ' For stay types above 1, more than one night is rejected; for other types, at
                ' least one night is required.
                If Val(lblnoches.Text) > 1 Then
                    MsgBox("¡Fechas de CheckIN y Check-OUT Incorrectas!", vbExclamation + vbOKOnly, "Reservaciones")
                    date1.Focus()
                    Exit Sub
                End If
            Else
                If Val(lblnoches.Text) = 0 Then
                    MsgBox("¡Es necesario definir las fechas de CheckIN y Check-OUT!", vbExclamation + vbOKOnly, "Reservaciones")
                    date1.Focus()
                    Exit Sub
                End If
            End If
            ' A guest count and a required room count must both be non-zero before anything is
            ' written.
            If Val(lblhuespedes.Text) = 0 Then
                MsgBox("¡Es necesario definir el número de huespedes!", vbExclamation + vbOKOnly, "Reservaciones")
                nadultos.Focus()
            ElseIf Val(lblrequerida.Text) = 0 Then
                MsgBox("¡No ha definido número de habitaciones requeridas!", vbExclamation + vbOKOnly, "Habitaciones requeridas: " & lblrequerida.Text)
            Else
                ' An account derived from an earlier reservation takes that id as its own, so the
                ' save becomes an update. All grid rows must then carry the same check-in and
                ' check-out text as the date pickers.
                If Val(lblidreserva.Text) > 0 Then ' validando si es una reserva con respecto a otra
                    lblidcta.Text = Val(lblidreserva.Text)
                    Toacc = 1 'definimos q se va a modificar el registro
                    'validamos primero si hay alguna incosistencia con las fechas y la habitaciones ya sean agregadas o modificadas
                    If VerificarLogicadefechasenHabita(date1.Text, date2.Text) = False Then
                        MsgBox("¡Las fechas Check-IN / Check-OUT no coinciden con las fechas de las Habitaciones listadas!", vbExclamation + vbOKOnly, "Error en fechas de habitaciones")
                        Exit Sub
                    End If

                End If
                ' The same condition is tested again, so locks are applied for every room only
                ' after the date check has passed.
                If Val(lblidreserva.Text) > 0 Then ' validando si es una reserva con respecto a otra
                    lblidcta.Text = Val(lblidreserva.Text)
                    Toacc = 1 'definimos q se va a modificar el registro
                    AplicarLockHabitaforAllReservaNew()
                End If
                ' Toacc is 0 for a new stay and 1 for an edit. It is reset to 0 once saving
                ' completes. Replace gives Nothing for an empty text, which EscapeString does not
                ' take, so each is joined to "" first.
                If Toacc = 0 Then 'validamos para agregar toacc=0 
                    ' Amounts start at zero and the hours empty, prstatus and prcheck are 1, prfct
                    ' gets the night count again and printerno the stay type id. The trailing
                    ' flight and transport columns are stored empty or 0. On success the new prid
                    ' becomes lblidcta, so the room list below is written under it. On failure the
                    ' method stops and nothing else is changed.
                    If CrearVarios("insert into prereserv(prdatersv,prchin,prchout,prhin,prhout,prnoches,prnrohabita,pradultos,prkids,prextras,prcicliente,pridcliente,prname,pridencliente,prdir,prtelecliente,premailcliente,prprcihuesped,pridhuesped,pridenhuesped,prnamehuesped,prtelehuesped,premailhuesped,prtotal,prmon1,prabono,protrmoneda,prfully,pcarro,pridreservaantes,prstatus,prcheck,prcampo,prfct,printerno,pruser," & vbCrLf & "            prlprocedencia,praerolinea,prflynumb,prambitofly,prhorafly,prtrasportahotel,prequipaje) values('" & FechaFormatedYMD(Main.lblfecaja.Text) & "','" & FechaFormatedYMD(date1.Value) & "','" & FechaFormatedYMD(date2.Value) & "','',''" &
                   "," & Val(lblnoches.Text) & "," & Val(nhabitaciones.Value) & "," & Val(nadultos.Value) & "," & Val(nkids.Value) & ",'" & MySqlHelper.EscapeString("" & Replace(lblextras.Text.ToUpper, "'", "´")) & "','" & MySqlHelper.EscapeString("" & Replace(lblci.Text.ToUpper, "'", "´")) & "'," & Val(lblidcliente.Text) & ",'" & MySqlHelper.EscapeString("" & Replace(lblnombreCliente.Text, "'", "´")) & "'," & DevIdentificaINT(lblidentifica.Text) & ",'" & MySqlHelper.EscapeString("" & Replace(lbldircliente.Text, "'", "")) & "','" & MySqlHelper.EscapeString("" & Replace(lbltelcliente.Text, "'", "")) & "','" &
                   MySqlHelper.EscapeString("" & Replace(lblemailcliente.Text, "'", "")) & "','" & MySqlHelper.EscapeString("" & Replace(lblcihuesp.Text, "'", "")) & "'," & Val(lblidhuesp.Text) & "," & DevIdentificaINT(lblidenhuesp.Text) & ",'" & MySqlHelper.EscapeString("" & Replace(lblnamehuesp.Text, "'", "")) & "','" & MySqlHelper.EscapeString("" & Replace(lbltelhuesp.Text, "'", "")) & "','" & MySqlHelper.EscapeString("" & Replace(lblemailhuesp.Text, "'", "")) & "'," & PrepararMontosDBLparaDB(0) & "," & DevMonedaID(lblmonedaProceso.Text) & "," & PrepararMontosDBLparaDB(0) & "," & PrepararMontosDBLparaDB(0) & "," & isAnonimo & "," & chkcarro.CheckState & "," & Val(lblidreserva.Text) & "," & 1 & "," & 1 & "," & Val(lblaquienfactura.Text) & "," & Val(lblnoches.Text) & "," & EstadiasINT(cmbestadia.Text) & ",'" & MySqlHelper.EscapeString(UsuarioEnMemoriaTemporal) & "','','','',0,'','','');", 0) = True Then
                        MsgBox("¡Cuenta Creada Satisfactoriamente!", vbInformation + vbOKOnly, "Reservación Preparada")
                        lblidcta.Text = ObtenerUltimoIDdeloqueSEACreado("prid", "prereserv")
                    Else
                        Exit Sub
                    End If
                ElseIf Toacc = 1 Then 'validamos para modificar toacc=1
                    ' Any percentage other than exactly 100, such as 99.5, keeps status 1.
                    Dim nstatus As Integer
                    'verificamos si el pago fue anticipado entonces fully activo nstatus =3
                    nstatus = 1
                    If Val(lblporcent.Text) = 100 Then
                        nstatus = 3
                    End If
                    ' The update writes the same fields as the insert, except the creation date,
                    ' hours, amounts and currency, which keep their stored values.
                    If CrearVarios("Update prereserv Set prchin='" & FechaFormatedYMD(date1.Value) & "',prchout='" & FechaFormatedYMD(date2.Value) & "',prnoches=" & Val(lblnoches.Text) &
                   ",prnrohabita=" & Val(nhabitaciones.Value) & ",pradultos=" & Val(nadultos.Value) & ",prkids=" & Val(nkids.Value) & ",prextras='" & MySqlHelper.EscapeString("" & Replace(lblextras.Text.ToUpper, "'", "´")) & "',prcicliente='" & MySqlHelper.EscapeString("" & Replace(lblci.Text.ToUpper, "'", "´")) &
                   "',pridcliente=" & Val(lblidcliente.Text) & ",prname='" & MySqlHelper.EscapeString("" & Replace(lblnombreCliente.Text, "'", "´")) & "',pridencliente=" & DevIdentificaINT(lblidentifica.Text) & ",prdir='" & MySqlHelper.EscapeString("" & Replace(lbldircliente.Text, "'", "")) & "',prtelecliente='" & MySqlHelper.EscapeString("" & Replace(lbltelcliente.Text, "'", "")) & "',premailcliente='" & MySqlHelper.EscapeString("" & Replace(lblemailcliente.Text, "'", "")) & "',prprcihuesped='" & MySqlHelper.EscapeString("" & Replace(lblcihuesp.Text, "'", "")) &
                                "',pridhuesped=" & Val(lblidhuesp.Text) & ",pridenhuesped=" & DevIdentificaINT(lblidenhuesp.Text) & ",prnamehuesped='" & MySqlHelper.EscapeString("" & Replace(lblnamehuesp.Text, "'", "")) & "',prtelehuesped='" & MySqlHelper.EscapeString("" & Replace(lbltelhuesp.Text, "'", "")) & "',premailhuesped='" & MySqlHelper.EscapeString("" & Replace(lblemailhuesp.Text, "'", "")) & "',prfully=" & isAnonimo & ",pcarro=" & chkcarro.CheckState & ",pridreservaantes=" & Val(lblidreserva.Text) & ",prstatus=" & nstatus & ",prcheck=" & 1 & ",prcampo=" & Val(lblaquienfactura.Text) & ",prfct=" & Val(lblnoches.Text) & ",printerno=" & EstadiasINT(cmbestadia.Text) & ",pruser='" & MySqlHelper.EscapeString(UsuarioEnMemoriaTemporal) & "' where prid=" & Val(lblidcta.Text) & ";", 0) = True Then
                        MsgBox("¡Cuenta Modificada Satisfactoriamente!", vbInformation + vbOKOnly, "Reservaciones modificadas")
                    Else
                        Exit Sub
                    End If
                End If
                'añadimos en el listado de habitaciones reservadas 
                If GuarDarHabitaList(Val(lblidcta.Text)) = False Then
                    ' Toacc is set to 1 because lblidcta already holds the account id, so the next
                    ' save updates that row instead of inserting a second one.
                    MsgBox("¡No se pudo guardar el listado de habitaciones!", vbExclamation + vbOKOnly, "Error en listado de habitaciones")
                    Toacc = 1
                    Exit Sub
                End If
                ' Reloads the account and locks the form fields. OthersA_block(False) re-enables
                ' the grid and room, guest and car controls, because its flag is inverted.
                FindCuentaLocal(Val(lblidcta.Text))
                Ctrls_block(True)
                OthersA_block(False)
                tlsave.Enabled = False
                tlcancel.Enabled = False
                Toacc = 0
                TlLooks(False)
                LlenarReservasHabit(Val(lblidcta.Text))
                tab2.SelectTab(0)
                lblindica.Text = "Sin indicaciones"
                'preguntamos para habitar automaticamente
                AddHabitaNroAutomatic()
                ' Anonymous stays (isAnonimo = 1) go straight on to auto-registration after
                ' saving.
                If isAnonimo = 1 Then
                    iniciarAutoRegistro(1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when columns 12 and 13 of every row equal the given texts. The check
    ''' compares text, so a grid date in a different format fails even for the same day. An empty
    ''' grid returns True.
    ''' </summary>
    Public Function VerificarLogicadefechasenHabita(fechaA As String, fechaB As String) As Boolean
        Dim n, mc As Integer
        mc = 0
        For n = 0 To dbreser.Rows.Count - 1 Step +1
            If fechaA = dbreser.Item(12, n).Value And fechaB = dbreser.Item(13, n).Value Then
                mc = mc + 1
            End If
        Next
        If mc = dbreser.Rows.Count Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Applies a room code left in lblllamada.Tag only for a new, non-derived account whose rooms
    ''' are not all assigned, whose type list is enabled and whose status reads "Incompleta". When
    ''' one of these checks exits early, the Tag keeps its code.
    ''' </summary>
    Public Sub AddHabitaNroAutomatic()
        If lblllamada.Tag = "" Then Exit Sub
        If Val(lblidreserva.Text) > 0 Then Exit Sub
        If Val(LblHabAsignada.Text) = Val(lblrequerida.Text) Then Exit Sub
        If cmbtipo.Enabled = False Then Exit Sub
        If lblstatus.Text <> "Incompleta" Then Exit Sub

        If lblllamada.Tag <> "" Then
            If ObtieneDatosHabitaNro(lblllamada.Tag) = True Then
                tab2.SelectTab(1)
                ToolStrip4.Focus()
            End If
            ' The Tag is cleared after the attempt, whether it succeeded or not, so the same code
            ' is not applied twice.
            lblllamada.Tag = ""
        End If
    End Sub
    ''' <summary>
    ''' Looks up a free room (hstatusbusy = 0) by code and fills the room fields. It returns True
    ''' only when the room exists and the availability check finds matches. An empty code returns
    ''' the default False. The function also resets the shared Toacc flag to 0.
    ''' </summary>
    Friend Function ObtieneDatosHabitaNro(bfind As String) As Boolean
        If bfind = "" Then
            Exit Function
        End If
        ' Quotes are removed before escaping, so the code in the query never contains one.
        bfind = Replace(bfind, "'", "")
        Toacc = 0
        'consulta de nro habitaciones
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select hcode,htipo,hcat,hdes,hubica,hidplan FROM habitas where hcode='" & MySqlHelper.EscapeString(bfind) & "' and hstatusbusy=0;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim nn As Boolean = False
            If MyData.Rows.Count > 0 Then
                ' The type and bed-count lists are set before availability is checked, so they
                ' stay changed even when the room turns out to be unavailable.
                cmbtipo.Text = TiposHabitacionesSTR(Val(MyData.Rows(0)("htipo").ToString))

                cmbnrocamas.Text = CategoriasHabitacionesSTR(Val(MyData.Rows(0)("hcat").ToString))

                pbpicture.Image = Nothing
                lblidplan.Text = 0
                Dim ncodeh As String
                Dim ndetai As String
                Dim nubica As String
                Dim idplan As Integer

                ncodeh = MyData.Rows(0)("hcode").ToString
                ndetai = MyData.Rows(0)("hdes").ToString
                nubica = UbicaHabSTR(Val(MyData.Rows(0)("hubica").ToString))
                idplan = Val(MyData.Rows(0)("hidplan").ToString)

                ' The connection is closed on every path: here before the availability check, in
                ' the Else branch when no room matches, and in the Catch.
                CN_Close(CoN)
                'procedemos verificar si esta disponible en las fechas establecidas
                Verificardisponibilidad()
                ' Availability is read from Label42's text. Any text other than "0 Encontradas"
                ' counts as available.
                If Not Label42.Text = "0 Encontradas" Then
                    lblnrohab.Text = ncodeh
                    lblhabdescribe.Text = ndetai
                    lblubica.Text = nubica
                    lblidplan.Text = idplan
                    MostrarPictureHabitacion()
                    ' A plan is applied only when the room has a plan id above 0. The price is
                    ' recalculated either way.
                    If Val(lblidplan.Text) > 0 Then
                        DefinirPlanenBase(Val(lblidplan.Text), cmbestadia.Text)
                    End If
                    CalcPlanxprecio()
                    nn = True
                Else
                    nn = False
                End If

            Else
                CN_Close(CoN)
            End If

            Return nn
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The flag is inverted: OthersA_block(False) enables the grids and the room, guest, car and
    ''' customer controls, and OthersA_block(True) disables them.
    ''' </summary>
    Private Sub OthersA_block(truep As Boolean)
        If truep = False Then
            truep = True
        Else
            truep = False
        End If

        dbreser.Enabled = truep
        cmbtipo.Enabled = truep
        cmbnrocamas.Enabled = truep
        btnhabita.Enabled = truep
        tlcronogramareserva.Enabled = truep

        btnplan.Enabled = truep
        tladdhuespedes.Enabled = truep
        tladdcars.Enabled = truep
        chkcarro.Enabled = truep
        dbhuespedes.Enabled = truep
        tlcustomer.Enabled = truep
        lblhuespedo.Enabled = truep
        tlremovecustom.Enabled = truep
        dbcars.Enabled = truep
    End Sub

    ''' <summary>
    ''' Checks whether a room can be assigned for this check-in day, given today's cash date. For
    ''' stay type 1, check-in may be today or the next day; for other types, only today. Example: if
    ''' the cash day is 10 and check-in is day 11, fechjia is day 10, so type 1 passes and type 2
    ''' fails.
    ''' </summary>
    Public Function VerificarFechaseingreso(fecha1 As String) As Boolean
        Dim fech1, fech2, fechjia As Date
        fech1 = CDate(fecha1)
        fech2 = CDate(Main.lblfecaja.Text)
        fechjia = DateAdd(DateInterval.Day, -1, fech1)
        Dim rsultado As Boolean

        rsultado = False
        If EstadiasINT(cmbestadia.Text) = 1 Then
            If fech1 = fech2 Or fech2 = fechjia Then
                rsultado = True
            End If
        Else
            If fech1 = fech2 Then
                rsultado = True
            End If
        End If

        Return rsultado
    End Function


End Class
