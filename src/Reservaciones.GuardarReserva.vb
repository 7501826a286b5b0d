Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the reservation header, inserts or updates the prereserv row, then locks the form
    ''' and reloads the saved reservation; any failed check shows a message and leaves the form in
    ''' edit mode.
    ''' </summary>
    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        ' Runs first so the nights and guest labels tested below hold current values.
        CalcularStausReserva()
        ' The check-in date is compared with the cash date text on the main form, which is
        ' converted implicitly.
        If date1.Value < Main.lblfecaja.Text Then
            MsgBox("La fecha de Check-IN no puede ser menor que la fecha de Hoy", MsgBoxStyle.Exclamation, "Error en Fecha de Check-IN")
        ElseIf date2.Value < date1.Value Then
            MsgBox("La fecha de Check-OUT no puede ser menor que la fecha de Check-IN", MsgBoxStyle.Exclamation, "Error en Fecha de Check-OUT")
        ElseIf Val(lbltnoches.Text) = 0 Then
            MsgBox("¡Es necesario definir las fechas de CheckIN y Check-OUT!", MsgBoxStyle.Exclamation, "Reservaciones")
            date1.Focus()
        ElseIf Val(lblthuespedes.Text) = 0 Then
            MsgBox("¡Es necesario definir el número de huespedes!", MsgBoxStyle.Exclamation, "Reservaciones")
            nadultos.Focus()
        ElseIf VerificarLogicadefechasenHabita(lblcheckin1.Text, lblchecout1.Text) = False Then
            MsgBox("¡Las fechas Check-IN / Check-OUT no coinciden con las fechas de las Habitaciones listadas!", MsgBoxStyle.Exclamation, "Error en fechas de habitaciones")
        ElseIf Val(lblasignada.Text) > Val(lblrequerida.Text) Then
            MsgBox("¡No puede incluir mas habitaciones de las requeridas!", MsgBoxStyle.Exclamation, "Las habitaciones incluidas superan las requeridas")
        Else
            If Toacc = 0 Then 'NUEVO
                ' Quotes are turned into an acute accent in extras, id and name, and stripped
                ' elsewhere. Colons are removed from times, so "14:30" becomes "1430". Every
                ' backslash in the finished statement is then doubled so MySQL reads it literally.
                ' The insert sets total and deposit to 0 and status to 1, and cuts the address to
                ' 100 characters. On failure the method exits with the form still editable.
                If CrearVarios(Replace("insert into prereserv(prdatersv,prchin,prchout,prhin,prhout,prnoches,prnrohabita,pradultos,prkids,prextras,prcicliente,pridcliente,prname,pridencliente,prdir,prtelecliente,premailcliente," & _
                   "prprcihuesped,pridhuesped,pridenhuesped,prnamehuesped,prtelehuesped,premailhuesped,prtotal,prmon1,prabono,protrmoneda,prfully,pcarro,pridreservaantes,prstatus,prcheck,prcampo,prfct,printerno,pruser,
            prlprocedencia,praerolinea,prflynumb,prambitofly,prhorafly,prtrasportahotel,prequipaje) values('" & FechaFormatedYMD(Main.lblfecaja.Text) & "','" & FechaFormatedYMD(date1.Value) & "','" & FechaFormatedYMD(date2.Value) & "','" & Replace(Replace(txthoraingreso.Text, "'", ""), ":", "") & "','" & Replace(Replace(txthorasalida.Text, "'", ""), ":", "") & "'," & Val(lbltnoches.Text) & "," & Val(nhabitaciones.Value) & "," & Val(nadultos.Value) & "," & Val(nkids.Value) & ",'" &
                   Replace(txtextras.Text.ToUpper, "'", "´") & "','" & Replace(txtci.Text.ToUpper, "'", "´") & "'," & Val(lblidclienteA.Text) & ",'" & Replace(txtnombre.Text, "'", "´") & "'," & Esther.DevIdentificaINT(cmbidentifica.Text) & ",'" & Replace(Strings.Left(txtdir.Text, 100), "'", "") & "','" & Replace(txttelcliente.Text, "'", "") & "','" & Replace(txtemailcliente.Text, "'", "") & "','" &
                   Replace(txtcihuesped.Text, "'", "") & "'," & Val(lblidclienteB.Text) & "," & Esther.DevIdentificaINT(cmbidentifichuesped.Text) & ",'" & Replace(txtnhuesped.Text, "'", "") & "','" & Replace(txttel.Text, "'", "") & "','" & Replace(txtemail.Text, "'", "") & "'," & PrepararMontosDBLparaDB(0) & "," & (DevMonedaID(LblmonedaProceso.Text)) & "," & PrepararMontosDBLparaDB(0) & "," & 0 & ",0," & 0 & "," & 0 & "," & 1 & "," & 0 & "," & Val(lblaquienfactura.Text) & "," & 0 & "," & 0 & ",'" & UsuarioEnMemoriaTemporal & "','" &
                   Replace(txtprocedencia.Text, "'", "") & "','" & Replace(txtaerolinea.Text, "'", "") & "','" & Replace(txtfynumber.Text, "'", "") & "'," & Amor.AmbitoFlyINT(cmbambitofly.Text) & ",'" & Replace(txthoravuelo.Text, "'", "") & "','" & Replace(txttransportehotel.Text, "'", "") & "','" & Replace(txtequipaje.Text, "'", "") & "');", "\", "\\"), 0) = False Then Exit Sub

                MsgBox("¡Reservación Creada Satisfactoriamente!", MsgBoxStyle.Information, "Reservación Preparada")
                ' Must be set before FindReservaX below, which reloads by this label.
                lblidreserva.Text = ObtenerUltimoIDdeloqueSEACreado("prid", "prereserv") 'PARA REFRESCAR LA VARIABLE LOCAL
            ElseIf Toacc = 1 Then
                ' The update leaves prdatersv, prtotal and prabono untouched, resets prstatus to 1
                ' and the flags to 0, and writes the address in full. The row is chosen by the id
                ' label.
                If CrearVarios(Replace("Update prereserv Set prchin='" & FechaFormatedYMD(date1.Value) & "',prchout='" & FechaFormatedYMD(date2.Value) & "',prhin='" & Replace(Replace(txthoraingreso.Text, "'", ""), ":", "") & "',prhout='" & Replace(Replace(txthorasalida.Text, "'", ""), ":", "") & "',prnoches=" & (Val(lbltnoches.Text)) & ",prnrohabita=" & (Val(nhabitaciones.Value)) & ",pradultos=" & (Val(nadultos.Value)) & ",prkids=" & (Val(nkids.Value)) & ",prextras='" &
                   Replace(txtextras.Text.ToUpper, "'", "´") & "',prcicliente='" & Replace(txtci.Text.ToUpper, "'", "´") & "',pridcliente=" & (Val(lblidclienteA.Text)) & ",prname='" & Replace(txtnombre.Text, "'", "´") & "',pridencliente=" & Esther.DevIdentificaINT(cmbidentifica.Text) & ",prdir='" & Replace(txtdir.Text, "'", "") & "',prtelecliente='" & Replace(txttelcliente.Text, "'", "") & "',premailcliente='" & Replace(txtemailcliente.Text, "'", "") & "',prprcihuesped='" &
                   Replace(txtcihuesped.Text, "'", "") & "',pridhuesped=" & (Val(lblidclienteB.Text)) & ",pridenhuesped=" & Esther.DevIdentificaINT(cmbidentifichuesped.Text) & ",prnamehuesped='" & Replace(txtnhuesped.Text, "'", "") & "',prtelehuesped='" & Replace(txttel.Text, "'", "") & "',premailhuesped='" & Replace(txtemail.Text, "'", "") & "',prmon1=" & (DevMonedaID(LblmonedaProceso.Text)) & ",prfully=0" &
                   ",pcarro=" & 0 & ",pridreservaantes=" & 0 & ",prstatus=" & 1 & ",prcheck=" & 0 & ",prcampo=" & (Val(lblaquienfactura.Text)) & ",prfct=" & 0 & ",printerno=" & 0 & ",pruser='" & UsuarioEnMemoriaTemporal & "',prlprocedencia='" & Replace(txtprocedencia.Text, "'", "") & "',praerolinea='" & Replace(txtaerolinea.Text, "'", "") & "',prflynumb='" & Replace(txtfynumber.Text, "'", "") &
                   "',prambitofly=" & (Amor.AmbitoFlyINT(cmbambitofly.Text)) & ",prhorafly='" & Replace(txthoravuelo.Text, "'", "") & "',prtrasportahotel='" & Replace(txttransportehotel.Text, "'", "") & "',prequipaje='" & Replace(txtequipaje.Text, "'", "") & "' where prid=" & lblidreserva.Text & ";", "\", "\\"), 0) Then
                    MsgBox("¡Reservación Modificada Satisfactoriamente!", MsgBoxStyle.Information, "Reservaciones modificadas")
                Else
                    Exit Sub
                End If
            End If
            Ctrls_block(True)
            CustomerLock(True)
            tlnew.Enabled = True
            ' tlsave must be disabled before FindReservaX, because PermitirHabitasEdit, which
            ' FindReservaX calls, exits while tlsave is enabled.
            tlsave.Enabled = False
            tlcancel.Enabled = False
            FindReservaX(Val(lblidreserva.Text))
            ListarReservaciones(cmblist1.Text)
            ' With 2 required and 1 assigned, the user is sent to the room tab; only a full room
            ' count unlocks the availability query.
            If Val(lblasignada.Text) < Val(lblrequerida.Text) Then
                MsgBox("¡Incluya las Habitaciones a Reservar y los servicios adicionales para dar por terminado el proceso de Reserva!", MsgBoxStyle.Exclamation, "Falta incluir las Habitaciones")
                tab2.SelectTab(1)
            Else
                tlnuevaconsulta.Enabled = True
                tlprimeraconsulta.Enabled = True
                calcularstausconsulta()
            End If
            ' Reset so the next save is an insert unless edit mode sets it again.
            Toacc = 0
            TlLooks(False)
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the stored room list for a reservation from the grid: it deletes the old list and
    ''' locks, then re-adds each row.
    ''' </summary>
    Private Function GuarDarHabitaListReservas(idreserv As Integer) As Boolean 'Proceso de Preparado
        Dim I As Integer
        Dim Capturabandera As Integer
        ' Id 0 means no saved reservation, so nothing is deleted or written.
        If idreserv = 0 Then
            Return False
        End If
        CrearVarios("delete from reservlst where pidpresereva=" & idreserv & ";", 1)
        CrearVarios("delete from habitalock where hidreserva=" & idreserv & ";", 1)
        ' Every row is stored with the form's date1 and date2, not with its own columns 12 and 13.
        ' Type and category names in columns 1 and 2 are turned into ids.
        For I = 0 To dbreser.Rows.Count - 1
            If AddHabitacInReservai(idreserv, (dbreser.Item(0, I).Value), Main.lblfecaja.Text, date1.Value, date2.Value, (Amor.TiposHabitacionesINT(dbreser.Item(1, I).Value)), (Amor.CategoriasHabitacionesINT(dbreser.Item(2, I).Value)), Val(dbreser.Item(3, I).Value), (dbreser.Item(4, I).Value), (dbreser.Item(5, I).Value), Val(dbreser.Item(6, I).Value), Val(dbreser.Item(7, I).Value), Val(lblthuespedes.Text), Val(lblidclienteA.Text), Val(dbreser.Item(8, I).Value), Val(dbreser.Item(9, I).Value), (PrepararMontosDBLparaDB(dbreser.Item(10, I).Value)), (PrepararMontosDBLparaDB(dbreser.Item(11, I).Value))) = True Then
                ' A lock row is added only for a room whose list row was stored.
                If DoNotLockHabToReserv = False Then
                    AddReservHabLocki(idreserv, dbreser.Item(0, I).Value, date1.Value, date2.Value, txthoraingreso.Text, txthorasalida.Text, 0)
                End If
                Capturabandera = Capturabandera + 1
            End If
        Next
        ' Returns True only when every row succeeded; an empty grid gives 0 = 0 and returns True
        ' after clearing the list.
        If Capturabandera = dbreser.Rows.Count Then
            Return True
        Else
            ' Falls out with the default False. With 3 rows and one failing, the count is 2 and
            ' the result is False, yet the 2 stored rows stay saved.
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Opens the room area of a saved, unapplied reservation, but only when the header is not being
    ''' edited.
    ''' </summary>
    Public Sub PermitirHabitasEdit()
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidreserva.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Aplicada" Then Exit Sub
        Habita_block(False)
        ' HabitaBut_block gets True when the assigned count equals the required count, otherwise
        ' False.
        If Val(lblrequerida.Text) = Val(lblasignada.Text) Then
            HabitaBut_block(True)
        Else
            HabitaBut_block(False)
        End If
        ' Both stay off until a room is picked; CalcPlanxprecio later enables tlincluir when the
        ' subtotal is above 0.
        tlquitar1.Enabled = False
        tlincluir.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads one prereserv row into the form and refreshes rooms, services and status; returns True
    ''' only when the row exists.
    ''' </summary>
    Friend Function FindReservaX(ByVal bfind As Integer) As Boolean
        ' Id 0 or a failed connection returns the default False without touching the form.
        If bfind = 0 Then Exit Function
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM prereserv where prid=" & bfind & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The form is first cleared and its buttons disabled, so a missing row leaves an empty
            ' form.
            Mi_carga(False)
            tledit.Enabled = False
            tlkill.Enabled = False
            tlaumentarsaldo.Enabled = False
            tldisminuyesaldo.Enabled = False
            tladdservicio.Enabled = False
            Habita_block(True)
            Dim X As Boolean
            X = False
            If MyData.Rows.Count > 0 Then
                X = True
                Mi_carga(True)
                tledit.Enabled = True
                tlkill.Enabled = True
                tlaumentarsaldo.Enabled = True
                tldisminuyesaldo.Enabled = True
                tladdservicio.Enabled = True
            End If
            ' The connection is closed before the room and service lists are loaded.
            CN_Close(CoN)
            ' Uses the id label as filled by Mi_carga, not bfind.
            LlenarReservasHabit(Val(lblidreserva.Text))
            LlenarServicios(Val(lblidreserva.Text))
            CalcularStausReserva()
            PermitirHabitasEdit()
            LocalHabitaclear()
            Return X
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Reservaciones")
            Return False
        End Try
    End Function
End Class
