' Loads a reservation's linked account rows into two grids and drives the date, stay, guest-count
' and holder inputs of the reservation form. Both loaders use the form-level MyCommand, MyAdapter,
' MyData and CoN objects, open the connection, fill one grid, close it and then recompute that
' grid's totals. Any change to the dates or stay type goes through Calcularnoches, which sets the
' night count, then ProcesoDeTiempo for the entry and exit labels, and last CheckStatusPaso1. A
' holder is looked up by RIF with Enter or through a list dialog, parsed from a pipe-separated
' record into labels, and then checked with CheckStatusPaso3. lblidHuspedorCustomer serves as
' shared state between these steps, with 0 meaning no holder.
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF.VE
Imports System.Data.SqlClient
Imports Merchant.Merchant
Partial Public Class ReservasNew
    Inherits Form

    ''' <summary>
    ''' Columns are rebuilt on every call, so indexes 0 to 22 stay fixed and must match the order of
    ''' the Rows.Add arguments below. A dinu of 0 leaves an empty grid. A negative dinu skips the
    ''' filter, so for -1 the query is "select * from cuentavinc order by cdatestart asc;".
    ''' </summary>
    Private Sub LlenarCuentasVinculadas(ByVal dinu As Integer)
        dbCuentas.Columns.Clear()

        ' Columns 0 and 1 are the selection box and the status icon, which the Select Case below
        ' fills in for each row.
        Dim chk1 As New DataGridViewCheckBoxColumn
        chk1.Name = "0"
        chk1.HeaderText = "..."
        Dim btn As New DataGridViewImageColumn
        btn.Name = "1"
        btn.HeaderText = "."

        dbCuentas.Columns.Add(chk1)
        dbCuentas.Columns.Add(btn)

        ' The integer first argument is taken as the column name, so every column's name is its
        ' index written as text.
        dbCuentas.Columns.Add(2, "Nro. Habit")
        dbCuentas.Columns.Add(3, "Tipo")
        dbCuentas.Columns.Add(4, "Categoria")
        dbCuentas.Columns.Add(5, "Estadía")
        dbCuentas.Columns.Add(6, "ID Plan")
        dbCuentas.Columns.Add(7, "Check-IN")
        dbCuentas.Columns.Add(8, "Check-Out")
        dbCuentas.Columns.Add(9, "Noches")
        dbCuentas.Columns.Add(10, "Precio Uni.")
        dbCuentas.Columns.Add(11, "Moneda")
        ' This column's header is the IVApais value, and its cells receive the row's ctre value.
        dbCuentas.Columns.Add(12, IVApais.ToString)
        dbCuentas.Columns.Add(13, "Total Cuenta")
        dbCuentas.Columns.Add(14, "Total Facturado")
        dbCuentas.Columns.Add(15, "Status")
        dbCuentas.Columns.Add(16, "ID Reserva")
        dbCuentas.Columns.Add(17, "ID Cuenta")
        dbCuentas.Columns.Add(18, "Fecha Reserva")
        dbCuentas.Columns.Add(19, "ID Titular")
        dbCuentas.Columns.Add(20, "ID Cliente")
        dbCuentas.Columns.Add(21, "vacio")
        dbCuentas.Columns.Add(22, "Pedido Pago")
        dbCuentas.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbCuentas.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbCuentas.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Hidden columns still hold the reservation id, the reservation date, cfor and the payment
        ' request value for any code that reads the grid.
        dbCuentas.Columns(16).Visible = False
        dbCuentas.Columns(18).Visible = False
        dbCuentas.Columns(21).Visible = False
        dbCuentas.Columns(22).Visible = False

        ' Rows are cleared and totals recomputed before the early returns, so an id of 0 or a
        ' failed connection leaves zeroed totals and no message.
        dbCuentas.Rows.Clear()
        SumarCuentasDone()

        If dinu = 0 Then Return
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return

        Try
            ' A fresh DataTable is used each call so rows from an earlier load do not pile up in
            ' MyData.
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim sWHERE As String = ""
            If dinu > 0 Then
                sWHERE = " where cidreserva=" & dinu
            End If
            MyCommand.CommandText = "select * from cuentavinc" & sWHERE & " order by cdatestart asc;"

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                Dim C As Integer
                For C = 0 To MyData.Rows.Count - 1
                    Dim imon As String = DevMonedaSTR(Val(MyData.Rows(C).Item("cmoneydif").ToString))
                    ' Amounts and dates are converted implicitly from their text. A value that
                    ' will not convert throws, and control jumps to the Catch while keeping the
                    ' rows added so far.
                    Dim pretCya As Double = MyData.Rows(C).Item("cotromonto").ToString
                    Dim dfrom As Date = MyData.Rows(C).Item("cdatestart").ToString
                    Dim dTOndo As Date = MyData.Rows(C).Item("cdatefinish").ToString
                    Dim dReserva As Date = MyData.Rows(C).Item("cdatereserva").ToString
                    Dim ptotCya As Double = MyData.Rows(C).Item("ctotcuenta").ToString
                    Dim pFacturado As Double = MyData.Rows(C).Item("cfacturado").ToString
                    Dim pConsumi As Double = MyData.Rows(C).Item("cmontorestaurant").ToString
                    Dim xPedidopago As Integer = Val(MyData.Rows(C).Item("cpedidopago").ToString)

                    ' Conversion runs only when the row's currency text differs from
                    ' lblMonedaFact. All four amounts then go through PriceInDifMoneyUPS with the
                    ' rate in lblTasaCambioGeneral and are passed to My_Formati with decTot and
                    ' mode 0.
                    If Not lblMonedaFact.Text = imon Then
                        pretCya = My_Formati(PriceInDifMoneyUPS(pretCya, CDbl(lblTasaCambioGeneral.Text)), decTot, 0)
                        ptotCya = My_Formati(PriceInDifMoneyUPS(ptotCya, CDbl(lblTasaCambioGeneral.Text)), decTot, 0)
                        pFacturado = My_Formati(PriceInDifMoneyUPS(pFacturado, CDbl(lblTasaCambioGeneral.Text)), decTot, 0)
                        pConsumi = My_Formati(PriceInDifMoneyUPS(pConsumi, CDbl(lblTasaCambioGeneral.Text)), decTot, 0)
                    End If

                    ' The restaurant amount is added after conversion, so both are in the same
                    ' currency: ctotcuenta 100 and cmontorestaurant 25 show 125 as Total Cuenta.
                    ptotCya += pConsumi


                    ' False leaves the row unchecked and Nothing leaves the icon empty until the
                    ' Select Case sets it. The unit price goes in as a number, while the two
                    ' totals go through My_Formati with mode 1.
                    dbCuentas.Rows.Add(
                False, Nothing, MyData.Rows(C).Item("ctnrohab").ToString, TiposHabitacionesSTR(Val(MyData.Rows(C).Item("ctipo").ToString)),
                CategoriasHabitacionesSTR(Val(MyData.Rows(C).Item("ccate").ToString)),
                EstadiasSTR(Val(MyData.Rows(C).Item("ctwo").ToString)), Val(MyData.Rows(C).Item("cplan").ToString),
                dfrom.ToString("dd/MM/yyyy HH:mm:ss"), dTOndo.ToString("dd/MM/yyyy HH:mm:ss"),
                Val(MyData.Rows(C).Item("cnoches").ToString), pretCya, imon, Val(MyData.Rows(C).Item("ctre").ToString),
                My_Formati(ptotCya, decTot, 1),
                My_Formati(pFacturado, decTot, 1),
                StatusCuentaSTR(Val(MyData.Rows(C).Item("cone").ToString)), Val(MyData.Rows(C).Item("cidreserva").ToString),
                Val(MyData.Rows(C).Item("cctaid").ToString), dReserva.ToString("dd/MM/yyyy HH:mm:ss"),
                Val(MyData.Rows(C).Item("cidtitular").ToString), Val(MyData.Rows(C).Item("cidcliente").ToString),
                Val(MyData.Rows(C).Item("cfor").ToString), xPedidopago
                    )

                    ' The same cone value also feeds StatusCuentaSTR for column 15. The icon is
                    ' written into the row just added, addressed as RowCount - 1.
                    Select Case Val(MyData.Rows(C).Item("cone").ToString)
                        Case 1 'cycuenta, dropin
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(1).Value = My.Resources.house_link
                        Case 2 'cycuenta check-in
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(1).Value = My.Resources.house
                        Case 3 'cycuenta check-out
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(1).Value = My.Resources.flag_green
                        Case Else
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(1).Value = My.Resources._error
                    End Select

                    dbCuentas.Rows(dbCuentas.RowCount - 1).Height = 40

                Next

            End If
            CN_Close(CoN)
            ' Totals are recalculated after a complete load, and again in the catch path.
            SumarCuentasDone()


        Catch ex As Exception
            ' If a row fails to load, the connection is closed and totals are recomputed over the
            ' rows already added before the message is shown.
            CN_Close(CoN)
            SumarCuentasDone()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same query as LlenarCuentasVinculadas but fills the 13-column dbreser grid. Only
    ''' the unit price is converted and formatted here. Facturado is stored unconverted, restaurant
    ''' amounts are not read, and totals come from SumarHabitaciones.
    ''' </summary>
    Private Sub LlenarReservasHabitNew(ByVal dinu As Integer)
        dbreser.Columns.Clear()
        dbreser.Columns.Add(0, "Nro. Habit")
        dbreser.Columns.Add(1, "Tipo")
        dbreser.Columns.Add(2, "Categoria")
        dbreser.Columns.Add(3, "ID Plan")
        dbreser.Columns.Add(4, "Precio Uni.")
        dbreser.Columns.Add(5, "Moneda")
        dbreser.Columns.Add(6, IVApais.ToString)
        dbreser.Columns.Add(7, "Noches")
        dbreser.Columns.Add(8, "Ingreso")
        dbreser.Columns.Add(9, "Egreso")
        dbreser.Columns.Add(10, "ID Cuenta")
        dbreser.Columns.Add(11, "Facturado")
        dbreser.Columns.Add(12, "Status")
        dbreser.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The account id and the billed amount stay hidden but remain in the row.
        dbreser.Columns(10).Visible = False
        dbreser.Columns(11).Visible = False
        dbreser.Rows.Clear()
        SumarHabitaciones()

        If dinu = 0 Then Return
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return

        Try
            MyData = New DataTable
            MyCommand.Connection = CoN

            Dim sWHERE As String = ""
            If dinu > 0 Then
                sWHERE = " where cidreserva=" & dinu
            End If
            MyCommand.CommandText = "select * from cuentavinc" & sWHERE & " order by cdatestart asc;"

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim C As Integer
                For C = 0 To MyData.Rows.Count - 1
                    Dim imon As String = DevMonedaSTR(Val(MyData.Rows(C).Item("cmoneydif").ToString))
                    Dim pretCya As Double = MyData.Rows(C).Item("cotromonto").ToString

                    Dim dfrom As Date = MyData.Rows(C).Item("cdatestart").ToString
                    Dim dTOndo As Date = MyData.Rows(C).Item("cdatefinish").ToString
                    Dim dReserva As Date = MyData.Rows(C).Item("cdatereserva").ToString
                    Dim ptotCya As Double = MyData.Rows(C).Item("ctotcuenta").ToString
                    Dim pFacturado As Double = MyData.Rows(C).Item("cfacturado").ToString

                    ' Only the unit price is converted here, because it is the only amount shown
                    ' in this grid.
                    If Not lblMonedaFact.Text = imon Then
                        pretCya = My_Formati(PriceInDifMoneyUPS(pretCya, CDbl(lblTasaCambioGeneral.Text)), decTot, 0)
                    End If

                    ' Argument order follows columns 0 to 12. Column 6, under the IVApais header,
                    ' gets ctre, and column 7 gets cnoches.
                    dbreser.Rows.Add(
                MyData.Rows(C).Item("ctnrohab").ToString, TiposHabitacionesSTR(Val(MyData.Rows(C).Item("ctipo").ToString)),
                CategoriasHabitacionesSTR(Val(MyData.Rows(C).Item("ccate").ToString)),
                Val(MyData.Rows(C).Item("cplan").ToString), My_Formati(pretCya, decTot, 1),
                imon, Val(MyData.Rows(C).Item("ctre").ToString),
                Val(MyData.Rows(C).Item("cnoches").ToString),
                dfrom.ToString("dd/MM/yyyy HH:mm:ss"), dTOndo.ToString("dd/MM/yyyy HH:mm:ss"),
                Val(MyData.Rows(C).Item("cctaid").ToString), pFacturado, StatusCuentaSTR(Val(MyData.Rows(C).Item("cone").ToString))
                    )
                Next
            End If
            CN_Close(CoN)
            SumarHabitaciones()

        Catch ex As Exception
            CN_Close(CoN)
            SumarHabitaciones()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus along dateIn, dateOut, nHabitaciones, nadultos, nkids and txtRifTitular.
    ''' </summary>
    Private Sub datein_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dateIn.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            dateOut.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Focused check keeps changes made from code, such as Calcularnoches setting
    ''' dateOut.Value, from calling Calcularnoches again.
    ''' </summary>
    Private Sub datein_ValueChanged(sender As Object, e As EventArgs) Handles dateIn.ValueChanged
        If dateIn.Focused Then
            Calcularnoches()
        End If
    End Sub

    Private Sub dateOut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dateOut.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            nHabitaciones.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Stay types above 1 disable dateOut, because their departure is derived from dateIn in
    ''' ProcesoDeTiempo rather than picked.
    ''' </summary>
    Private Sub cmbestadia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbestadia.SelectedIndexChanged
        If cmbestadia.Focused Then
            If EstadiasINT(cmbestadia.Text) > 1 Then
                dateOut.Enabled = False
            Else
                dateOut.Enabled = True
            End If

            Calcularnoches()
            CheckStatusPaso1()
        End If

    End Sub

    Private Sub dateOut_ValueChanged(sender As Object, e As EventArgs) Handles dateOut.ValueChanged
        If dateOut.Focused Then
            Calcularnoches()
        End If
    End Sub

    ''' <summary>
    ''' For stay types above 1, the label reads "Fracción", dateOut is pinned to dateIn and the
    ''' count is at least 1. Type 0 gives 0. Type 1 counts whole days between the pickers, so 10/03
    ''' 14:00 to 12/03 11:00 is 45 hours and gives 1.
    ''' </summary>
    Sub Calcularnoches()
        Dim esta As Integer = EstadiasINT(cmbestadia.Text)
        If esta > 1 Then
            lblCuantoEs.Text = "Fracción"
            dateOut.Value = dateIn.Value


            ' A nonzero count already on the label is kept, and only 0 is raised to 1.
            If CDbl(lbltnoches.Text) = 0 Then
                lbltnoches.Text = 1
            End If
        Else
            lblCuantoEs.Text = "Noches"
            If esta = 0 Then
                lbltnoches.Text = 0
            Else
                lbltnoches.Text = Calcnoches(dateIn.Value, dateOut.Value)
            End If
        End If

        ' These checks run after both branches, so they override any count computed above.
        If dateOut.Value < dateIn.Value Then

            lbltnoches.Text = 0
        End If

        ' A departure earlier than the date held in Main.lblfecaja also forces 0 nights.
        If dateOut.Value < CDate(Main.lblfecaja.Text) Then
            lbltnoches.Text = 0
        End If

        ' The times are refreshed after the night count and before the step-1 status check, so
        ' that check sees current labels.
        ProcesoDeTiempo()
        CheckStatusPaso1()

    End Sub

    ''' <summary>
    ''' For stay type 1, entry and exit fall on the picker dates at 13:00:00 and 11:00:00 unless
    ''' stimeinoutel gives other times. Other types start on dateIn at the current clock time and
    ''' end after adding tmestmedia for type 2, tmestcorta for type 3 or 0 for the rest.
    ''' </summary>
    Sub ProcesoDeTiempo()
        Dim esta As Integer = EstadiasINT(cmbestadia.Text)
        Dim tHIni As String = "13:00:00"
        Dim tHFin As String = "11:00:00"
        Dim numdatesagrega As Integer
        Dim dataIniciar As Date = New DateTime
        Dim dataCulminar As Date = New DateTime
        If esta = 1 Then '1
            If Not stimeinoutel.ToString = "" Then
                ' The appended "|" makes Split always return a second element, so index 1 exists
                ' even when the setting has no separator.
                Dim MyDATAoo() As String = Split(stimeinoutel.ToString & "|", "|")
                ' Each part is read as six digits HHmmss, so "140000|120000" gives 14:00:00 and
                ' 12:00:00.
                tHIni = Strings.Left(MyDATAoo(0), 2) & ":" & Mid(MyDATAoo(0), 3, 2) & ":" & Mid(MyDATAoo(0), 5, 2)
                tHFin = Strings.Left(MyDATAoo(1), 2) & ":" & Mid(MyDATAoo(1), 3, 2) & ":" & Mid(MyDATAoo(1), 5, 2)

            End If

            dataIniciar = CalcularFechayHoraMas(dateIn.Value, tHIni, 0)
            dataCulminar = CalcularFechayHoraMas(dateOut.Value, tHFin, 0)

        Else
            If esta = 2 Then '2
                numdatesagrega = tmestmedia
            ElseIf esta = 3 Then '3
                numdatesagrega = tmestcorta
            Else
                numdatesagrega = 0
            End If
            ' The start time is taken from the clock at calculation time, so recalculating later
            ' moves both the entry and the exit labels.
            tHIni = Format(TimeOfDay, "HH:mm:ss")

            dataIniciar = CalcularFechayHoraMas(dateIn.Value, tHIni, 0)
            dataCulminar = CalcularFechayHoraMas(dateIn.Value, tHIni, numdatesagrega)

        End If

        lblIngreso.Text = dataIniciar.ToString("dd/MM/yyyy HH:mm:ss")
        lblSalida.Text = dataCulminar.ToString("dd/MM/yyyy HH:mm:ss")
    End Sub


    ''' <summary>
    ''' Counts whole 24-hour periods only: 172,800 seconds gives 2 and 172,799 gives 1.
    ''' </summary>
    Function Calcnoches(dInicio As Date, dFin As Date) As String
        Dim noches As Integer = 0
        ' Integer division truncates toward zero, so a negative span of -90,000 seconds gives -1,
        ' which Calcularnoches then resets to 0 because dateOut is before dateIn.
        noches = CInt(Str(DateDiff("s", dInicio, dFin) \ 86400))
        Dim pHoras As Integer = noches
        Return noches
    End Function

    Sub CalcularNroHabitaciones()
        ' The same room count is copied to both labels so they always agree.
        lblHabitaciones.Text = nHabitaciones.Value
        lblrequerida.Text = lblHabitaciones.Text

    End Sub

    Private Sub nHabitaciones_ValueChanged(sender As Object, e As EventArgs) Handles nHabitaciones.ValueChanged
        If nHabitaciones.Focused Then


            CalcularNroHabitaciones()
            CheckStatusPaso1()
        End If

    End Sub

    Private Sub nHabitaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nHabitaciones.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            nadultos.Focus()
        End If
    End Sub

    Private Sub nadultos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nadultos.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            nkids.Focus()
        End If
    End Sub

    Private Sub nkids_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nkids.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtRifTitular.Focus()
        End If
    End Sub

    Private Sub nkids_ValueChanged(sender As Object, e As EventArgs) Handles nkids.ValueChanged
        If nkids.Focused Then
            SumarHUespedes()
            CheckStatusPaso1()
        End If

    End Sub

    Private Sub nadultos_ValueChanged(sender As Object, e As EventArgs) Handles nadultos.ValueChanged
        If nadultos.Focused Then
            SumarHUespedes()
            CheckStatusPaso1()
        End If

    End Sub

    Sub SumarHUespedes()
        Dim adult As Integer
        ' Convert.ToInt32 rounds the spinner's decimal value, and the sum goes to lblTotHuspedes.
        If IsNumeric(nadultos.Value) Then
            adult = Convert.ToInt32(nadultos.Value)
        End If
        Dim kids As Integer
        If IsNumeric(nkids.Value) Then
            kids = Convert.ToInt32(nkids.Value)
        End If

        lblTotHuspedes.Text = adult + kids
    End Sub

    ''' <summary>
    ''' An empty RIF clears the holder and stops before the step-3 check. Otherwise the combo picks
    ''' a guest or customer lookup with op 1, and a customer that is not found opens the creation
    ''' dialog.
    ''' </summary>
    Private Sub txtRifTitular_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRifTitular.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then


            If txtRifTitular.Text = "" Then
                LimpiarTitular()
                Exit Sub
            End If

            If CustomerOrHuespedByte(cmbCustomerorHuesped.Text) = 1 Then
                DatosHuespedesAqui(txtRifTitular.Text, 1)
            Else
                DatosTitular(txtRifTitular.Text, 1)
                If Val(lblidHuspedorCustomer.Text) = 0 Then
                    CreaCllientedeUna()
                End If
            End If
            CheckStatusPaso3()

        End If

    End Sub

    ''' <summary>
    ''' ClienteSet is prepared with mode 3 and the current holder fields and shown modally. The RIF
    ''' is saved into txtRifTitular.Tag and step 3 is rechecked only if txtNombreTitular is
    ''' non-empty after the dialog closes.
    ''' </summary>
    Sub CreaCllientedeUna()
        ClienteSet.PreparoEntorno(3, txtRifTitular.Text, Val(lblidHuspedorCustomer.Text), txtNombreTitular.Text, lblDirv.Text, lbltelV.Text, LblEmail.Text, Val(LblIdentifica.Text), Val(LblContribuyente.Text), Val(LblJuridico.Text), "")
        ClienteSet.ShowDialog()
        If txtNombreTitular.Text <> "" Then
            txtRifTitular.Tag = txtRifTitular.Text
            CheckStatusPaso3()
        End If
    End Sub


    ''' <summary>
    ''' Dots and dashes are stripped before lookup. The record is read as 0 id, 1 name, 2 rif,
    ''' 4 phone, 5 email, 6 block flag, 7 reason and 16 address. A shorter record throws and clears
    ''' the holder fields.
    ''' </summary>
    Friend Sub DatosHuespedesAqui(bfind As String, op As Integer)
        If bfind = "" Then Exit Sub
        ' Stripping turns "V-12.345.678" into "V12345678" before the lookup.
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")

        ' Clearing first means a lookup that finds nothing leaves the id at 0, which leads to
        ' Lock_Extras(True) below. The typed RIF stays in its box because LimpiarTitular does not
        ' touch it.
        LimpiarTitular()
        Dim MyData = ObtenerDatosHuespeden1Linea(bfind, op)

        Try
            If Not MyData = "" Then
                Dim MyDATAoo() As String = Split(MyData, "|")
                lblidHuspedorCustomer.Text = Val(MyDATAoo(0))
                txtNombreTitular.Text = MyDATAoo(1)
                txtRifTitular.Text = MyDATAoo(2)
                lbltelV.Text = MyDATAoo(4)  'telefono celular
                LblEmail.Text = MyDATAoo(5)
                lblDirv.Text = MyDATAoo(16)
                If Val(MyDATAoo(6)) > 0 Then
                    lblalerta.Text = "Huesped Bloqueado por " & MyDATAoo(7)
                Else
                    lblalerta.Text = ""
                End If

            End If

            If Val(lblidHuspedorCustomer.Text) > 0 Then
                ' The lock is released for any IsnEwOrEdit above 0 here, while DatosTitular
                ' requires exactly 1.
                If IsnEwOrEdit > 0 Then
                    Lock_Extras(False)
                End If
            Else
                Lock_Extras(True)
            End If

        Catch ex As Exception
            LimpiarTitular()
        End Try
    End Sub

    ''' <summary>
    ''' Works like DatosHuespedesAqui for customers: the address comes from index 3, no block alert
    ''' is set, and a record shorter than six fields throws and clears the holder.
    ''' </summary>
    Friend Sub DatosTitular(bfind As String, op As Integer)
        If bfind = "" Then Exit Sub
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        LimpiarTitular()
        Dim MyData = ObtenerDatosdeClientes(bfind, op)


        Try
            If Not MyData = "" Then
                Dim MyDATAoo() As String = Split(MyData, "|")
                lblidHuspedorCustomer.Text = Val(MyDATAoo(0))
                txtNombreTitular.Text = MyDATAoo(1)
                txtRifTitular.Text = MyDATAoo(2)
                lbltelV.Text = MyDATAoo(4)  'telefono celular
                LblEmail.Text = MyDATAoo(5)
                lblDirv.Text = MyDATAoo(3)
            End If

            If Val(lblidHuspedorCustomer.Text) > 0 Then
                If IsnEwOrEdit = 1 Then
                    Lock_Extras(False)
                End If

            Else
                Lock_Extras(True)
            End If

        Catch ex As Exception

            LimpiarTitular()
        End Try

    End Sub

    ''' <summary>
    ''' Setting the id to 0 is the "no holder" signal the lookups and the search button test.
    ''' txtRifTitular and its Tag are left as they are.
    ''' </summary>
    Private Sub LimpiarTitular()

        lblidHuspedorCustomer.Text = 0
        txtNombreTitular.Clear()
        lbltelV.Text = ""
        lblDirv.Text = ""
        LblEmail.Text = ""
        lblalerta.Text = ""
    End Sub

    Private Sub BtnSEarchCustomer_Click(sender As Object, e As EventArgs) Handles BtnSEarchCustomer.Click
        ' Each list dialog is tagged "Reserva-New" and shown modally. A positive id in
        ' lblidHuspedorCustomer after it closes triggers a reload by id with op 0, unlike the RIF
        ' lookups, which use op 1.
        If cmbCustomerorHuesped.Text = CustomerOrHuespedSTR(0) Then
            listaClientes.chkopcion.Text = "Reserva-New"
            listaClientes.ShowDialog()
            If Val(lblidHuspedorCustomer.Text) > 0 Then
                DatosTitular(Val(lblidHuspedorCustomer.Text), 0)
            End If
        Else
            Huespedes.lblllamada.Text = "Reserva-New"
            Huespedes.ShowDialog()
            If Val(lblidHuspedorCustomer.Text) > 0 Then
                DatosHuespedesAqui(Val(lblidHuspedorCustomer.Text), 0)
            End If
        End If
        ' The step-3 check runs even when no holder was chosen.
        CheckStatusPaso3()
    End Sub


End Class
