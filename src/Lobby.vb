''' <summary>
''' Lists either reservations or hotel rooms in one grid, db1, and opens the matching detail window
''' for the chosen row. IniciarLugares and IniciarHabitaciones each rebuild all columns, run one
''' query through the shared CoN, MyCommand, MyAdapter and MyData, add rows with status icons, and
''' record the active mode in whoe. Toolbar buttons and menu items store a filter number in lblseto,
''' then call a loader with it. ActualizarLobby reloads the current mode with filter 0. Double-click
''' or Enter calls Laccion1, which reads the row at slrow, opens a reservation or room window, and
''' then reloads the list.
''' </summary>
Public Class Lobby
    ''' <summary>
    ''' Index of the selected grid row, used by Laccion1. The click and key handlers refresh it, and
    ''' each reload of the list sets it back to the first row.
    ''' </summary>
    Dim slrow As Integer 'control de la grilla

    ''' <summary>
    ''' Converts the numeric codes stored in the database into display text for the grid cells, such
    ''' as reservation status, stay type, room status, room type, category, cleaning state and
    ''' location.
    ''' </summary>
    Dim amor As New Funcioncitas_Htl
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Lobby_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reuses the menu item's handler, so the toolbar button and the menu close the form the same
    ''' way.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Lobby_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' lblseto holds the current filter number as text. IniciarLugares treats 0 as all
        ' reservations with prstatus below 5.
        lblseto.Text = 0

        IniciarLugares(Val(lblseto.Text))

        Me.Location = New Point(6, 6)

    End Sub
    ''' <summary>
    ''' Set to 0 by IniciarLugares and to 1 by IniciarHabitaciones. ActualizarLobby and Laccion1 use
    ''' it to know which layout is in the grid.
    ''' </summary>
    Dim whoe As Short = 0
    ''' <summary>
    ''' Rebuilds the grid for reservations. iopt 1 to 6 each select one prstatus filter, and any
    ''' other value lists every status below 5. Returns True after filling the grid and False if the
    ''' query or a row conversion throws. If the connection fails, the function ends without a
    ''' Return, so it yields False and the grid stays empty.
    ''' </summary>
    Friend Function IniciarLugares(iopt As Integer) As Boolean

        Dim imgColct As New DataGridViewImageColumn
        whoe = 0 'Inicia el lobby para registros y reservaciones
        slrow = 0
        Me.Text = "Lobby Principal - Reservas y Estatus"

        ' Column 0 is an image column that receives a status flag after each row is added. The
        ' numbered text columns that follow are placed by position in the same order as the values
        ' passed to Rows.Add.
        imgColct.Name = "0"
        imgColct.HeaderText = "."
        db1.Columns.Clear()
        db1.Columns.Add(imgColct)
        db1.Columns.Add(1, "Fecha")
        db1.Columns.Add(2, "ID")
        db1.Columns.Add(3, "F.Ingreso")
        db1.Columns.Add(4, "F.Salida")
        db1.Columns.Add(5, "Status")
        db1.Columns.Add(6, "Número Hab.")
        db1.Columns.Add(7, "Adultos")
        db1.Columns.Add(8, "Niños")
        db1.Columns.Add(9, "Extra")
        db1.Columns.Add(10, "Cliente")
        db1.Columns.Add(11, "Titular Reserva")
        db1.Columns.Add(12, "Total Cuenta")
        db1.Columns.Add(13, "Hora Ingreso")
        db1.Columns.Add(14, "Hora Salida")
        db1.Columns.Add(15, "Estadía")
        db1.Columns.Add(16, "Habitaciones")
        db1.Columns.Add(17, "NewModel")
        ' Columns 9, 15 and 16 keep the default width. Columns 12, 13, 14 and 17 are filled but
        ' hidden.
        db1.Columns(0).Width = 40
        db1.Columns(1).Width = 130
        db1.Columns(2).Width = 40
        db1.Columns(3).Width = 130
        db1.Columns(4).Width = 130
        db1.Columns(5).Width = 100
        db1.Columns(6).Width = 80
        db1.Columns(7).Width = 80
        db1.Columns(8).Width = 80
        db1.Columns(10).Width = 150
        db1.Columns(11).Width = 150
        db1.Columns(12).Visible = False
        db1.Columns(13).Visible = False
        db1.Columns(14).Visible = False
        db1.Columns(17).Visible = False
        db1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Clearing the rows before connecting means a failed connection leaves an empty grid
        ' rather than the previous listing.
        db1.Rows.Clear()

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
        Else
            Try
                MyData = New DataTable
                MyCommand.Connection = CoN

                Dim steClauswe As String = ""
                ' soption is 1 only for iopt 4, which keeps only rows whose checkout the helper
                ' reports as expired. It is 0 for every other case, which keeps all rows.
                Dim soption As Integer = 0
                If iopt = 1 Then 'Solo reservas sin terminar
                    steClauswe = " where prstatus=1"
                    lbldigalo.Text = "Reservas Incompletas"
                ElseIf iopt = 2 Then 'Reservas en Proceso
                    steClauswe = " where prstatus=2"
                    lbldigalo.Text = "Reservas en Proceso"
                ElseIf iopt = 3 Then ' activas o registradas
                    steClauswe = " where prstatus=3"
                    lbldigalo.Text = "Reservas Activas"
                ElseIf iopt = 4 Then ' activas o registradas con tiempo vencido y demoras
                    ' Runs the same query as iopt 3. The difference is made later in the loop,
                    ' where rows for which HagacomFechaVencidoTiempo returns False are dropped.
                    soption = 1
                    steClauswe = " where prstatus=3"
                    lbldigalo.Text = "Reservas Activas Por finalizar o Demoradas"
                ElseIf iopt = 5 Then 'reservas finalizadas
                    steClauswe = " where prstatus=4"
                    lbldigalo.Text = "Reservas Finalizadas"
                ElseIf iopt = 6 Then ' Historiales
                    steClauswe = " where prstatus=5"
                    lbldigalo.Text = "Reservas Históricas Finalizadas"
                Else 'Todos 
                    soption = 0
                    ' Covers 0 and every value not handled above. Status 5 (historical) is listed
                    ' only by iopt 6.
                    steClauswe = " where prstatus<5"
                    lbldigalo.Text = "Todas las Reservas"
                End If
                ' The filter text is concatenated straight into the SQL. For example, iopt 2
                ' produces "...from prereserv where prstatus=2 order by prstatus asc,prdatersv
                ' desc;". Grid rows keep this order: lowest status first, newest reservation date
                ' first.
                MyCommand.CommandText = "select prid,prdatersv,prchin,prchout,prnoches,prnrohabita,pradultos,prkids,prextras,prname,prnamehuesped,prstatus,prhin,prhout,printerno,pnewmodel from prereserv" & steClauswe & " order by prstatus asc,prdatersv desc;"
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)

                db1.Rows.Clear()
                ' This message is replaced after the loop. It stays visible only if an exception
                ' jumps to the Catch.
                lblinmuebles.Text = "No se han encontrado Procesos"
                If MyData.Rows.Count > 0 Then
                    For i = 0 To MyData.Rows.Count - 1 'Inicia Listando reservas
                        ' Each date is turned into a string and then implicitly into a DateTime
                        ' using the current culture. A null or unparsable value fails the
                        ' conversion and abandons the whole listing through the Catch.
                        Dim soFecha1 As DateTime = MyData.Rows(i).Item("prdatersv").ToString
                        Dim soFecha2 As DateTime = MyData.Rows(i).Item("prchin").ToString
                        Dim soFecha3 As DateTime = MyData.Rows(i).Item("prchout").ToString
                        ' The checkout string in this format is both displayed and passed to
                        ' HagacomFechaVencidoTiempo, so that helper receives dates as dd/MM/yyyy
                        ' HH:mm:ss.
                        Dim soFech01 As String = soFecha1.ToString("dd/MM/yyyy HH:mm:ss")
                        Dim soFech02 As String = soFecha2.ToString("dd/MM/yyyy HH:mm:ss")
                        Dim soFech03 As String = soFecha3.ToString("dd/MM/yyyy HH:mm:ss")
                        ' Val gives 0 for empty or non-numeric printerno, and that 0 is still
                        ' passed to EstadiasSTR.
                        Dim nroest As Integer = Val(MyData.Rows(i).Item("printerno").ToString)

                        ' A row is added only while estimatec stays True. Only mode 1 can turn it
                        ' off in practice, because soption is never set to any other value.
                        Dim estimatec As Boolean = True
                        Dim sacaalejate As Boolean = HagacomFechaVencidoTiempo(soFech03)
                        If soption = 1 Then 'Estiva en Modo 1
                            If sacaalejate = False Then
                                estimatec = False
                            End If
                        ElseIf soption = 0 Then 'Listara Todos

                        Else 'Mode 2 Si son solo finalizadas o todas
                            If sacaalejate Then
                                estimatec = False
                            End If
                        End If
                        If estimatec Then
                            ' Values in column order: Nothing for the icon, the reservation date,
                            ' prid, check-in, checkout, status text, an empty room cell filled
                            ' later, the guest counts, both names, 0 for the hidden total, empty
                            ' hidden hours, the stay text, prnrohabita and pnewmodel.
                            db1.Rows.Add(Nothing, soFech01, MyData.Rows(i).Item("prid").ToString, soFech02, soFech03, amor.StatusReservacSTR(Val(MyData.Rows(i).Item("prstatus").ToString)), "", MyData.Rows(i).Item("pradultos").ToString, MyData.Rows(i).Item("prkids").ToString, MyData.Rows(i).Item("prextras").ToString, MyData.Rows(i).Item("prname").ToString, MyData.Rows(i).Item("prnamehuesped").ToString, 0, "", "", amor.EstadiasSTR(nroest), MyData.Rows(i).Item("prnrohabita").ToString, MyData.Rows(i).Item("pnewmodel").ToString)
                            ' The status text is compared with numbers through implicit
                            ' conversion. For status 3, an orange flag marks an expired checkout
                            ' and a green flag marks one that has not expired.
                            If MyData.Rows(i).Item("prstatus").ToString = 3 Then
                                If sacaalejate Then
                                    ' RowCount - 1 targets the row that Rows.Add just appended.
                                    db1.Rows(db1.RowCount - 1).Cells(0).Value = My.Resources.flag_orange
                                Else
                                    db1.Rows(db1.RowCount - 1).Cells(0).Value = My.Resources.flag_green
                                End If

                            ElseIf MyData.Rows(i).Item("prstatus").ToString = 2 Then
                                db1.Rows(db1.RowCount - 1).Cells(0).Value = My.Resources.ticke

                            ElseIf MyData.Rows(i).Item("prstatus").ToString = 4 Then
                                db1.Rows(db1.RowCount - 1).Cells(0).Value = My.Resources.flag_pink

                            ElseIf MyData.Rows(i).Item("prstatus").ToString = 5 Then
                                db1.Rows(db1.RowCount - 1).Cells(0).Value = My.Resources.date_magnify

                            Else
                                ' Any other status, including 1 (incomplete), gets the error icon.
                                db1.Rows(db1.RowCount - 1).Cells(0).Value = My.Resources._error

                            End If
                            ' Rows are made 40 pixels tall so the icons fit.
                            db1.Rows(db1.RowCount - 1).Height = 40
                        End If

                    Next
                End If
                ' The connection is closed before the second pass because
                ' ObtenerNumerodeHabitaciones opens its own connection on the shared CoN and
                ' replaces MyData.
                CN_Close(CoN)
                ' This count comes from the grid, so it reflects rows left after the expired-time
                ' filter, not the number of rows the query returned.
                lblinmuebles.Text = "Procesos Listados " & db1.RowCount
                If db1.RowCount > 0 Then
                    For i = 0 To db1.RowCount - 1
                        ' Second pass: runs one extra query per row, using the reservation id in
                        ' column 2. An empty result leaves the empty string set by Rows.Add in
                        ' column 6.
                        Dim habitacioteo = ObtenerNumerodeHabitaciones(Val(db1.Item(2, i).Value))
                        If habitacioteo = "" Then
                        Else
                            db1.Item(6, i).Value = habitacioteo
                        End If
                    Next
                End If
                Return True
            Catch ex As Exception
                lblinmuebles.Text = "¡Ha ocurrido un Error al listar las Reservas de Procesos!"
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Joins the ctnrohab values of every cuentavinc row for the reservation into one
    ''' comma-separated string. For example, rows 101 and 102 give "101, 102". Returns "" when the
    ''' connection fails, the query throws or nothing matches. It overwrites the shared MyData, so
    ''' callers must finish reading MyData before calling it.
    ''' </summary>
    Private Function ObtenerNumerodeHabitaciones(IDreserva As Integer) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return ""
        Else
            Try
                MyData = New DataTable
                MyCommand.Connection = CoN
                Dim Condithion As String = ""
                MyCommand.CommandText = "select ctnrohab from cuentavinc where cidreserva=" & IDreserva
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim laInfo As String = ""

                If MyData.Rows.Count > 0 Then
                    For i = 0 To MyData.Rows.Count - 1
                        ' The separator goes before every item except the first, so there is no
                        ' trailing comma.
                        If i > 0 Then
                            laInfo = laInfo + ", "
                        End If
                        laInfo = laInfo + MyData.Rows(i).Item("ctnrohab").ToString
                    Next
                End If

                CN_Close(CoN)
                Return laInfo
            Catch ex As Exception
                CN_Close(CoN)
                Return ""
            End Try
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the grid for rooms and sets whoe to 1. iopt 1, 2 and 3 select hstatusbusy 1, 2 and
    ''' 3, iopt 4 selects hstatusbusy 0 (free), and any other value lists all rooms. Returns values
    ''' the same way IniciarLugares does.
    ''' </summary>
    Friend Function IniciarHabitaciones(iopt As Integer) As Boolean

        Dim imgColct As New DataGridViewImageColumn
        Dim imgColch As New DataGridViewImageColumn
        whoe = 1 'Inicia el lobby para habitaciones
        slrow = 0
        Me.Text = "Lobby Principal - Habitaciones y Cuentas"

        imgColct.Name = "0"
        imgColct.HeaderText = "."
        ' A second image column sits at index 6 to show the cleaning icon. The cleaning text goes
        ' in column 7.
        imgColch.Name = "6"
        imgColch.HeaderText = "."
        db1.Columns.Clear()
        db1.Columns.Add(imgColct)
        db1.Columns.Add(1, "Status")
        db1.Columns.Add(2, "Número")
        db1.Columns.Add(3, "Tipo")
        db1.Columns.Add(4, "Categoría")
        db1.Columns.Add(5, "Descripción")
        db1.Columns.Add(imgColch)
        db1.Columns.Add(7, "Mnto.")
        db1.Columns.Add(8, "Ubicación")
        db1.Columns.Add(9, "Ubicac INF")
        db1.Columns.Add(10, "Nro. Camas")
        ' Column 11 receives hreserva. Laccion1 reads it to choose between opening the reservation
        ' window and the room window.
        db1.Columns.Add(11, "Cuenta")
        db1.Columns.Add(12, "Fecha Uso")
        db1.Columns(0).Width = 40
        db1.Columns(1).Width = 60
        db1.Columns(2).Width = 60
        db1.Columns(3).Width = 100
        db1.Columns(4).Width = 100
        db1.Columns(5).Width = 100
        db1.Columns(6).Width = 40
        db1.Columns(7).Width = 60
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
        Else

            Try
                MyData = New DataTable
                MyCommand.Connection = CoN

                Dim steClauswe As String = ""

                If iopt = 1 Then ' solo ocupadas
                    steClauswe = " where hstatusbusy=1"
                    lbldigalo.Text = "Solo las Habitaciones en Uso"
                ElseIf iopt = 2 Then ' solo reservadas
                    steClauswe = " where hstatusbusy=2"
                    lbldigalo.Text = "Solo las Habitaciones Reservadas"

                ElseIf iopt = 3 Then 's solo bloqueadas
                    steClauswe = " where hstatusbusy=3"
                    lbldigalo.Text = "Solo las Habitaciones Fuera de Servicio"

                ElseIf iopt = 4 Then 's solo desocupadas
                    ' The filter number 4 maps to hstatusbusy 0, not 4.
                    steClauswe = " where hstatusbusy=0"
                    lbldigalo.Text = "Solo las Habitaciones Desocupadas"
                Else ' Todas
                    steClauswe = ""
                    lbldigalo.Text = "Todas las Habitaciones"
                End If
                ' Rooms are ordered by category code ascending.
                MyCommand.CommandText = "select hstatusbusy,hclean,hcode,htipo,hubica,hcat,hdes,hubicainf,hnbed,hreserva,hfecha from habitas" & steClauswe & " order by hcat asc;"
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)

                db1.Rows.Clear()

                Dim is2v As Boolean = False
                lblinmuebles.Text = "Habitaciones Encontradas 0"
                If MyData.Rows.Count > 0 Then
                    For i = 0 To MyData.Rows.Count - 1 'Inicia Listando reservas
                        ' Val turns an empty or non-numeric status into 0, which falls into the
                        ' free-room icon branch below.
                        Dim estaoc As Integer = Val(MyData.Rows(i).Item("hstatusbusy").ToString)
                        Dim estalimpieza As Integer = Val(MyData.Rows(i).Item("hclean").ToString)

                        db1.Rows.Add(Nothing, amor.HabStatusSTR(estaoc), MyData.Rows(i).Item("hcode").ToString, amor.TiposHabitacionesSTR(Val(MyData.Rows(i).Item("htipo").ToString)), amor.CategoriasHabitacionesSTR(Val(MyData.Rows(i).Item("hcat").ToString)), MyData.Rows(i).Item("hdes").ToString.ToUpper, Nothing, amor.HabStatusCleanSTR(Val(MyData.Rows(i).Item("hclean").ToString)), amor.UbicaHabSTR(Val(MyData.Rows(i).Item("hubica").ToString)), MyData.Rows(i).Item("hubicainf").ToString, MyData.Rows(i).Item("hnbed").ToString, MyData.Rows(i).Item("hreserva").ToString, MyData.Rows(i).Item("hfecha").ToString)
                        Dim cualrow As Integer = db1.RowCount - 1
                        ' hclean 1 shows the full bin icon, and every other value shows the empty
                        ' bin.
                        If estalimpieza = 1 Then
                            db1.Rows(cualrow).Cells(6).Value = My.Resources.bin

                        Else
                            db1.Rows(cualrow).Cells(6).Value = My.Resources.bin_empty

                        End If
                        ' Status 1 shows the busy icon, 2 the linked-house icon, 3 the repair
                        ' icon, and anything else the free icon.
                        If estaoc = 1 Then
                            db1.Rows(cualrow).Cells(0).Value = My.Resources.habbusy

                        ElseIf estaoc = 2 Then
                            db1.Rows(cualrow).Cells(0).Value = My.Resources.house_link

                        ElseIf estaoc = 3 Then
                            db1.Rows(cualrow).Cells(0).Value = My.Resources.habfix

                        Else
                            db1.Rows(cualrow).Cells(0).Value = My.Resources.habfree
                        End If
                        db1.Rows(db1.RowCount - 1).Height = 40
                    Next
                    lblinmuebles.Text = "Habitaciones Encontradas " & db1.RowCount
                End If
                CN_Close(CoN)

                Return True
            Catch ex As Exception
                lblinmuebles.Text = "¡Ha ocurrido un Error al listar las Habitaciones!"

                CN_Close(CoN)
                Return False
            End Try
        End If

    End Function

    ''' <summary>
    ''' CellClick, Click and KeyUp all copy the current row into slrow, so mouse and arrow-key moves
    ''' are both tracked.
    ''' </summary>
    Private Sub db1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(sender As System.Object, e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Acts on the last slrow recorded. After a reload, slrow is the first row until the user
    ''' selects another.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        Laccion1()
    End Sub

    Private Sub db1_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        ' Enter arrives here as a carriage return character.
        If e.KeyChar = vbCr Then
            If db1.Rows.Count = 0 Then Exit Sub
            Laccion1()
        End If
    End Sub

    Private Sub db1_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Opens the detail window for the row at slrow, based on the layout recorded in whoe.
    ''' </summary>
    Private Sub Laccion1()
        If db1.Rows.Count = 0 Then Exit Sub
        If whoe = 1 Then 'con Habitaciones
            ' In room mode, a column 11 value above 0 opens the reservation window with column 11.
            ' Otherwise the room window opens for column 2.
            If Val(db1.Item(11, slrow).Value) > 0 Then 'Abre la cuenta de reservación
                ' Checks for the form by name so only one reservation window is open at a time. If
                ' it is already open, a message is shown instead.
                If FormIsOpenYet("ReservasNew") Then
                    MsgBox("¡Ya esta abierto el Módulo de Reservas!", vbExclamation, "Modulo en Uso")
                Else
                    ' The reservation id from the room's Cuenta column is written into both labels
                    ' before Show.
                    ReservasNew.lblIdReservaMain.Text = Val(db1.Item(11, slrow).Value)
                    ReservasNew.lblCtaNroSelect.Text = Val(db1.Item(11, slrow).Value)
                    ReservasNew.MdiParent = Main
                    ReservasNew.Show()
                End If

            Else
                If FormIsOpenYet("Habitaciones") Then
                    MsgBox("¡Ya esta abierto el Módulo de Habitaciones!", vbExclamation, "Modulo en Uso")
                Else
                    ' Passes the room code from column 2 and the text of Main's lblfecaja to the
                    ' room form before it is shown.
                    Habitaciones.PreparaEntornoHab("lobby", 0, db1.Item(2, slrow).Value, Main.lblfecaja.Text)
                    Habitaciones.MdiParent = Main
                    Habitaciones.Show()
                End If
            End If

        Else
            If FormIsOpenYet("ReservasNew") Then
                MsgBox("¡Ya esta abierto el Módulo de Reservas!", vbExclamation, "Modulo en Uso")
            Else
                ' In reservation mode, column 2 holds prid.
                ReservasNew.lblIdReservaMain.Text = Val(db1.Item(2, slrow).Value)
                ReservasNew.MdiParent = Main
                ReservasNew.Show()
            End If
        End If
        ' Reloads right after the window is shown, or after the message appears. This resets the
        ' filter to 0 and slrow to the first row.
        ActualizarLobby()
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles tlupdate.Click
        ActualizarLobby()
    End Sub
    ''' <summary>
    ''' Resets lblseto to 0 and reloads the full list for the current mode.
    ''' </summary>
    Sub ActualizarLobby()
        If whoe = 0 Then
            lblseto.Text = 0
            IniciarLugares(Val(lblseto.Text))
        Else
            lblseto.Text = 0
            IniciarHabitaciones(0)
        End If
    End Sub

    ''' <summary>
    ''' Each filter button stores its number in lblseto and reloads. 1 lists incomplete
    ''' reservations.
    ''' </summary>
    Private Sub button2_Click(sender As System.Object, e As System.EventArgs) Handles tlReservIncompletas.Click
        lblseto.Text = 1
        IniciarLugares(Val(lblseto.Text))
    End Sub

    ''' <summary>
    ''' 3 lists active reservations.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles TlreservaHospedados.Click
        lblseto.Text = 3

        IniciarLugares(Val(lblseto.Text))
    End Sub

    ''' <summary>
    ''' 4 lists active reservations whose checkout has expired.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles tlResrvasporFianlizar.Click
        lblseto.Text = 4
        IniciarLugares(Val(lblseto.Text))
    End Sub

    ''' <summary>
    ''' 5 lists finished reservations.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles tlReservasFianlizadas.Click
        lblseto.Text = 5
        IniciarLugares(Val(lblseto.Text))


    End Sub

    ''' <summary>
    ''' Clicking tlupdate reloads the list once more after Load has already filled it.
    ''' </summary>
    Private Sub Lobby_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        tlupdate.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the reservation window without setting lblIdReservaMain.
    ''' </summary>
    Private Sub CuentaEstandarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CuentaEstandarToolStripMenuItem.Click
        If FormIsOpenYet("ReservasNew") Then
            MsgBox("¡Ya esta abierto el Módulo de Reservas!", vbExclamation, "Modulo en Uso")
        Else
            ReservasNew.Show()
            ReservasNew.MdiParent = Main
            ReservasNew.Show()
        End If
    End Sub

    Private Sub CuentaAnonimaRápidaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CuentaAnonimaRápidaToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Switches to reservation mode: lists all reservations and shows only the reservation filter
    ''' buttons.
    ''' </summary>
    Private Sub ReservacionesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReservacionesToolStripMenuItem.Click
        tlopcon.Text = "Reservaciones"

        lblseto.Text = 0

        IniciarLugares(Val(lblseto.Text))

        shoReserva(True)
        shoHabita(False)

    End Sub


    ''' <summary>
    ''' Switches to room mode: lists all rooms and shows only the room filter buttons.
    ''' </summary>
    Private Sub HabitacionesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HabitacionesToolStripMenuItem.Click
        tlopcon.Text = "Habitaciones"

        lblseto.Text = 0
        IniciarHabitaciones(Val(lblseto.Text))
        shoReserva(False)
        shoHabita(True)
    End Sub
    ''' <summary>
    ''' Shows or hides the two room filter buttons.
    ''' </summary>
    Sub shoHabita(truep)
        tlhabFree.Visible = truep
        TlhabBusy.Visible = truep



    End Sub
    ''' <summary>
    ''' Shows or hides the five reservation filter buttons.
    ''' </summary>
    Sub shoReserva(truep)

        tlReservIncompletas.Visible = truep
        tlReservasFianlizadas.Visible = truep
        tlResrvasporFianlizar.Visible = truep
        TlreservaHospedados.Visible = truep
        tlreserrocs.Visible = truep

    End Sub

    ''' <summary>
    ''' Filter 4 lists free rooms (hstatusbusy 0).
    ''' </summary>
    Private Sub tlhabFree_Click(sender As System.Object, e As System.EventArgs) Handles tlhabFree.Click
        lblseto.Text = 4

        IniciarHabitaciones(Val(lblseto.Text))
    End Sub

    ''' <summary>
    ''' Filter 1 lists occupied rooms.
    ''' </summary>
    Private Sub TlhabBusy_Click(sender As System.Object, e As System.EventArgs) Handles TlhabBusy.Click
        lblseto.Text = 1


        IniciarHabitaciones(Val(lblseto.Text))

    End Sub
    Dim seis6 As Integer = 0
    ''' <summary>
    ''' Filter 2 lists reservations in process (prstatus 2).
    ''' </summary>
    Private Sub tlreserrocs_Click(sender As System.Object, e As System.EventArgs) Handles tlreserrocs.Click
        lblseto.Text = 2
        IniciarLugares(Val(lblseto.Text))

    End Sub
End Class
