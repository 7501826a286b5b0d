' Lists pre-reservations from the prereserv table filtered by status, loads the room rows of one
' reservation from reservlst, scores how complete a reservation is, and switches the form's
' controls between a browsing state and an editing state. On load the form fills its lookup
' combos, shows the list and locks its inputs. Clicks and key presses on the list store the chosen
' row in Slrow, and a double click or Enter passes that row's ID to laccion1. Slrow, Slrow1, Toacc
' and the shared MyData, MyCommand, MyAdapter and CoN objects are form-level state used across
' these methods. Every lock helper takes True to mean locked and inverts its flag partway through,
' so some controls become read-only while others become enabled.
Imports System.Drawing.Color

Imports MySql.Data.MySqlClient
Imports System.Globalization.CultureInfo

Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a score from five checks worth 20 points each and sets an accept or error icon for
    ''' each one. The checks are: nights above zero, guests above zero, client name filled, guest
    ''' name filled, and required rooms equal to assigned rooms. For example, 3 nights, 2 guests, a
    ''' client name, no guest name and 2 of 2 rooms assigned give 80.
    ''' </summary>
    Public Sub CalcularStausReserva()

        Dim puntos As Integer = 0
        lblporcent.Text = 0
        ' A non-numeric room count is reset to 1 before it is copied to lblrequerida.
        If IsNumeric(nhabitaciones.Value) = False Then
            nhabitaciones.Value = 1
        End If
        If Val(lbltnoches.Text) > 0 Then
            puntos = puntos + 20
            pict1.BackgroundImage = My.Resources.accept
        Else
            pict1.BackgroundImage = My.Resources._error
        End If
        lblnochesi.Text = lbltnoches.Text

        lblrequerida.Text = nhabitaciones.Value

        If Val(lblthuespedes.Text) > 0 Then
            puntos = puntos + 20
            pict2.BackgroundImage = My.Resources.accept
        Else
            pict2.BackgroundImage = My.Resources._error
        End If
        If txtnombre.Text <> "" Then
            puntos = puntos + 20
            pict3.BackgroundImage = My.Resources.accept
        Else
            pict3.BackgroundImage = My.Resources._error
        End If
        If txtnhuesped.Text <> "" Then
            puntos = puntos + 20
            pict4.BackgroundImage = My.Resources.accept
        Else
            pict4.BackgroundImage = My.Resources._error
        End If
        ' SumarCuentas runs before the rooms check, so the check reads lblasignada only after that
        ' call.
        SumarCuentas()
        ' Passes only when the required count is above zero and matches Val(lblasignada). Zero
        ' required rooms fails even when zero rooms are assigned.
        If lblrequerida.Text > 0 And lblrequerida.Text = Val(lblasignada.Text) Then
            puntos = puntos + 20
            pict6.Image = My.Resources.accept
        Else
            pict6.Image = My.Resources._error
        End If

        lblporcent.Text = puntos
        If puntos = 100 Then
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Reservaciones_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    ''' <summary>
    ''' Sets colors and position, then fills the filter and identification combos and the room type
    ''' and category lists. Next it sets the currency labels, and finally it locks the form, lists
    ''' reservations and shows an empty room grid.
    ''' </summary>
    Private Sub Reservaciones_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Label44.BackColor = MyColorDordaBex
        lblfechareserva.BackColor = MyColorDordaBex
        Label47.BackColor = MyColorDordaBex
        Label27.BackColor = MyColorDordaBex
        lblalerta.BackColor = MyColorDordaBex
        Label33.BackColor = MyColorDordaBex
        lblalerta.Text = ""
        Label17.BackColor = MyColorDordaBex
        Label7.BackColor = MyColorDordaBex
        Label29.BackColor = MyColorDordaBex
        Me.Location = New Point(3, 20)
        ' The filter holds status strings 1 and 2 plus "Todas". ListarReservaciones treats any
        ' other text, "Todas" included, as no status filter.
        cmblist1.Items.Clear()
        cmblist1.Items.Add(Amor.StatusReservacSTR(1))
        cmblist1.Items.Add(Amor.StatusReservacSTR(2))
        cmblist1.Items.Add("Todas")
        cmblist1.Text = "Todas"
        ELocal_inicia(dbservicios)

        Label19.Text = IDpais.ToString
        lblstatus.Text = "No Definida"
        ListarReservaciones(cmblist1.Text)
        ' Both date pairs start on the date shown in Main.lblfecaja, so each range begins at zero
        ' nights.
        date1.Value = CDate(Main.lblfecaja.Text)
        date2.Value = date1.Value
        lbltnoches.Text = 0
        date1cn.Value = CDate(Main.lblfecaja.Text)
        date2cn.Value = date1cn.Value
        lblnochescn.Text = 0

        ' Both identification combos start disabled and empty. CustomerLock and HuespedLock enable
        ' them when a form section is unlocked.
        cmbidentifica.Enabled = False
        cmbidentifica.Items.Clear()
        cmbidentifichuesped.Enabled = False
        cmbidentifichuesped.Items.Clear()
        'For identificacion segun al pais
        If MyCodeCountry = 170 Then
            Dim cc As New COL_Datas
            cc.Listar_Identificacion(cmbidentifica)
            cc.Listar_Identificacion(cmbidentifichuesped)
        ElseIf MyCodeCountry = 32 Then
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Text = IDpais.ToString
            cmbidentifichuesped.Items.Add(IDpais.ToString)
            cmbidentifichuesped.Text = IDpais.ToString
        ElseIf MyCodeCountry = 862 Then
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Items.Add("Cédula")
            cmbidentifica.Items.Add("Pasaporte")
            cmbidentifica.Text = IDpais.ToString
            cmbidentifichuesped.Items.Add(IDpais.ToString)
            cmbidentifichuesped.Items.Add("Cédula")
            cmbidentifichuesped.Items.Add("Pasaporte")
            cmbidentifichuesped.Text = IDpais.ToString
        Else
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Text = IDpais.ToString
            cmbidentifichuesped.Items.Add(IDpais.ToString)
            cmbidentifichuesped.Text = IDpais.ToString
        End If

        ' Room types use indices 0–5 and categories use indices 0–12. LlenarReservasHabit turns
        ' the stored ptipo and pcate values into text with the same Amor arrays.
        cmbtipo.Items.Clear()
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(0))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(1))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(2))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(3))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(4))
        cmbtipo.Items.Add(Amor.TiposHabitacionesSTR(5))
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
        ' The reservation currency from MonedReserva is copied to three labels.
        ' LlenarReservasHabit compares each room's currency against LblmonedaProceso to decide
        ' whether to convert its price.
        LblmonedaProceso.Text = DevMonedaSTR(MonedReserva)
        lblmoneoriginal1.Text = LblmonedaProceso.Text
        lblmonereserv.Text = LblmonedaProceso.Text
        Label35.Text = "Total Reserva " & LblmonedaProceso.Text
        Label32.Text = "Total al Cambio " & Mone.ToString

        ' Leaves the form read-only and browsable. LlenarReservasHabit(0) only rebuilds the room
        ' grid's columns and empties it, without querying.
        Lockconsultas(True)
        Ctrls_block(True)
        ListarReservaciones(cmblist1.Text)
        LlenarReservasHabit(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the 11 list columns on every call, then reloads the rows for the filter text in
    ''' dinu. Column 9 keeps its default width.
    ''' </summary>
    Private Sub ListarReservaciones(ByVal dinu As String)
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "ID")
        db1.Columns.Add(2, "F.Ingreso")
        db1.Columns.Add(3, "F.Salida")
        db1.Columns.Add(4, "Status")
        db1.Columns.Add(5, "Habitaciones")
        db1.Columns.Add(6, "Adultos")
        db1.Columns.Add(7, "Niños")
        db1.Columns.Add(8, "Extra")
        db1.Columns.Add(9, "Cliente")
        db1.Columns.Add(10, "Titular Reserva")

        db1.Columns(0).Width = 80
        db1.Columns(1).Width = 50
        db1.Columns(2).Width = 100
        db1.Columns(3).Width = 100
        db1.Columns(4).Width = 100
        db1.Columns(5).Width = 80
        db1.Columns(6).Width = 80
        db1.Columns(7).Width = 80
        db1.Columns(8).Width = 150
        db1.Columns(10).Width = 150

        ' Single quotes are removed from the filter text before it is compared and shown in the
        ' heading.
        dinu = Replace(dinu, "'", "")
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim Miniq As String = ""
            ' Status string 1 adds prstatus=1 to the query and status string 2 adds prstatus=2.
            ' Anything else adds nothing.
            If dinu = Amor.StatusReservacSTR(1) Then
                Miniq = " and prstatus=1"
            ElseIf dinu = Amor.StatusReservacSTR(2) Then
                Miniq = " and prstatus=2"
            Else
                Miniq = ""
            End If

            Label44.Text = "Listado de reservaciones con Status (" & dinu.ToUpper & ")"
            ' Only rows with prcheck=0 are read, newest prdatersv first. prnoches is selected but
            ' not placed in the grid.
            MyCommand.CommandText = "select prid,prdatersv,prchin,prchout,prnoches,prnrohabita,pradultos,prkids,prextras,prname,prnamehuesped,prstatus from prereserv where prcheck=0" & Miniq & " order by prdatersv desc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                db1.Rows.Clear()
                lblinmuebles.Text = "No se han encontrado Reservaciones"
            Else
                db1.Rows.Clear()
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' The reservation ID goes to column 1, which laccion1 reads. Dates are
                    ' reformatted from YMD, and the numeric status is turned into text through
                    ' StatusReservacSTR.
                    db1.Rows.Add(MyData.Rows(i)("prdatersv").ToString, MyData.Rows(i)("prid").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i)("prchin").ToString), FechaFormatedCustomFromYMD(MyData.Rows(i)("prchout").ToString), Amor.StatusReservacSTR(Val(MyData.Rows(i)("prstatus").ToString)), MyData.Rows(i)("prnrohabita").ToString, MyData.Rows(i)("pradultos").ToString, MyData.Rows(i)("prkids").ToString, MyData.Rows(i)("prextras").ToString, MyData.Rows(i)("prname").ToString, MyData.Rows(i)("prnamehuesped").ToString)
                Next
                lblinmuebles.Text = "Reservaciones Listadas " & db1.RowCount
            End If
            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
        Catch ex As Exception
            lblinmuebles.Text = "¡Ha ocurrido un Error al listar las Reservaciones!"
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' dinu is a reservation id. With 0, the method rebuilds the 14 columns, runs
    ''' SumarHabitaciones, clears the rows and stops before connecting. Column 6 takes its header
    ''' from IVApais.
    ''' </summary>
    Private Sub LlenarReservasHabit(ByVal dinu As Integer)
        dbreser.Columns.Clear()
        dbreser.Columns.Add(0, "Nro. Habit")
        dbreser.Columns.Add(1, "Tipo")
        dbreser.Columns.Add(2, "Categoria")
        dbreser.Columns.Add(3, "ID Plan")
        dbreser.Columns.Add(4, "Precio")
        dbreser.Columns.Add(5, "Moneda")
        dbreser.Columns.Add(6, IVApais.ToString)
        dbreser.Columns.Add(7, "Noches")
        dbreser.Columns.Add(8, "Fct")
        dbreser.Columns.Add(9, "CtFood")
        dbreser.Columns.Add(10, "PFood")
        dbreser.Columns.Add(11, "PtaxOtrs")
        dbreser.Columns.Add(12, "Ingreso")
        dbreser.Columns.Add(13, "Egreso")
        dbreser.Columns(0).Width = 90
        dbreser.Columns(1).Width = 100
        dbreser.Columns(2).Width = 100
        dbreser.Columns(3).Width = 50
        dbreser.Columns(4).Width = 100
        dbreser.Columns(5).Width = 50
        dbreser.Columns(6).Width = 50
        dbreser.Columns(7).Width = 50
        dbreser.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbreser.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbreser.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        SumarHabitaciones()
        dbreser.Rows.Clear()
        ' tlcancel and the load handler call this with 0 to empty the room grid without a query.
        If dinu = 0 Then
            Exit Sub
        End If
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim Miniq As String = ""
            ' Only a positive id adds the where clause. A negative id reaches the query unfiltered
            ' and loads every reservlst row.
            If dinu > 0 Then
                Miniq = " where pidpresereva=" & dinu
            End If

            MyCommand.CommandText = "select * from reservlst" & Miniq & " order by ptnrohab asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' tpm is the room's stored currency as text. The price string goes through
                    ' Reemplazardecimales before any conversion.
                    Dim tpm As String = DevMonedaSTR(Val(MyData.Rows(i)("pmoneydif").ToString))
                    Dim precito As Double = Reemplazardecimales(MyData.Rows(i)("pprice").ToString)
                    ' When the room's currency differs from the process currency, the price is
                    ' converted with the process currency's internal rate and formatted to decTot
                    ' decimals. The Moneda column still shows tpm, the room's original currency.
                    If LblmonedaProceso.Text <> tpm Then 'Verificar el cambio de Moneda
                        precito = My_Formati(PriceInDifMoneyUPS(precito, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text)), decTot, 0)
                    End If
                    dbreser.Rows.Add(MyData.Rows(i)("ptnrohab").ToString, Amor.TiposHabitacionesSTR(Val(MyData.Rows(i)("ptipo").ToString)), Amor.CategoriasHabitacionesSTR(Val(MyData.Rows(i)("pcate").ToString)), MyData.Rows(i)("pplan").ToString, precito, tpm, Val(MyData.Rows(i)("ptax").ToString), MyData.Rows(i)("pnoche").ToString, MyData.Rows(i)("pfct").ToString, MyData.Rows(i)("pifood").ToString, MyData.Rows(i)("ptfood").ToString, MyData.Rows(i)("ptaxtoris").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i)("pdatestart").ToString), FechaFormatedCustomFromYMD(MyData.Rows(i)("pdatefinish").ToString))
                Next
            End If
            CN_Close(CoN)
            ' Keeps the reservation currency label matched to the currency the prices are now
            ' shown in.
            lblmonereserv.Text = LblmonedaProceso.Text
            ' Totals are recomputed after the load. On an error, the grid keeps whatever rows
            ' were added before the failure, the totals are recomputed from them and the user is told.
            SumarCuentas()
        Catch ex As Exception
            CN_Close(CoN)
            SumarCuentas()
            MsgBox("¡Ha ocurrido un Error al cargar las Habitaciones de la Reservación!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' CellClick, Click and KeyUp all store the current row index in Slrow, which is the row
    ''' laccion1 acts on.
    ''' </summary>
    Private Sub db1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Double click and the Enter key both hand the row in Slrow to laccion1, and both do nothing
    ''' on an empty list.
    ''' </summary>
    Private Sub db1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        laccion1()
    End Sub

    Private Sub db1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If db1.Rows.Count = 0 Then
                Exit Sub
            End If
            laccion1()
        End If
    End Sub

    Private Sub db1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' When the form was opened with lblllamada set to "adminproces", the selected ID is written to
    ''' AdminProceso.lblidreserva and the form closes. Otherwise FindReservaX loads the reservation,
    ''' and on success the third tabmainr tab and the first tab2 tab are shown.
    ''' </summary>
    Private Sub laccion1()
        Select Case lblllamada.Text
            Case "adminproces"
                AdminProceso.lblidreserva.Text = Val(db1.Item(1, Slrow).Value)
                Close()
                Me.Dispose()
            Case Else
                If FindReservaX(db1.Item(1, Slrow).Value) = True Then
                    tabmainr.SelectTab(2)
                    tab2.SelectTab(0)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Selecting a room row stores its index in Slrow1 and enables tlquitar1.
    ''' </summary>
    Private Sub dbreser_Click(sender As Object, e As EventArgs) Handles dbreser.Click
        If dbreser.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)
    End Sub

    Private Sub dbreser_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbreser.KeyUp
        If dbreser.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)
    End Sub

    Private Sub TlLooks(truep As Boolean)
        tlquitar1.Enabled = truep
    End Sub

    ''' <summary>
    ''' Returns the form to its locked browsing state, disables the edit toolbar buttons and empties
    ''' the room grid. Toacc equal to 1 marks a cancelled edit, so the reservation in lblidreserva
    ''' is reloaded. Any other value resets the id to 0 and calls Mi_carga(False). Toacc is then
    ''' cleared and the list is refreshed.
    ''' </summary>
    Private Sub tlcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcancel.Click
        tlnew.Enabled = True
        Ctrls_block(True)
        CustomerLock(True)
        HuespedLock(True)
        Habita_block(True) 'disabled tables
        TlLooks(False)
        tledit.Enabled = False
        tlkill.Enabled = False
        tlaumentarsaldo.Enabled = False
        tldisminuyesaldo.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        LlenarReservasHabit(0)
        If Toacc = 1 Then 'Vengo de edicion
            If Val(lblidreserva.Text) > 0 Then
                FindReservaX(lblidreserva.Text)
            End If
        Else
            lblidreserva.Text = 0
            Mi_carga(False)
        End If
        Toacc = 0
        ListarReservaciones(cmblist1.Text)
        tabmainr.SelectTab(1)
        tlnuevaconsulta.Enabled = True
        tlprimeraconsulta.Enabled = True
        calcularstausconsulta()
    End Sub

    ''' <summary>
    ''' With True, the text boxes become read-only and the reservation list and filter are enabled.
    ''' The flag is then inverted, so the dates, counters, radio buttons and buttons are disabled.
    ''' With False, each of these controls is set the opposite way for editing.
    ''' </summary>
    Private Sub Ctrls_block(ByVal truep As Boolean)
        txtextras.ReadOnly = truep
        txtcihuesped.ReadOnly = truep
        txtci.ReadOnly = truep
        txtprocedencia.ReadOnly = truep
        txtaerolinea.ReadOnly = truep
        txtfynumber.ReadOnly = truep
        txthoraingreso.ReadOnly = truep
        txthorasalida.ReadOnly = truep
        txthoravuelo.ReadOnly = truep
        txttransportehotel.ReadOnly = truep
        txtequipaje.ReadOnly = truep
        db1.Enabled = truep
        cmblist1.Enabled = truep
        If truep = False Then truep = True Else truep = False
        rdbut1.Enabled = truep
        rdbut2.Enabled = truep
        Button1.Enabled = truep
        btnlugar.Enabled = truep
        date1.Enabled = truep
        date2.Enabled = truep
        nhabitaciones.Enabled = truep
        nadultos.Enabled = truep
        nkids.Enabled = truep
        cmbambitofly.Enabled = truep

    End Sub

    ''' <summary>
    ''' HabitaBut_block does its own inversion, so True disables the room combos, the room buttons
    ''' and the room grid, and False enables all of them.
    ''' </summary>
    Private Sub Habita_block(ByVal truep As Boolean)
        HabitaBut_block(truep) 'disabled fields
        If truep = False Then truep = True Else truep = False
        dbreser.Enabled = truep
    End Sub

    Private Sub HabitaBut_block(ByVal truep As Boolean)
        If truep = False Then truep = True Else truep = False
        cmbtipo.Enabled = truep
        cmbnrocamas.Enabled = truep
        btnhabita.Enabled = truep
        btnplan.Enabled = truep
    End Sub

    ''' <summary>
    ''' True makes the client text fields read-only and disables the identification combo. False
    ''' makes them editable and enables it.
    ''' </summary>
    Private Sub CustomerLock(ByVal truep As Boolean)
        txtdir.ReadOnly = truep
        txtnombre.ReadOnly = truep
        txtemailcliente.ReadOnly = truep
        txttelcliente.ReadOnly = truep
        If truep = False Then truep = True Else truep = False
        cmbidentifica.Enabled = truep
    End Sub

    ''' <summary>
    ''' Follows the same rule as CustomerLock for the guest fields and the guest identification
    ''' combo.
    ''' </summary>
    Private Sub HuespedLock(ByVal truep As Boolean)
        txtnhuesped.ReadOnly = truep
        txtemail.ReadOnly = truep
        txttel.ReadOnly = truep
        If truep = False Then truep = True Else truep = False
        cmbidentifichuesped.Enabled = truep
    End Sub
End Class
