' Drives an admin form's registration workflow, from an empty or loaded account, through a
' check-in checklist, to check-out and closure. The load handler fills the lookup combos and
' labels and then calls GetAdminprocess with the id held in lblllamada. A zero id starts a new
' record, optionally with the anonymous auto-registration flow. A nonzero id loads an existing
' account. CalcularStatusRegistro scores the check-in steps into lblporcent and then always calls
' CalcularStatusSalida. That method scores check-out into lblporcentout only once check-in reaches
' 100, and hands finished or historic records to CalcularStatusFinalizado. The form labels serve
' as shared state between these methods.
Imports Hotel.Esther
Imports Hotel.Amor
Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    Private Sub AdminProceso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblstatusreserva.BackColor = ModMain.MyColorDordaBex
        lblindica.Text = "Sin indicaciones"
        CargarSetupValues()
        CONF_LOCAL_open()
        ELocal_inicia(dbrestaurante)
        ELocal_inicia(dbservicios)
        ELocal_inicia(dbtodito)

        If lblmonedaProceso.Text <> Mone.ToString Then
            dbrestaurante.Columns(22).Visible = False
            dbrestaurante.Columns(23).Visible = False
            dbservicios.Columns(22).Visible = False
            dbservicios.Columns(23).Visible = False
            dbtodito.Columns(22).Visible = False
            dbtodito.Columns(23).Visible = False
        End If
        lblmonedaProceso.Text = DevMonedaSTR(MonedReserva)
        lblmonereserv.Text = lblmonedaProceso.Text
        Label32.Text = lblmonedaProceso.Text
        Label56.Text = lblmonedaProceso.Text
        Label54.Text = lblmonedaProceso.Text
        lblmonerest.Text = lblmonedaProceso.Text
        lblmoneotre.Text = lblmonedaProceso.Text
        Label55.Text = Mone.ToString
        ' The lblhb labels and Label50/45/28/5 each receive Iva1, Iva2, Iva3 and a fixed 0, in
        ' that order, so the two label groups show the same four values.
        lblhb1.Text = Iva1
        lblhb2.Text = Iva2
        lblhb3.Text = Iva3
        lblhb4.Text = 0
        Label50.Text = Iva1
        Label45.Text = Iva2
        Label28.Text = Iva3
        Label5.Text = 0
        Label16.Text = "Total Abonado"
        Label44.Text = "Total Cuenta"
        Label51.Text = "Total a Pagar " + Mone.ToString
        cmbestadia.Items.Clear()
        ' Stay types are added in the order 0, 3, 2, 1 rather than by index, and index 0 is
        ' preselected.
        cmbestadia.Items.Add(EstadiasSTR(0))
        cmbestadia.Items.Add(EstadiasSTR(3))
        cmbestadia.Items.Add(EstadiasSTR(2))
        cmbestadia.Items.Add(EstadiasSTR(1))
        cmbestadia.Text = EstadiasSTR(0)
        cmbtipo.Items.Clear()
        cmbtipo.Items.Add(TiposHabitacionesSTR(0))
        cmbtipo.Items.Add(TiposHabitacionesSTR(1))
        cmbtipo.Items.Add(TiposHabitacionesSTR(2))
        cmbtipo.Items.Add(TiposHabitacionesSTR(3))
        cmbtipo.Items.Add(TiposHabitacionesSTR(4))
        cmbtipo.Items.Add(TiposHabitacionesSTR(5))
        cmbnrocamas.Items.Clear()
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(0))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(1))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(2))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(3))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(4))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(5))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(6))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(7))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(8))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(9))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(10))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(11))
        cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(12))
        Location = New Point(7, 7)
        ' Val of an empty or non-numeric lblllamada gives 0, so such a form opens as a new record.
        GetAdminprocess(Val(lblllamada.Text))
    End Sub


    ''' <summary>
    ''' LocalHabitaclear and ClearReserva run first in both branches, so a reused form never mixes
    ''' data from two accounts. With idlo 0 the new-record path clicks tlnew, and when
    ''' lblstandarcount reads "Anónimo" it also marks the account anonymous and shows the first
    ''' auto-registration step.
    ''' </summary>
    Public Sub GetAdminprocess(ByVal idlo As Integer)
        LocalHabitaclear()
        ClearReserva()
        If idlo = 0 Then
            lblstatus.Text = StatusReservacSTR(0)
            Text = "Iniciando Nuevo Registro (" & idlo & ")"
            tlnew.Enabled = True
            tlnew.PerformClick()
            If lblstandarcount.Text = "Anónimo" Then
                isAnonimo = 1
                iniciarAutoRegistro(0)
            End If
            ' This sets the initial checklist flags for the empty record. The existing-record
            ' branch instead leaves that work to FindCuentaLocal.
            CalcularStatusRegistro()
        Else
            Text = "Registro Existente ID (" & idlo & ")"
            isAnonimo = 0
            lblstandarcount.Text = "Normal"
            FindCuentaLocal(idlo)
        End If
    End Sub

    ''' <summary>
    ''' Each of the three values of ilol is one stage of the anonymous check-in. 0 preloads one room
    ''' and one adult and shows the instructions. 1 attaches the shared anonymous guest to account
    ''' lblidcta and makes it the billed client. 2 re-scores the account, marks it verified and
    ''' starts invoicing. Any other value does nothing.
    ''' </summary>
    Public Sub iniciarAutoRegistro(ByVal ilol As Short)
        If ilol = 0 Then
            nhabitaciones.Value = 1
            nadultos.Value = 1
            MsgBox("¡Siga los siguientes pasos para el Check-IN!" & vbCrLf & "1. Seleccione el tipo de estadía y Guarde." & vbCrLf & "2. Seleccione la habitacion." & vbCrLf & "3. Inicie el Check-IN, procese el pago y facturación" & vbCrLf & "4. Entrege la llave de habitación y de acceso al huesped.", MsgBoxStyle.Information, "Indicaciones de Cuenta de Registro anónimo")
        ElseIf ilol = 1 Then
            ' The anonymous guest is looked up first, and the row is inserted only when the lookup
            ' returns 0, so repeated calls reuse the same guest. If the insert fails, iduno stays
            ' 0 and the guest is not added to the account, but the labels below are still filled.
            Dim iduno As Integer = GetHuespedAnonimoID()
            If iduno = 0 Then
                If CrearVarios("insert into huespedes(hnombre,htipoident,hidentifica,hnacionalidad,hecivil,hage,htelef,hcorreo,hprofesion,htipovisa,hpaisprocede,hcityprocede,hestateprocede,haddressprocede,hgenero,hstatus,hbloqueo,hmotivobloq,hhospedado) values('HUESPED ANONIMO',1,'1',0,0,'" & FechaFormatedYMD(Main.lblfecaja.Text) & "','','','',0,0,'','','',0,0,0,'CREADO AUTOMATICAMENTE',0);", 0) Then
                    iduno = GetHuespedAnonimoID()
                End If
            End If
            If iduno > 0 Then
                If AddHuespedinHabi(Val(lblidcta.Text), "", date1.Value, date2.Value, EstadiasINT(cmbestadia.Text), iduno, "HUESPED ANONIMO", 0, "", PaisNameSTR(0), 0, "01/01/1989", "", "", "", 0, PaisNameSTR(0), "", "", "", PaisNameSTR(0), 0, 1, isAnonimo) Then
                    LlenarHuespedes(Val(lblidcta.Text))
                End If
            End If
            lblaquienfactura.Text = 0
            lblidhuesp.Text = iduno
            lblnombreCliente.Text = "HUESPED ANONIMO"
            lblidcliente.Text = Val(lblidhuesp.Text)
            lbldircliente.Text = ""
            lbltelcliente.Text = ""
            lblemailcliente.Text = ""
            lblidentifica.Text = 1
            ' Single quotes in the name become ´, and in address, phone and email they are
            ' dropped, so the values cannot end the SQL string literals. The account is reloaded
            ' only when the update reports success.
            If CrearVarios("Update prereserv Set prcampo=" & Val(lblaquienfactura.Text) & ",prcicliente='" & 1 & "',pridcliente=" & Val(lblidhuesp.Text) & ",prname='" & Replace(lblnombreCliente.Text, "'", "´") & "',pridencliente=" & DevIdentificaINT(lblidentifica.Text) & ",prdir='" & Replace(lbldircliente.Text, "'", "") & "',prtelecliente='" & Replace(lbltelcliente.Text, "'", "") & "',premailcliente='" & Replace(lblemailcliente.Text, "'", "") & "' where prid=" & Val(lblidcta.Text) & ";", 0) Then
                FindCuentaLocal(Val(lblidcta.Text))
            End If
            ' Checking chkcarro satisfies the vehicle step of the checklist without adding any car
            ' rows.
            chkcarro.CheckState = CheckState.Checked
            tab2.SelectTab(1)
            cmbtipo.Text = TiposHabitacionesSTR(1)
            MsgBox("¡Seleccione la Categoría de Habitación, seleccionela e Incluyala en la cuenta!", MsgBoxStyle.Information, "Falta seleccionar la habitación")
        ElseIf ilol = 2 Then
            CalcularStatusRegistro()
            lblverifica.Text = "Verificado"
            CalcularStatusSalida()
            tlFacturar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The flag is inverted before use, so Ctrls_block(False) enables the stay, date, guest and
    ''' room inputs and Ctrls_block(True) disables them.
    ''' </summary>
    Private Sub Ctrls_block(ByVal truep As Boolean)
        If truep = False Then
            truep = True
        Else
            truep = False
        End If
        cmbestadia.Enabled = truep
        btnreserva.Enabled = truep
        date1.Enabled = truep
        date2.Enabled = truep
        nadultos.Enabled = truep
        nkids.Enabled = truep
        nhabitaciones.Enabled = truep
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' While tlsave is enabled a record is already being edited, so a second click does nothing.
    ''' Otherwise the inputs are unlocked, the reservation is cleared, and the save and cancel
    ''' buttons are enabled while edit and delete are disabled.
    ''' </summary>
    Private Sub tlnew_Click(sender As Object, e As EventArgs) Handles tlnew.Click
        If tlsave.Enabled Then
            Exit Sub
        End If
        Ctrls_block(False)
        ClearReserva()

        tlnew.Enabled = False
        Toacc = 0
        TlLooks(False)
        Mi_carga(False)
        LlenarReservasHabit(0)

        tlsave.Enabled = True
        tlcancel.Enabled = True

        tab2.SelectTab(0)
        tledit.Enabled = False
        tlkill.Enabled = False

        CalcularStatusRegistro()

        date1.Focus()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' This sets the entry and exit times shown in lblhingreso and lblhsalida for the stay type
    ''' named by Nnombre. For type 1 it may also read fixed times from stimeinoutel. For other types
    ''' it moves date2 to the current time plus a configured number of hours.
    ''' </summary>
    Public Sub TimeProcess(ByVal Nnombre As String)
        Dim ressel As Integer = EstadiasINT(Nnombre)
        Dim addhour As Integer = 0
        Dim Mhis As String = "13:00:00"
        Dim Mhs As String = "11:00:00"
        If ressel = 1 Then
            ' stimeinoutel holds two six-digit times separated by "|". Example: "140000|120000"
            ' yields "14:00:00" entry and "12:00:00" exit. Appending "|" before Split keeps a
            ' second array element even when the setting has no separator.
            If stimeinoutel.ToString <> "" Then
                Dim arrsplit() As String = Split(stimeinoutel.ToString & "|", "|")
                Mhis = Microsoft.VisualBasic.Left(arrsplit(0), 2) & ":" & Mid(arrsplit(0), 3, 2) & ":" & Mid(arrsplit(0), 5, 2)
                Mhs = Microsoft.VisualBasic.Left(arrsplit(1), 2) & ":" & Mid(arrsplit(1), 3, 2) & ":" & Mid(arrsplit(1), 5, 2)
            End If
            addhour = 0
        Else
            ' Type 2 adds tmestmedia hours and type 3 adds tmestcorta. Any other value adds none,
            ' which puts the exit at the current time.
            If ressel = 2 Then
                addhour = tmestmedia
            ElseIf ressel = 3 Then
                addhour = tmestcorta
            Else
                addhour = 0
            End If
            ' The time is built from date1's date plus the current clock time. Example: date1 on
            ' the 10th, clock 20:15:00 and addhour 6 give an exit of 02:15:00 on the 11th, and
            ' date2 moves to the 11th.
            Mhis = date1.Value.ToShortDateString & " " & Format(TimeOfDay, "HH:mm:ss")
            Dim MDta As Date = DateAdd(DateInterval.Hour, addhour, CDate(Mhis))
            Mhis = Format(TimeOfDay, "HH:mm:ss")
            Dim datesal As String = Format(MDta.Day, "00") & "/" & Format(MDta.Month, "00") & "/" & Format(MDta.Year, "0000")
            ' date2 receives a string, so the day/month order must match what eDec indicates the
            ' system uses. eDec True switches to month-first.
            If eDec = True Then datesal = Format(MDta.Month, "00") & "/" & Format(MDta.Day, "00") & "/" & Format(MDta.Year, "0000")
            Dim hrssal As String = Format(CDate(MDta.TimeOfDay.ToString), "HH:mm:ss")
            date2.Value = datesal
            Mhs = hrssal
        End If
        lblhingreso.Text = Mhis
        lblhsalida.Text = Mhs
    End Sub

    ''' <summary>
    ''' This scores check-in out of 100. Stay and dates give 20, rooms requested 10 and guests
    ''' requested 10, which together make the 40 that flags the reservation. Assigned rooms equal to
    ''' requested add 20, enough registered guests 20, a client 10 and a car or the car checkbox 10.
    ''' Example: everything but a car gives 90, so the check-in flag stays red.
    ''' </summary>
    Public Sub CalcularStatusRegistro()
        Dim valt As Integer = 0
        lblporcent.Text = 0
        ' The room count is reset to 1 when it is not numeric, so the later Val calls and
        ' comparisons get a number.
        If IsNumeric(nhabitaciones.Value) = False Then
            nhabitaciones.Value = 1
        End If
        lbldondevoy.Text = "5 Pasos para el Check-IN"
        pictcheckin.Image = My.Resources._error
        pictcheckout.Image = My.Resources._error
        pictreserva.Image = My.Resources._error
        pictrooms.Image = My.Resources._error
        picthuesped.Image = My.Resources._error
        pictcliente.Image = My.Resources._error
        pictcars.Image = My.Resources._error
        lblregistro.Text = "Desde " & CStr(date1.Value) & " Hasta " & CStr(date2.Value)
        lblfsalida.Text = date2.Value
        pict1.BackgroundImage = My.Resources._error
        pict2.BackgroundImage = My.Resources._error
        pict3.BackgroundImage = My.Resources._error
        pict4.BackgroundImage = My.Resources._error
        tlaumentarsaldo.Enabled = False
        tldisminuyesaldo.Enabled = False
        calcularnoches()
        Dim ressel As Integer = EstadiasINT(cmbestadia.Text)
        ' Stay types above 1 do not depend on nights, so they earn the 20 points directly.
        If ressel > 1 Then
            pict1.BackgroundImage = My.Resources.flag_green
            valt = valt + 10
            pict4.BackgroundImage = My.Resources.flag_green
            valt = valt + 10
        Else
            If Val(lblnoches.Text) > 0 Then
                ' When type 0 or 1 has at least one night, the combo is forced to type 1. The 20
                ' points are given only if date2 is later than date1.
                cmbestadia.Text = EstadiasSTR(1)
                If date2.Value > date1.Value Then
                    pict1.BackgroundImage = My.Resources.flag_green
                    pict4.BackgroundImage = My.Resources.flag_green
                    valt = valt + 20
                End If
            Else
                pict4.BackgroundImage = My.Resources._error
            End If
        End If
        lblcopiaestadia.Text = cmbestadia.Text
        lblfingreso.Text = CStr(date1.Value)
        lblfsalida.Text = CStr(date2.Value)
        If Val(nhabitaciones.Value) > 0 Then
            valt = valt + 10
            pict2.BackgroundImage = My.Resources.flag_green
        End If
        lblrequerida.Text = Val(nhabitaciones.Value)
        lblhuespedes.Text = CStr(Val(nadultos.Value) + Val(nkids.Value))
        If Val(lblhuespedes.Text) > 0 Then
            valt = valt + 10
            pict3.BackgroundImage = My.Resources.flag_green
        End If
        lblhuespedrequier.Text = Val(lblhuespedes.Text)
        If valt = 40 Then
            pictreserva.Image = My.Resources.flag_green
            lbldondevoy.Text = "4 Pasos para el Check-IN"
        End If
        ' The 20 points are given only when the assigned room count exactly equals the requested
        ' count. Too few or too many rooms both fail.
        If Val(LblHabAsignada.Text) > 0 Then
            If Val(lblrequerida.Text) = Val(LblHabAsignada.Text) Then
                valt = valt + 20
                pictrooms.Image = My.Resources.flag_green
                lbldondevoy.Text = "3 Pasos para el Check-IN"
            End If
        End If
        ' The guest step passes when the required guest count is at least 1 and does not exceed
        ' the rows in the guest grid.
        If Val(lblhuespedrequier.Text) > 0 And Val(lblhuespedrequier.Text) <= dbhuespedes.RowCount Then
            valt = valt + 20
            picthuesped.Image = My.Resources.flag_green
            lbldondevoy.Text = "2 Pasos para el Check-IN"
        End If
        ' Either a client id or a non-empty client name is enough for this step.
        If Val(lblidcliente.Text) > 0 Or lblnombreCliente.Text <> "" Then
            valt = valt + 10
            pictcliente.Image = My.Resources.flag_green
            lbldondevoy.Text = "1 Pasos para el Check-IN"
        End If
        If chkcarro.CheckState = CheckState.Checked Then
            valt = valt + 10
            pictcars.Image = My.Resources.flag_green
            lbldondevoy.Text = "Casi listo para el Check-IN"
        Else
            If dbcars.RowCount > 0 Then
                valt = valt + 10
                pictcars.Image = My.Resources.flag_green
                lbldondevoy.Text = "Casi listo para el Check-IN"
            End If
        End If
        lblnochesi.Text = lblnoches.Text

        lblporcent.Text = valt
        ' tlaplicar is offered only when the score is exactly 100 and the record is still
        ' "Incompleta", so applied or closed records never re-enable it.
        If CDbl(lblporcent.Text) = 100 Then
            pictcheckin.Image = My.Resources.flag_green
            If lblstatus.Text = "Incompleta" Then
                tlaplicar.Enabled = True
            End If
            lbldondevoy.Text = "Listo para el Check-IN"
        End If
        CalcularStatusSalida()
    End Sub

    ''' <summary>
    ''' This does nothing for incomplete records. Below 100 check-in points it only offers the force
    ''' menu on applied records. Otherwise it scores check-out as 30 for room charges, 10 for
    ''' restaurant, 20 for services or a verified account, 30 once the exit date is today or earlier
    ''' and 10 more once the exit time has passed. 70 flags the final step and 100 flags check-out.
    ''' </summary>
    Public Sub CalcularStatusSalida()
        If lblstatus.Text = "Incompleta" Then Exit Sub
        If Val(lblporcent.Text) < 100 Then
            If lblstatus.Text = "Aplicada" Then
                mnuForzar.Enabled = True
            End If
        Else
            tlFacturar.Enabled = False
            tladdservicio.Enabled = False
            tlrenovar.Enabled = False
            tlcambiarhabita.Enabled = False
            AnularToolStripMenuItem.Enabled = False
            lbldondevoy.Text = "Check-IN Procesado"
            If lblstatus.Text = "Aplicada" Then
                ' Balance adjustments are offered only on applied accounts that are not anonymous.
                If isAnonimo = 0 Then
                    tlaumentarsaldo.Enabled = True
                    tldisminuyesaldo.Enabled = True
                End If
            End If
            If isAnonimo = 1 Then
                lblverifica.Text = "Verificado"
            End If
            lblthab.Text = 0
            Dim xr As Integer = 0
            pictfinal.Image = My.Resources._error
            pictcheckout.Image = My.Resources._error
            pictcta1.Image = My.Resources._error
            pictrestaur.Image = My.Resources._error
            pictotrcta.Image = My.Resources._error
            pictsaleo.Image = My.Resources.clock_error
            pictsaleo.ToolTipText = "Aun no determindado"
            lblfsalida.ForeColor = Color.Blue
            lblhsalida.ForeColor = Color.Blue
            If CDbl(lblthabitaciones.Text) > 0 Then
                xr = xr + 30
                lblthab.Text = 1
                pictcta1.Image = My.Resources.flag_green
            End If
            If Val(dbrestaurante.RowCount) >= 0 Then
                xr = xr + 10
                lblthab.Text = 1
                pictrestaur.Image = My.Resources.flag_green
            End If
            tladdservicio.Enabled = True
            ' Existing service rows count as verification by themselves. With no rows, the 20
            ' points depend on lblverifica: "Sin Verificar" offers tlverificar instead, and any
            ' other text grants the points.
            If Val(dbservicios.Rows.Count) > 0 Then
                lblverifica.Text = "Verificado"
                tlverificar.Enabled = False
                xr = xr + 20
                pictotrcta.Image = My.Resources.flag_green
            Else
                If lblverifica.Text = "Sin Verificar" Then
                    tlverificar.Enabled = True
                Else
                    xr = xr + 20
                    pictotrcta.Image = My.Resources.flag_green
                    tlverificar.Enabled = False
                End If
            End If
            Dim datenow As Date = Today.Date
            Dim datesal As Date = date2.Value
            Dim MesR = ""
            Dim calculo As Integer = 0
            ' calculo records the timing state: 0 means the exit date is still ahead, 1 means it
            ' is today and on time, and 2 means overdue. MesR collects the delay text for the
            ' tooltip.
            If datesal <= datenow Then
                xr = xr + 30
                Dim Hsaliex As String = lblhsalida.Text
                If datesal = datenow Then
                    calculo = 1
                ElseIf datesal < datenow Then
                    calculo = 2
                    MesR = CalcularRetrasoDate(datenow, datesal, False)
                End If
                ' "No Definido" skips the time comparison, which keeps CDate from parsing it. Only
                ' the date part is then judged, and renewal is not offered.
                If Not Hsaliex = "No Definido" Then
                    Dim hredesal As Date = CDate(lblhsalida.Text)
                    Dim hnowsal As Date = CDate(Format(TimeOfDay, "HH:mm:ss"))
                    ' The current time is compared with the exit time. Exactly equal on the exit
                    ' day still counts as on time. Any later time, or an exit date already past
                    ' even if the current time is earlier, is overdue and earns the last 10
                    ' points. Example: exit yesterday at 12:00, now 09:00 gives calculo 2 and xr
                    ' gains 30 + 10.
                    If hnowsal >= hredesal Then
                        xr = xr + 10
                        If hnowsal = hredesal Then
                            If calculo <> 2 Then calculo = 1
                            If calculo = 2 Then
                                calculo = 2
                                MesR = MesR & CalcularRetrasoDate(hnowsal, hredesal, True)
                            End If
                        Else
                            calculo = 2
                            MesR = MesR & CalcularRetrasoDate(hnowsal, hredesal, True)
                        End If
                    Else
                        If datesal < datenow Then
                            calculo = 2
                            MesR = MesR & CalcularRetrasoDate(hnowsal, hredesal, True)
                            xr = xr + 10
                        End If
                    End If
                    If lblstatus.Text = "Aplicada" Then
                        tlrenovar.Enabled = True
                    End If
                End If
            End If
            ' When calculo is still 0, the clock keeps the neutral icon, tooltip and blue text set
            ' above.
            If calculo = 2 Then
                pictsaleo.Image = My.Resources.clock_red
                pictsaleo.ToolTipText = "Tiempo excedido por " & MesR
                lblfsalida.ForeColor = Color.Red
                lblhsalida.ForeColor = Color.Red
            ElseIf calculo = 1 Then
                pictsaleo.Image = My.Resources.clock_error
                pictsaleo.ToolTipText = "A tiempo"
                lblfsalida.ForeColor = Color.Green
                lblhsalida.ForeColor = Color.Green
            End If
            If xr >= 70 Then
                pictfinal.Image = My.Resources.flag_green
            End If
            If xr = 100 Then pictcheckout.Image = My.Resources.flag_green
            tlentregar.Visible = False
            ' Applied records re-enable the invoice, room change and cancel actions that were
            ' disabled above. Finished and historic records keep invoicing off and are redrawn by
            ' CalcularStatusFinalizado.
            If lblstatus.Text = "Aplicada" Then
                tlFacturar.Enabled = True
                tlcambiarhabita.Enabled = True
                AnularToolStripMenuItem.Enabled = True
            ElseIf lblstatus.Text = "Finalizada" Then
                tlFacturar.Enabled = False
                CalcularStatusFinalizado()
            ElseIf lblstatus.Text = "Historica" Then
                tlFacturar.Enabled = False
                CalcularStatusFinalizado()
            End If
            lblporcentout.Text = xr
        End If
    End Sub

    ''' <summary>
    ''' This marks a closed record as done by painting every step flag pink and forcing both
    ''' percentages to 100. It copies the requested counts into the assigned labels and locks the
    ''' editing controls, since Ctrls_block(True) disables them. It then opens the tabs at index 1
    ''' and 3.
    ''' </summary>
    Public Sub CalcularStatusFinalizado()
        pictcheckin.Image = My.Resources.flag_pink
        pictcheckout.Image = My.Resources.flag_pink
        pictfinal.Image = My.Resources.flag_pink
        pictreserva.Image = My.Resources.flag_pink
        pictrooms.Image = My.Resources.flag_pink
        picthuesped.Image = My.Resources.flag_pink
        pictcliente.Image = My.Resources.flag_pink
        pictcars.Image = My.Resources.flag_pink
        pictcta1.Image = My.Resources.flag_pink
        pictrestaur.Image = My.Resources.flag_pink
        pictotrcta.Image = My.Resources.flag_pink
        lblverifica.Text = "Verificado"
        lblporcent.Text = 100
        lblporcentout.Text = 100
        tlaumentarsaldo.Enabled = False
        tldisminuyesaldo.Enabled = False
        OthersA_block(True)
        Ctrls_block(True)
        HlLooks(True)
        Hcatslooks(True)
        LblHabAsignada.Text = lblrequerida.Text
        LblHuespedasign.Text = lblhuespedrequier.Text
        LblCustomerAsign.Text = 1
        lblthab.Text = 1
        pictcta1.Image = My.Resources.flag_pink
        pictrestaur.Image = My.Resources.flag_pink
        pictotrcta.Image = My.Resources.flag_pink
        tlverificar.Enabled = False

        tledit.Enabled = False
        tlkill.Enabled = False

        tlremovecars.Enabled = False
        tlremovecustom.Enabled = False
        tlquitarhuesped.Enabled = False
        TabControl1.SelectTab(1)
        TabControl2.SelectTab(3)
        ' Anonymous accounts show the key-handover button instead of the invoice button. This
        ' overrides the earlier tlentregar.Visible = False set in CalcularStatusSalida.
        If isAnonimo = 1 Then
            tlFacturar.Visible = False
            tlentregar.Visible = True
            tlentregar.Enabled = True
        End If
    End Sub

End Class
