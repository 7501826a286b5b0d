' The shown part of the form keeps an account's guest list and its check-in and check-out state in
' step with the local database. Methods build SQL text from label values, chiefly lblNroCuenta and
' lblnrohab, and pass it to CrearVarios, or read rows through the shared MyCommand, MyAdapter and
' MyData objects over CoN. Labels serve as shared state between methods. LblHuespedasign and
' lblhuespedrequier cap how many guests tladdhuespedes_Click may add, and lbladdidhuesped carries
' the guest picked in the Huespedes dialog back here. BuscarCuentaLocal and LlenarHuespedes must
' run before the other routines, because those routines read the labels that these two fill.
Partial Public Class CheckInOutDone
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Undoes the account's occupancy in a fixed order: room lock flags, guest checkout, guest
    ''' detachment, vehicle detachment, then deletion of rows keyed by the account in reservlstin
    ''' and habitalockin, and finally a Lobby refresh. The empty If bodies mean a False result from
    ''' one step does not stop the later ones, except that guests are detached only when the
    ''' checkout call returns True.
    ''' </summary>
    Public Sub ReiniciarProcesos()
        If SetBloquearHabitacion(lblnrohab.Text, 0, 0, 1) = True Then

        End If
        If UpdateCheckOutHuespedInCtaHabita(Val(lblNroCuenta.Text), lblnrohab.Text, lblIngreso.Text, lblSalida.Text, False) = True Then
            If CrearVarios("update huespedes set hhospedado=0,hcuentaid=0 where hcuentaid=" & Val(lblNroCuenta.Text), 0) = True Then
            End If
        End If
        ' Vehicles linked to the account lose their account, room and slot, and their last-visit
        ' field gets the date from Main.lblfecaja in year-month-day form.
        If CrearVarios("update hostcars set hcidcta=0,hcnrohab='',hcvisitlas='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',hcstway=0,hcpuesto=0 where hcidcta=" & Val(lblNroCuenta.Text), 0) = True Then
        End If
        CrearVarios("DELETE FROM reservlstin where pidcuenta=" & Val(lblNroCuenta.Text), 0)
        CrearVarios("DELETE FROM habitalockin where hidreserva=" & Val(lblNroCuenta.Text), 0)
        ' The Lobby form is refreshed only when it is open, so the room map reflects the released
        ' room.
        If FormIsOpenYet("Lobby") Then
            Lobby.IniciarLugares(0)
        End If
    End Sub

    ''' <summary>
    ''' Sets the room, titular, client and client type on the account and marks it cone=1.
    ''' Backslashes are doubled and single quotes doubled in the room number so the value stays
    ''' inside its quoted SQL literal. The method returns CrearVarios's result unchanged.
    ''' </summary>
    Public Function HcaerCheckIN(cctaid As Integer, ctnrohab As String, cidtitular As Integer, cidCliente As Integer, cTipoClienteHisped As Byte) As Boolean
        Dim CpyCheck As String = "UPDATE cuentavinc SET ctnrohab='" & Replace(Replace(ctnrohab, "\", "\\"), "'", "''") & "',cidtitular=" & cidtitular & ",cidcliente=" & cidCliente & ",cfor=" & cTipoClienteHisped & ",cone=1 WHERE cctaid=" & cctaid
        If CrearVarios(CpyCheck, 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Marks the account cone=2. BuscarCuentaLocal later shows this value through StatusCuentaSTR.
    ''' </summary>
    Public Function HcaerCheckOUT(cctaid As Integer) As Boolean
        Dim CpyCheck As String = "UPDATE cuentavinc SET cone=2 WHERE cctaid=" & cctaid
        If CrearVarios(CpyCheck, 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub tladdhuespedes_Click(sender As Object, e As EventArgs) Handles tladdhuespedes.Click
        ' Refuses when the required count is not above the assigned count. For example, 2 required
        ' and 2 assigned blocks the add.
        If Val(lblhuespedrequier.Text) <= Val(LblHuespedasign.Text) Then
            MsgBox("¡Ya esta asignado el numero maximo de Huespedes en la Cuenta!", vbExclamation, "Huespedes en cuenta " & lblhuespedrequier.Text & ", Incluidos: " & LblHuespedasign.Text)
            Exit Sub
        End If
        If lblStatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", vbExclamation, "Proceso ya Aplicado")
            Exit Sub
        End If
        ' Closing and disposing the default instance makes the next reference to Huespedes create
        ' a fresh form, so ShowDialog starts with no leftover selection.
        If FormIsOpenYet("Huespedes") Then
            Huespedes.Close()
            Huespedes.Dispose()
        End If
        ' The dialog is opened in "checknew" mode, and its chosen guest id is then read from
        ' lbladdidhuesped. A value of 0 means nothing was picked.
        Huespedes.lblllamada.Text = "checknew"
        Huespedes.ShowDialog()
        If Val(lbladdidhuesped.Text) = 0 Then
            MsgBox("¡No se seleccionó ningún huesped para vincular a cuenta!", vbExclamation, "Error de vinculación")
            Exit Sub
        End If
        Dim ldato As String = ObtenerDatosHuespeden1Linea(Val(lbladdidhuesped.Text), 0)
        If ldato = "" Then
            lbladdidhuesped.Text = 0
            Exit Sub
        End If
        ' The four extra bars add empty trailing fields before splitting on "|". Fields used: 0
        ' id, 6 block flag, 7 block reason, 13 to 15 and 18 to 20 location parts.
        Dim laVar() As String = Split(ldato & "||||", "|")
        If Val(laVar(6)) = 1 Then
            MsgBox("¡El Huesped presenta una Observación o Bloqueo motivado a:" & vbNewLine & laVar(7) & "!", vbExclamation, "Huesped con Observación")
            lbladdidhuesped.Text = 0
            Exit Sub
        End If
        Dim tTipo As Integer = 0
        ' The first guest added to an empty grid is sent with type 1, and each later guest with 0.
        If dbhuespedes.RowCount = 0 Then
            tTipo = 1
        End If
        ' Builds "country,field20,field19". When both trailing parts are empty the text ends in
        ' ",,". For example "X,," then falls back to the country and parts from fields 13, 15 and
        ' 14.
        Dim gtpa As String = PaisNameSTR((Val(laVar(18)))) & "," & laVar(20) & "," & laVar(19)
        If Microsoft.VisualBasic.Right(gtpa, 2) = ",," Then
            gtpa = PaisNameSTR(Val(laVar(13))) & "," & laVar(15) & "," & laVar(14)
        End If
        Dim s As Integer = Val(laVar(0))
        If AddHuespedesEnCuenta(Val(lblNroCuenta.Text), lblnrohab.Text, dateIn.Value, dateOut.Value, EstadiasINT(cmbestadia.Text), s,
laVar(1).ToUpper, Val(laVar(3)), laVar(2), PaisNameSTR(Val(laVar(9))), laVar(8), laVar(10), laVar(4), laVar(5), laVar(11), laVar(12), PaisNameSTR(Val(laVar(13))), laVar(15), laVar(14), laVar(16), gtpa,
Val(laVar(17)), tTipo, 0, True) = True Then
            ' The grid, and with it the assigned count, is reloaded only when the insert reports
            ' success.
            LlenarHuespedes(Val(lblNroCuenta.Text))
        End If
        ' Reset so the next click starts with no selected guest.
        lbladdidhuesped.Text = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the grid layout, then loads the hostinhab rows for the account sorted by name. It
    ''' returns True only when at least one row was shown.
    ''' </summary>
    Private Function LlenarHuespedes(dinucta As Integer) As Boolean
        dbhuespedes.Columns.Clear()
        Dim Img As New DataGridViewImageColumn()
        Img.Name = "0"
        Img.HeaderText = "."
        dbhuespedes.Columns.Clear()
        dbhuespedes.Columns.Add(Img)
        ' These overloads take a column name and header. The integer names become the text "1" to
        ' "19", and the image column "0" holds the icon.
        dbhuespedes.Columns.Add(1, "Nombre Huesped")
        dbhuespedes.Columns.Add(2, "Tipo ID")
        dbhuespedes.Columns.Add(3, "Identifica")
        dbhuespedes.Columns.Add(4, "Teléfono")
        dbhuespedes.Columns.Add(5, "Correo")
        dbhuespedes.Columns.Add(6, "País origen")
        dbhuespedes.Columns.Add(7, "Destino")
        dbhuespedes.Columns.Add(8, "Nacionalidad")
        dbhuespedes.Columns.Add(9, "Estado Civil")
        dbhuespedes.Columns.Add(10, "F.Nacim")
        dbhuespedes.Columns.Add(11, "Edad")
        dbhuespedes.Columns.Add(12, "Profesión")
        dbhuespedes.Columns.Add(13, "Tipo de Visa")
        dbhuespedes.Columns.Add(14, "Genero")
        dbhuespedes.Columns.Add(15, "ID")
        dbhuespedes.Columns.Add(16, "Tit")
        dbhuespedes.Columns.Add(17, "Estado Proce.")
        dbhuespedes.Columns.Add(18, "Ciudad Proce.")
        dbhuespedes.Columns.Add(19, "Dirección Proce.")

        dbhuespedes.Columns(0).Width = 30
        dbhuespedes.Columns(1).Width = 150
        dbhuespedes.Columns(2).Width = 35
        dbhuespedes.Columns(3).Width = 60
        dbhuespedes.Columns(4).Width = 100
        dbhuespedes.Columns(5).Width = 100
        dbhuespedes.Columns(6).Width = 100
        dbhuespedes.Columns(7).Width = 100
        dbhuespedes.Columns(8).Width = 100
        dbhuespedes.Columns(15).Width = 40

        ' For account 0 only the empty column layout is built, and the function returns its
        ' default False.
        If dinucta = 0 Then Exit Function
        ' Cleared before connecting, so a failed connection leaves the assigned count at 0.
        LblHuespedasign.Text = 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim lawh As String = " where hidcta=" & dinucta & "" : MyCommand.CommandText = "select * from hostinhab" & lawh & " order by hnombre asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim tx As Boolean = False
            dbhuespedes.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim nn As Integer, ppas As Integer = 0, eedad As Integer = 0
                For nn = 0 To MyData.Rows.Count - 1
                    ppas = 0
                    eedad = ObtieneEdad(MyData.Rows(nn).Item("hage").ToString, Main.lblfecaja.Text)
                    ' Icon choice by gender code and age computed against the cash date. Gender 0
                    ' older than 12 shows dad, gender 0 aged 12 or under shows kid1, any other
                    ' gender older than 12 shows mon, and otherwise girl. An age of exactly 13
                    ' counts as adult.
                    If Val(MyData.Rows(nn).Item("hgenero").ToString) = 0 Then
                        If eedad > 12 Then
                            ppas = 0
                        Else
                            ppas = 2
                        End If
                    Else
                        If eedad > 12 Then
                            ppas = 1
                        Else
                            ppas = 3
                        End If
                    End If

                    'MONNY,KID1,PDAD,GIRL
                    dbhuespedes.Rows.Add(Nothing, MyData.Rows(nn).Item("hnombre").ToString.ToUpper, TiposIdentificaSTR(Val(MyData.Rows(nn).Item("htipoident").ToString)), MyData.Rows(nn).Item("hidentifica").ToString, MyData.Rows(nn).Item("htelef").ToString,
                MyData.Rows(nn).Item("hcorreo").ToString.ToLower, MyData.Rows(nn).Item("hcountryprocede").ToString, MyData.Rows(nn).Item("hdestino").ToString, MyData.Rows(nn).Item("hnacionalidad").ToString, EstadoCivilSTR(Val(MyData.Rows(nn).Item("hecivil").ToString)), MyData.Rows(nn).Item("hage").ToString, eedad,
                MyData.Rows(nn).Item("hprofesion").ToString,
                TipodeVisaSTR(Val(MyData.Rows(nn).Item("htipovisa").ToString)), TipoGeneroSTR(Val(MyData.Rows(nn).Item("hgenero").ToString)), Val(MyData.Rows(nn).Item("hidhuesped").ToString), Val(MyData.Rows(nn).Item("hstatus").ToString),
                MyData.Rows(nn).Item("hstateprocede").ToString, MyData.Rows(nn).Item("hcityprocede").ToString, MyData.Rows(nn).Item("haddresprocede").ToString)
                    ' When several rows have hstatus above 0, the last one in name order fills the
                    ' titular labels.
                    If Val(MyData.Rows(nn).Item("hstatus").ToString) > 0 Then
                        lblidhuesp.Text = Val(MyData.Rows(nn).Item("hidhuesped").ToString)
                        lblnamehuesp.Text = MyData.Rows(nn).Item("hnombre").ToString.ToUpper
                        lblcihuesp.Text = MyData.Rows(nn).Item("hidentifica").ToString
                        lbltelhuesp.Text = MyData.Rows(nn).Item("htelef").ToString
                        lblemailhuesp.Text = MyData.Rows(nn).Item("hcorreo").ToString.ToLower
                    End If
                    If ppas = 1 Then
                        dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.mon
                    ElseIf ppas = 2 Then
                        dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.kid1
                    ElseIf ppas = 3 Then
                        dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.girl
                    Else
                        dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.dad
                    End If

                    dbhuespedes.Rows(dbhuespedes.RowCount - 1).Height = 40
                Next nn
                tx = True
            End If
            CN_Close(CoN)
            ' The assigned count becomes the number of grid rows, which tladdhuespedes_Click
            ' compares against lblhuespedrequier.
            LblHuespedasign.Text = dbhuespedes.RowCount
            Return tx
        Catch ex As Exception
            CN_Close(CoN) : Return False
        End Try

    End Function

    ''' <summary>
    ''' Puts every account field back to its index-0 text or zero value. The two dates are set from
    ''' the cash date text in Main.lblfecaja.
    ''' </summary>
    Public Sub LclearHere()
        lblnrohab.Text = ""
        lblTipoHabitacion.Text = TiposHabitacionesSTR(0)
        lblNrocamas.Text = CategoriasHabitacionesSTR(0)
        cmbestadia.Text = EstadiasSTR(0)
        lblidplan.Text = 0
        dateIn.Value = Main.lblfecaja.Text
        dateOut.Value = Main.lblfecaja.Text
        lbltnoches.Text = 0
        TxtPrecioNoche.Text = 0
        lblMonedaFact.Text = Mone.ToString
        lbliva.Text = 0
        ' Zero formatted with decTot decimals, matching how BuscarCuentaLocal writes real totals.
        lblelsub.Text = My_Formati(0, decTot, 1)
        Label34.Text = lblMonedaFact.Text
        lbltotfacturado1.Text = My_Formati(0, decTot, 1)
        lblStatus.Text = StatusCuentaSTR(0)
        lblFechaReserva.Text = Main.lblfecaja.Text
        lblpedido.Text = 0
        lblCtaRestaurant.Text = 0
        lblidenhuesp.Text = 0
        lblnamehuesp.Text = ""
        lbltelhuesp.Text = ""
        lblidhuesp.Text = 0
        nadultos.Value = 0
        nkids.Value = 0
        ninfantes.Value = 0
        lbltitularReserva.Text = ""
        lbldirecc.Text = ""
        lbltelef.Text = ""
        lblemail.Text = ""
    End Sub

    Private Function BuscarCuentaLocal(dinu As Integer) As Boolean
        ' Account 0 returns False without touching the form.
        If dinu = 0 Then Return False
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim tx As Boolean = False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Only a positive id adds a filter. A negative id selects every account ordered by
            ' start date, and only the first row, x = 0, is used.
            Dim lawh As String = "" : If dinu > 0 Then lawh = " where cctaid=" & dinu
            MyCommand.CommandText = "select * from cuentavinc" & lawh & " order by cdatestart asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' The form is cleared before reading, so when no row matches the form stays blank and
            ' the function returns False.
            Call LclearHere()
            If MyData.Rows.Count > 0 Then
                Dim nn As Integer = 0, MoneyDif As String, TasaCambio As Double, PriceNow As Double, FechaEntra As Date, FechaSale As Date,
             FechaReserva As Date, Totalcuenta As Double, Facturado As Double, CtaRestau As Double, x = 0
                MoneyDif = DevMonedaSTR(Val(MyData.Rows(x).Item("cmoneydif").ToString))
                TasaCambio = MyData.Rows(0).Item("ctasacambio").ToString
                PriceNow = MyData.Rows(x).Item("cotromonto").ToString
                FechaEntra = MyData.Rows(x).Item("cdatestart").ToString
                FechaSale = MyData.Rows(x).Item("cdatefinish").ToString
                FechaReserva = MyData.Rows(x).Item("cdatereserva").ToString
                Totalcuenta = MyData.Rows(x).Item("ctotcuenta").ToString
                Facturado = MyData.Rows(x).Item("cfacturado").ToString
                CtaRestau = MyData.Rows(x).Item("cmontorestaurant").ToString
                lblMonedaFact.Text = MoneyDif
                ' The general exchange rate is taken from the account only when both the rate and
                ' the billed amount are positive. Otherwise the label keeps its earlier value.
                If TasaCambio > 0 And Facturado > 0 Then
                    lblTasaCambioGeneral.Text = TasaCambio
                End If
                If lblMonedaFact.Text <> MoneyDif Then
                    PriceNow = My_Formati(PriceInDifMoneyUPS(PriceNow, lblTasaCambioGeneral.Text), decTot, 0)
                    Totalcuenta = My_Formati(PriceInDifMoneyUPS(Totalcuenta, lblTasaCambioGeneral.Text), decTot, 0)
                    Facturado = My_Formati(PriceInDifMoneyUPS(Facturado, lblTasaCambioGeneral.Text), decTot, 0)
                    CtaRestau = My_Formati(PriceInDifMoneyUPS(CtaRestau, TasaCambio), decTot, 0)
                End If
                lblnrohab.Text = MyData.Rows(x).Item("ctnrohab").ToString
                lblTipoHabitacion.Text = TiposHabitacionesSTR(Val(MyData.Rows(x).Item("ctipo").ToString))
                lblNrocamas.Text = CategoriasHabitacionesSTR(Val(MyData.Rows(x).Item("ccate").ToString))
                cmbestadia.Text = EstadiasSTR(Val(MyData.Rows(x).Item("ctwo").ToString))
                lblidplan.Text = Val(MyData.Rows(x).Item("cplan").ToString)
                dateIn.Value = FechaEntra
                dateOut.Value = FechaSale
                ' These labels hold dd/MM/yyyy HH:mm:ss text, which ReiniciarProcesos later passes
                ' to the checkout update.
                lblIngreso.Text = FechaEntra.ToString("dd/MM/yyyy HH:mm:ss")
                lblSalida.Text = FechaSale.ToString("dd/MM/yyyy HH:mm:ss")
                Dim pederecord As Integer = Val(MyData.Rows(x).Item("cpedidopago").ToString)
                lblpedido.Text = pederecord
                lblFechaReserva.Text = FechaReserva.ToString("dd/MM/yyyy HH:mm:ss")
                lbltnoches.Text = Val(MyData.Rows(x).Item("cnoches").ToString)
                TxtPrecioNoche.Text = PriceNow
                lbliva.Text = Val(MyData.Rows(x).Item("ctre").ToString)
                lblelsub.Text = My_Formati(Totalcuenta, decTot, 1)
                lbltotcuenta1.Text = My_Formati(Totalcuenta, decTot, 1)
                lbltotfacturado1.Text = My_Formati(Facturado, decTot, 1)
                lblCtaRestaurant.Text = My_Formati(CtaRestau, decTot, 1)
                lblStatus.Text = StatusCuentaSTR(Val(MyData.Rows(x).Item("cone").ToString))
                lblReservaNro.Text = Val(MyData.Rows(x).Item("cidreserva").ToString)
                lblidhuesp.Text = Val(MyData.Rows(x).Item("cidtitular").ToString)
                ' A client already set on the form, meaning a non-zero label, is kept instead of
                ' the one stored on the account.
                If lblidclienteorcustomer.Text = 0 Then
                    lblidclienteorcustomer.Text = Val(MyData.Rows(x).Item("cidcliente").ToString)
                    lblcustomerorHuespedTipe.Text = CustomerOrHuespedSTR(Val(MyData.Rows(x).Item("cfor").ToString))
                End If
                '*****Huespedes asignados
                nadultos.Value = Val(MyData.Rows(x).Item("cadultos").ToString)
                nkids.Value = Val(MyData.Rows(x).Item("ckids").ToString)
                ninfantes.Value = Val(MyData.Rows(0).Item("cinfantes").ToString)
                tx = True
            End If
            CN_Close(CoN)
            ' Totals are recalculated after the connection is closed, including when no row was
            ' found.
            Call SumarCuentasDone()
            Return tx
        Catch ex As Exception
            CN_Close(CoN) : Return False
        End Try
    End Function

    ''' <summary>
    ''' The picture is cleared first, so a blank room number or a missing file leaves the box empty.
    ''' Room "101" is looked up as RutaMain &amp; EmpFolder &amp; "Places\101.jpg".
    ''' </summary>
    Friend Sub MostrarPictureHabitacion()
        pbpicture.Image = Nothing
        If lblnrohab.Text = "" Then Exit Sub
        If Not My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Places\" & lblnrohab.Text & ".jpg") Then Exit Sub
        Try
            pbpicture.Image = ModMain.Returnimage(lblnrohab.Text, RutaMain.ToString & EmpFolder & "Places\", ".jpg")
        Catch ex As Exception
            pbpicture.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The argument is inverted before use, so True disables the room, plan, guest and car controls
    ''' and False enables them.
    ''' </summary>
    Private Sub OthersA_block(truep As Boolean)
        If truep = False Then
            truep = True
        Else
            truep = False
        End If
        btnHabita.Enabled = truep
        btnplan.Enabled = truep
        tladdhuespedes.Enabled = truep
        tladdcars.Enabled = truep
        chkcarro.Enabled = truep
        dbhuespedes.Enabled = truep
        dbcars.Enabled = truep
    End Sub

    Private Sub nkids_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nkids.KeyPress
        ' Enter in the kids box moves focus to the room button.
        If e.KeyChar = Chr(13) Then
            btnHabita.Focus()
        End If
    End Sub

    Private Sub nkids_ValueChanged(sender As Object, e As EventArgs) Handles nkids.ValueChanged
        ' Only changes typed by the user recount guests. Values set in code, as in LclearHere or
        ' BuscarCuentaLocal, do not trigger a recount because the control is not focused.
        If Not nkids.Focused = True Then Exit Sub
        SumarHUespedes()
        Call CheckStatusPasoAll()
    End Sub

    Private Sub nadultos_ValueChanged(sender As Object, e As EventArgs) Handles nadultos.ValueChanged
        If Not nadultos.Focused = True Then Exit Sub
        SumarHUespedes()
        Call CheckStatusPasoAll()
    End Sub

    ''' <summary>
    ''' Required guests equal adults plus kids, and infants are not counted. For example, 2 adults
    ''' and 1 kid give 3, so a fourth guest is refused once 3 are assigned.
    ''' </summary>
    Public Sub SumarHUespedes()
        Dim ad As Integer, kd As Integer
        If IsNumeric(nadultos.Value) Then ad = Convert.ToInt32(nadultos.Value)
        If IsNumeric(nkids.Value) Then kd = Convert.ToInt32(nkids.Value)
        lblTotHuspedes.Text = ad + kd
        lblhuespedrequier.Text = lblTotHuspedes.Text
    End Sub

End Class
