' Fills one grid, Db1, with hotel reports read from MySQL and lets the user export or print them.
' A menu handler writes the report title into lblReporteTit and, for most reports, a print layout
' number into lbltipeprint, then presses TlBuscar. TlBuscar matches the title and calls one Listar
' function with the text of date1 and date2. Each Listar function rebuilds the grid columns,
' connects through ConectaLe, fills MyData through the shared MyCommand and MyAdapter, turns codes
' into text through amor, closes CoN and writes the row count. Failures go to ReporteFallido, and
' Imprimirtodos later reads lbltipeprint to choose a column layout.
Imports MySql.Data.MySqlClient
Public Class RepHoteleria
    ''' <summary>
    ''' Lookup helper used by every report. Its ...STR methods turn the numeric codes stored in the
    ''' tables into the text shown in the grid. Each call here passes CInt(Val(...)) of the column
    ''' text, so an empty or non-numeric value reaches the lookup as 0.
    ''' </summary>
    Dim amor As New Funcioncitas_Htl

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub RepHoteleria_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        ' Routing the button through the menu item means both exits close the form through the
        ' same handler.
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' The four date menu items pass DefinirFechas codes 0 to 3 in menu order: today,
        ' yesterday, current month so far, previous month.
        DefinirFechas(0)
    End Sub
    ''' <summary>
    ''' Establecer Rango de fechas Automático por Select,y sin requerimiento de asignaciones Manuales
    ''' </summary>
    ''' ParaHOY=0;AYER=1;1erDiaDelMes=2;Diadelmesanterior=3
    Public Sub DefinirFechas(ByVal nfechas As Byte)
        ' Every case starts from the cash date text in Main.lblfecaja, not the system clock, so
        ' the ranges follow that label. Text that CDate cannot read throws out of this method,
        ' because there is no Try here.
        Dim Ldesde, Lhasta As Date
        Select Case nfechas
            Case 1 'HASTA AYER
                ' Stepping back one day and then converting through ToString and CDate keeps the
                ' value in the current culture's date text. Ldesde and Lhasta end up on the same
                ' single day.
                Ldesde = CDate(DateAdd(DateInterval.Day, -1, CDate(Main.lblfecaja.Text)).ToString)
                Lhasta = Ldesde
            Case 2 'Por mes actual
                ' The current-month range runs from the value Inicio_del_Mes returns up to the
                ' cash date itself.
                Ldesde = Inicio_del_Mes(Main.lblfecaja.Text)
                Dim hoy As Date = CDate(Main.lblfecaja.Text)
                ' DateSerial rebuilds the cash date at midnight, which drops any time of day the
                ' label carried, so date2 shows only the day.
                Lhasta = DateSerial(hoy.Year, hoy.Month, hoy.Day)
            Case 3
                ' DateAdd clamps to the last valid day. For example, one month back from the 31st
                ' lands on the 30th when the previous month has 30 days. The month used below is
                ' therefore always the previous one, even from a month's last day.
                Ldesde = CDate(DateAdd(DateInterval.Month, -1, CDate(Main.lblfecaja.Text)).ToString)
                Ldesde = Inicio_del_Mes(Ldesde)
                ' Fin_del_Mes receives the Ldesde already passed through Inicio_del_Mes, so both
                ' ends are derived from the same previous-month value.
                Lhasta = Fin_del_Mes(Ldesde)
            Case Else 'Hoy
                ' Case Else covers code 0 and any code above 3, giving a one-day range on the cash
                ' date.
                Ldesde = CDate(Main.lblfecaja.Text)
                Lhasta = CDate(Main.lblfecaja.Text)
        End Select

        ' Setting the pickers is the method's only output. The reports read date1.Text and
        ' date2.Text when TlBuscar runs, so a new range only takes effect on the next search.
        date1.Value = Ldesde
        date2.Value = Lhasta
    End Sub

    Private Sub AyerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyerToolStripMenuItem.Click
        DefinirFechas(1)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        DefinirFechas(2)
    End Sub

    Private Sub MesAnteriorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MesAnteriorToolStripMenuItem.Click
        DefinirFechas(3)
    End Sub

    Private Sub date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress
        ' Enter in the end date moves focus to ToolStrip5. This completes the keyboard chain that
        ' date1_KeyPress starts by sending Enter from the start date to date2.
        If e.KeyChar = Chr(13) Then
            ToolStrip5.Focus()

        End If
    End Sub
    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            date2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Listar Habitaciones de:Todas,Desocupadas,Ocupadas o Fuera de servicio
    ''' </summary>
    ''' <param name="leOrden">0=TODAS;1=Desocupadas;2=Ocupadas;3=FuerServicio</param>
    Private Function ListarHabitaciones(ByVal leOrden As Byte) As Boolean
        ' Print layout 0 is set here rather than in the room menu handlers, so any room report
        ' printed afterwards uses the room columns in Imprimirtodos.
        lbltipeprint.Text = CStr(0)
        ' Columns are rebuilt on every call because all reports share Db1 with different layouts.
        ' The column names are just the index numbers as text.
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Nro Habitación")
        Db1.Columns.Add(CStr(1), "Tipo")
        Db1.Columns.Add(CStr(2), "Categoría")
        Db1.Columns.Add(CStr(3), "Descripción")
        Db1.Columns.Add(CStr(4), "Ubicación")
        Db1.Columns.Add(CStr(5), "Status")
        Db1.Columns.Add(CStr(6), "Tarifa Tipo")
        Db1.Columns.Add(CStr(7), "ID Tarifa")
        Db1.Columns.Add(CStr(8), "Mantenimiento")
        ' Widths are set only for columns 0 to 7; Mantenimiento keeps the grid's default width.
        Db1.Columns(0).Width = 100
        Db1.Columns(1).Width = 120
        Db1.Columns(2).Width = 120
        Db1.Columns(3).Width = 150
        Db1.Columns(4).Width = 100
        Db1.Columns(5).Width = 100
        Db1.Columns(6).Width = 50
        Db1.Columns(7).Width = 100
        ' A failed connection returns False before the Try. The new headers stay in place, and
        ' Label28 and lblsumaReportes keep whatever the previous report wrote.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim LeWhere As String
            ' leOrden is not the stored code: 1 selects hstatusbusy 0, 2 selects 1, 3 selects 3
            ' and 4 selects 2. A 0 or any other value adds no filter, which lists every room.
            Select Case leOrden
                Case 1 'Desocupadas
                    LeWhere = " where hstatusbusy=0"
                Case 2 'Ocupadas
                    LeWhere = " where hstatusbusy=1"
                Case 3 'Fuera de Servicio
                    LeWhere = " where hstatusbusy=3"
                Case 4 'Reservas
                    LeWhere = " where hstatusbusy=2"
                Case Else 'Todas 
                    LeWhere = ""
            End Select

            ' The filter is one of the fixed strings above and uses no parameters, so this command
            ' needs none. Rooms come back sorted by category code.
            MyCommand.CommandText = "select * from habitas" & LeWhere & " order by hcat asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim pos As Integer
            Dim hay As Boolean = False
            Db1.Rows.Clear()
            ' hay stays False for an empty result, so the caller can tell an empty report from a
            ' filled one; the counter then shows 0.
            If MyData.Rows.Count > 0 Then
                For pos = 0 To MyData.Rows.Count - 1
                    ' Dim columnas(8) gives nine slots, indexes 0 to 8, one for each grid column.
                    ' A VB array bound is the upper index, not the length.
                    Dim columnas(8) As String
                    ' Every room shows the same fixed Tarifa Tipo text; the numeric plan id goes
                    ' in the next column.
                    Dim LechoTarifa As String = "Vinculado a Categoría Habitaciones"
                    columnas(0) = MyData.Rows(pos).Item("hcode").ToString
                    columnas(1) = amor.TiposHabitacionesSTR(CInt(Val(MyData.Rows(pos).Item("htipo").ToString)))
                    columnas(2) = amor.CategoriasHabitacionesSTR(CInt(Val(MyData.Rows(pos).Item("hcat").ToString)))
                    columnas(3) = MyData.Rows(pos).Item("hdes").ToString.ToUpper
                    columnas(4) = amor.UbicaHabSTR(CInt(Val(MyData.Rows(pos).Item("hubica").ToString)))
                    columnas(5) = amor.HabStatusSTR(CInt(Val(MyData.Rows(pos).Item("hstatusbusy").ToString)))
                    columnas(6) = LechoTarifa
                    ' Val and then CStr turn an empty or non-numeric hidplan into "0" rather than
                    ' throwing.
                    columnas(7) = CStr(Val(MyData.Rows(pos).Item("hidplan").ToString))
                    columnas(8) = amor.HabStatusCleanSTR(CInt(Val(MyData.Rows(pos).Item("hclean").ToString)))
                    Db1.Rows.Add(columnas)
                Next
                hay = True
            End If
            ' Closing CoN here on success, and in ReporteFallido on failure, means both paths
            ' release the connection before returning.
            CN_Close(CoN)
            Label28.Text = "Habitaciones Encontradas"
            ' This report adds no totals row, so Db1.RowCount here counts room rows only.
            lblsumaReportes.Text = CStr(Db1.RowCount)
            Return hay
        Catch ex As Exception
            Return ReporteFallido(ex, "Habitaciones Encontradas")
        End Try
    End Function
    ''' <summary>
    ''' Entradas y Salidas de Huéspedes Nuevos
    ''' </summary>
    ''' <param name="leOrden">1=Entradas;2=Salidas</param>
    Private Function ListarHuespedes(ByVal leOrden As Byte, ByVal fechaInicio As String, ByVal fechaFin As String) As Boolean
        ' Only the first four columns get explicit widths; the date and account columns use the
        ' default.
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Nombre/Name")
        Db1.Columns.Add(CStr(1), "Cédula/ID")
        Db1.Columns.Add(CStr(2), "Nro/ID")
        Db1.Columns.Add(CStr(3), "DateBirth")
        Db1.Columns.Add(CStr(4), "Gender")
        Db1.Columns.Add(CStr(5), "Habitción/Room")
        Db1.Columns.Add(CStr(6), "Ingreso/ChkIN")
        Db1.Columns.Add(CStr(7), "Salida/ChOut")
        Db1.Columns.Add(CStr(8), "Cuenta Nro./IdCount")
        Db1.Columns(0).Width = 150
        Db1.Columns(1).Width = 100
        Db1.Columns(2).Width = 80
        Db1.Columns(3).Width = 80
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim fecha1, fecha2 As String
            Dim LeWhere, LaOrden As String
            ' FechaFormatedYMD converts the picker text before it becomes the lower bound of the
            ' BETWEEN.
            fecha1 = FechaFormatedYMD(fechaInicio).ToString
            ' The last day is taken whole, as the stays' dates carry their hour.
            fecha2 = FechaFormatedYMD(fechaFin) & " 23:59:59"
            ' MyCommand is shared by every report in this form. Clearing its parameters before
            ' adding and again after Fill keeps @fecha1 and @fecha2 from travelling with the next
            ' command.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fecha1)
            MyCommand.Parameters.AddWithValue("@fecha2", fecha2)
            LaOrden = "hnombre"
            ' leOrden 1 filters on check-in time and 2 on check-out time, each ordered by name and
            ' then by that date. Any other value lists every hostinhab row ordered by name.
            Select Case leOrden
                Case 1 '"Entradas"
                    LeWhere = " WHERE hfecharegistro BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "hnombre asc,hfecharegistro asc"
                Case 2 '"Salidas"
                    LeWhere = " WHERE hfechasalida BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "hnombre asc,hfechasalida asc"
                Case Else 'hoy por hoy no hay mas opciones
                    LeWhere = ""
            End Select
            ' Only these nine fields are fetched. hage is handled as a date: it goes to
            ' FechaFormatedCustomFromYMD here and to CDate in the other guest reports.
            MyCommand.CommandText = "SELECT hnombre,hidentifica, hidhuesped,hage,hgenero,hnrohab,hfecharegistro,hfechasalida,hidcta FROM hostinhab" & LeWhere & " ORDER BY " & LaOrden
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim pos As Integer
            Dim hay As Boolean = False
            Db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For pos = 0 To MyData.Rows.Count - 1
                    Dim columnas(8) As String
                    ' A NULL date comes back as empty text, so CDate throws and the Catch ends the
                    ' whole report with False, clearing the grid and the counter and showing the
                    ' error.
                    Dim FechaInDate As Date = CDate(MyData.Rows(pos).Item("hfecharegistro").ToString)
                    Dim FechaOutDate As Date = CDate(MyData.Rows(pos).Item("hfechasalida").ToString)
                    columnas(0) = MyData.Rows(pos).Item("hnombre").ToString
                    columnas(1) = MyData.Rows(pos).Item("hidentifica").ToString
                    ' Numeric ids pass through Val, so an empty id shows as "0" instead of
                    ' failing.
                    columnas(2) = CStr(Val(MyData.Rows(pos).Item("hidhuesped").ToString))
                    columnas(3) = FechaFormatedCustomFromYMD(MyData.Rows(pos).Item("hage").ToString.ToUpper)
                    ' The gender code becomes text through amor.TipoGeneroSTR; the Registrados
                    ' report uses the same lookup.
                    columnas(4) = amor.TipoGeneroSTR(CInt(Val(MyData.Rows(pos).Item("hgenero").ToString)))
                    columnas(5) = MyData.Rows(pos).Item("hnrohab").ToString
                    ' Arrival and departure show date and time here, while the other guest reports
                    ' show only the day.
                    columnas(6) = FechaInDate.ToString("dd/MM/yyyy HH:mm:ss")
                    columnas(7) = FechaOutDate.ToString("dd/MM/yyyy HH:mm:ss")
                    columnas(8) = CStr(Val(MyData.Rows(pos).Item("hidcta").ToString))
                    Db1.Rows.Add(columnas)
                Next
                hay = True
            End If
            CN_Close(CoN)
            Label28.Text = "Huéspedes Encontrados"
            lblsumaReportes.Text = CStr(Db1.RowCount)
            Return hay
        Catch ex As Exception
            Return ReporteFallido(ex, "Huéspedes Encontrados")
        End Try
    End Function
    ''' <summary>
    ''' Muestra Todos los huéspedes Nuevos registrados en un periodo
    ''' </summary>
    ''' <param name="leOrden">0=TODOS Registro;1=Entradas</param>
    Private Function ListarHuespedesRegistrados(ByVal leOrden As Byte, ByVal fechaInicio As String, ByVal fechaFin As String) As Boolean
        ' Thirteen columns, so the row array below is declared with bound 12.
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Fecha Ingreso")
        Db1.Columns.Add(CStr(1), "Nombre Huésped")
        Db1.Columns.Add(CStr(2), "Tipo ID")
        Db1.Columns.Add(CStr(3), "Procedencia")
        Db1.Columns.Add(CStr(4), "Destino")
        Db1.Columns.Add(CStr(5), "Nacionalidad")
        Db1.Columns.Add(CStr(6), "Estado Civil")
        Db1.Columns.Add(CStr(7), "F. Nacimiento")
        Db1.Columns.Add(CStr(8), "Edad")
        Db1.Columns.Add(CStr(9), "Profesión")
        Db1.Columns.Add(CStr(10), "Tipo Visa")
        Db1.Columns.Add(CStr(11), "Genero")
        Db1.Columns.Add(CStr(12), "Fecha Salida")
        Db1.Columns(1).Width = 150
        Db1.Columns(3).Width = 150
        Db1.Columns(4).Width = 150
        Db1.Columns(2).Width = 80
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim fecha1, fecha2 As String
            Dim LeWhere, LaOrden As String
            fecha1 = FechaFormatedYMD(fechaInicio).ToString
            fecha2 = FechaFormatedYMD(fechaFin) & " 23:59:59"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fecha1)
            MyCommand.Parameters.AddWithValue("@fecha2", fecha2)
            LaOrden = "hnombre"
            ' Both cases filter on check-in date within the range and differ only in the second
            ' sort key: check-out for 1, check-in for anything else. TlBuscar passes 0.
            Select Case leOrden
                Case 1 '"Entradas"
                    LeWhere = " WHERE hfecharegistro BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "hnombre asc,hfechasalida asc"
                Case Else '"Todos"
                    LeWhere = " WHERE hfecharegistro BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "hnombre asc,hfecharegistro asc"
            End Select

            ' SELECT * brings every hostinhab column, because the loop reads fields beyond those
            ' of ListarHuespedes, such as origin, destination, visa type and marital status.
            MyCommand.CommandText = "SELECT * FROM hostinhab" & LeWhere & " ORDER BY " & LaOrden
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim pos As Integer
            Dim hay As Boolean = False
            Db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For pos = 0 To MyData.Rows.Count - 1
                    Dim columnas(12) As String
                    Dim FechaInDate As Date = CDate(MyData.Rows(pos).Item("hfecharegistro").ToString)
                    Dim FechaOutDate As Date = CDate(MyData.Rows(pos).Item("hfechasalida").ToString)
                    ' Only the day of arrival is shown; the time part is dropped by the format.
                    Dim FechaIn As String = FechaInDate.ToString("dd/MM/yyyy")
                    columnas(0) = FechaIn
                    columnas(1) = MyData.Rows(pos).Item("hnombre").ToString
                    columnas(2) = amor.TiposIdentificaSTR(CInt(Val(MyData.Rows(pos).Item("htipoident").ToString)))
                    'Solo si tiene dato
                    Dim Perifrase As String
                    ' With country, state and city all empty, the text is ",," and is replaced by
                    ' the fallback message. If only the country is filled, say X, the result stays
                    ' "X,," with its trailing commas, because only the fully empty form is tested.
                    Perifrase = MyData.Rows(pos).Item("hcountryprocede").ToString & "," & MyData.Rows(pos).Item("hstateprocede").ToString & "," & MyData.Rows(pos).Item("hcityprocede").ToString
                    If Perifrase = "" Or Perifrase = ",," Then Perifrase = "No se determinpo la procedencia"
                    columnas(3) = Perifrase
                    columnas(4) = MyData.Rows(pos).Item("hdestino").ToString
                    ' Only this exact country text is shortened to the nationality word; any other
                    ' value is shown as stored.
                    columnas(5) = MyData.Rows(pos).Item("hnacionalidad").ToString.Replace("República Bolivariana de Venezuela", "VENEZOLANA")
                    columnas(6) = amor.EstadoCivilSTR(CInt(Val(MyData.Rows(pos).Item("hecivil").ToString)))
                    columnas(7) = FechaFormatedCustomFromYMD(MyData.Rows(pos).Item("hage").ToString.ToUpper)
                    ' Age is counted at check-in (FechaInDate), not today, so a stay keeps the age
                    ' the guest had on arrival. A hage that CDate cannot read ends the whole
                    ' report through the Catch.
                    columnas(8) = CStr(ObtieneEdad(CDate(MyData.Rows(pos).Item("hage").ToString), FechaInDate))
                    columnas(9) = MyData.Rows(pos).Item("hprofesion").ToString
                    columnas(10) = amor.TipodeVisaSTR(CInt(Val(MyData.Rows(pos).Item("htipovisa").ToString)))
                    columnas(11) = amor.TipoGeneroSTR(CInt(Val(MyData.Rows(pos).Item("hgenero").ToString)))
                    columnas(12) = FechaOutDate.ToString("dd/MM/yyyy")
                    Db1.Rows.Add(columnas)
                Next
                hay = True
            End If
            CN_Close(CoN)
            Label28.Text = "Huéspedes Encontrados"
            lblsumaReportes.Text = CStr(Db1.RowCount)
            Return hay
        Catch ex As Exception
            Return ReporteFallido(ex, "Huéspedes Encontrados")
        End Try
    End Function
    ''' <summary>
    ''' Lista las Salidas a Partir de una fecha dada,incluso para controlar que ya se hizo el Chequeo Out sin liquidar,y cuales siguen ocupadas.
    ''' </summary>
    Private Function ListarHuespedesSalidasPendientes(ByVal leOrden As Byte, ByVal fechaInicio As String, ByVal fechaFin As String) As Boolean
        ' Lists accounts from cuentavinc paired with their titular guest from hostinhab, one grid
        ' row per joined record. A bold totals row for people, adults and children is appended at
        ' the end.
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Hab Nro.")
        Db1.Columns.Add(CStr(1), "Nombre Titular")
        Db1.Columns.Add(CStr(2), "Edad")
        Db1.Columns.Add(CStr(3), "Tipo Plan")
        Db1.Columns.Add(CStr(4), "F. Entrada")
        Db1.Columns.Add(CStr(5), "F. Salida")
        Db1.Columns.Add(CStr(6), "Cuenta Nro.")
        Db1.Columns.Add(CStr(7), "T.PAX")
        Db1.Columns.Add(CStr(8), "Adultos")
        Db1.Columns.Add(CStr(9), "Niños")
        Db1.Columns.Add(CStr(10), "Tarifa Plan")

        Db1.Columns(1).Width = 150
        Db1.Columns(3).Width = 150
        Db1.Columns(4).Width = 150
        Db1.Columns(2).Width = 80
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim fecha1, fecha2 As String
            Dim LeWhere, LaOrden As String
            fecha1 = FechaFormatedYMD(fechaInicio).ToString
            fecha2 = FechaFormatedYMD(fechaFin) & " 23:59:59"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fecha1)
            MyCommand.Parameters.AddWithValue("@fecha2", fecha2)
            LaOrden = "hnombre"
            Select Case leOrden
                Case 1 'FechaSalida
                    LeWhere = " WHERE c.cdatestart BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "c.cdatestart asc"
                Case Else 'hoy por hoy no hay mas opciones
                    LeWhere = " WHERE c.cdatestart BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "c.cdatestart asc"
            End Select

            ' The join on cctaid = hidcta pairs each account with the guest rows carrying that
            ' account id. Only accounts starting in the range, with a room number (ctnrohab not
            ' empty) and a guest at hstatus 1 come back. An account with two matching guest rows
            ' appears twice.
            MyCommand.CommandText = "SELECT c.ckids,c.cadultos,c.cplan,c.cdatestart,c.cdatefinish,c.cctaid,c.ctnrohab,h.hnombre,h.hage " & vbCrLf & "FROM cuentavinc c INNER JOIN hostinhab h ON c.cctaid=h.hidcta WHERE c.cdatestart BETWEEN @fecha1 AND @fecha2 and c.ctnrohab<>'' AND h.hstatus=1 ORDER BY " & LaOrden
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim pos As Integer
            Dim hay As Boolean = False
            Db1.Rows.Clear()
            'Totalizando...
            Dim tNhuespedes As Integer = 0
            Dim tNAdultos As Integer = 0
            Dim tNMenores As Integer = 0
            Dim tNPersonas As Integer = 0
            If MyData.Rows.Count > 0 Then
                For pos = 0 To MyData.Rows.Count - 1
                    Dim columnas(10) As String
                    Dim FechaInDate As Date = CDate(MyData.Rows(pos).Item("cdatestart").ToString)
                    Dim FechaOutDate As Date = CDate(MyData.Rows(pos).Item("cdatefinish").ToString)

                    columnas(0) = MyData.Rows(pos).Item("ctnrohab").ToString
                    Dim NombreTit As String = MyData.Rows(pos).Item("hnombre").ToString
                    columnas(1) = NombreTit
                    Dim FNacTit As Date = CDate(MyData.Rows(pos).Item("hage").ToString)
                    ' The titular's age is taken at the account's start date, the same way the
                    ' Registrados report does it.
                    columnas(2) = CStr(ObtieneEdad(FNacTit, FechaInDate))
                    ' The plan is shown as a label plus its numeric id; an empty cplan shows as
                    ' "ID PLAN 0".
                    columnas(3) = "ID PLAN " & CStr(Val(MyData.Rows(pos).Item("cplan").ToString))
                    columnas(4) = FechaInDate.ToString("dd/MM/yyyy")
                    columnas(5) = FechaOutDate.ToString("dd/MM/yyyy")
                    columnas(6) = CStr(Val(MyData.Rows(pos).Item("cctaid").ToString))
                    Dim Tadultos, Tmenores As Integer
                    Tadultos = CInt(Val(MyData.Rows(pos).Item("cadultos").ToString))
                    Tmenores = CInt(Val(MyData.Rows(pos).Item("ckids").ToString))
                    ' T.PAX is adults plus children: for example, 2 adults and 1 child give 3.
                    columnas(7) = CStr(Tadultos + Tmenores)
                    columnas(8) = CStr(Tadultos)
                    columnas(9) = CStr(Tmenores)
                    Dim LaTarifa As Double = 0
                    columnas(10) = My_Formati(LaTarifa, decTot, 1)
                    Db1.Rows.Add(columnas)
                    tNhuespedes = tNhuespedes + 1
                    tNAdultos = tNAdultos + Tadultos
                    tNMenores = tNMenores + Tmenores
                    tNPersonas = tNPersonas + (Tmenores + Tadultos)
                    hay = True
                Next
            End If
            CN_Close(CoN)
            Label28.Text = "Habitaciones y Cuentas Encontradas"
            ' The counter is written before the totals row is added, so it shows data rows only.
            ' For example, three accounts give 3 here while the grid ends with four rows.
            lblsumaReportes.Text = CStr(Db1.RowCount)
            ' Worked totals: accounts with 2+1, 1+0 and 2+2 adults and children give T.PAX 8,
            ' Adultos 5 and Niños 3. Column 1 then reads "3 Habitaciones ".
            If hay Then
                Dim columnas(10) As String
                columnas(0) = ""
                columnas(1) = CStr(Db1.RowCount) & " Habitaciones "
                columnas(2) = ""
                columnas(3) = ""
                columnas(4) = ""
                columnas(5) = ""
                columnas(6) = ""
                columnas(7) = CStr(tNPersonas)
                columnas(8) = CStr(tNAdultos)
                columnas(9) = CStr(tNMenores)
                columnas(10) = ""
                Db1.Rows.Add(columnas)
                ' The Db1(column, row) indexer takes the column index first. Only the summary
                ' label and its three total cells get the bold font, and the label is also greyed.
                Db1(1, Db1.RowCount - 1).Style.ForeColor = Color.Gray
                Db1(1, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(7, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(8, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(9, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
            End If
            Return hay
        Catch ex As Exception
            Return ReporteFallido(ex, "Habitaciones y Cuentas Encontradas")
        End Try
    End Function
    ''' <summary>
    ''' Lists accounts due to leave in the range: end date (cdatefinish) between the bounds, a room
    ''' assigned and the guest at hstatus 1. Both leOrden branches build the same filter, so the
    ''' argument does not change the rows. A bold totals row is appended as in the occupancy report.
    ''' </summary>
    Private Function ListarHuespedesPorSalir(ByVal leOrden As Byte, ByVal fechaInicio As String, ByVal fechaFin As String) As Boolean
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Nombre Titular")
        Db1.Columns.Add(CStr(1), "Edad")
        Db1.Columns.Add(CStr(2), "Cuenta Nro.")
        Db1.Columns.Add(CStr(3), "F. Entrada")
        Db1.Columns.Add(CStr(4), "F. Salida")
        Db1.Columns.Add(CStr(5), "Hab Nro.")
        Db1.Columns.Add(CStr(6), "Tipo Hab.")
        Db1.Columns.Add(CStr(7), "T.PAX")
        Db1.Columns.Add(CStr(8), "Adultos")
        Db1.Columns.Add(CStr(9), "Niños")

        Db1.Columns(0).Width = 150
        Db1.Columns(6).Width = 150

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim fecha1, fecha2 As String
            Dim LeWhere, LaOrden As String
            ' Efectos feeds both the title label and the summary text, giving "Salidas Pendientes"
            ' and, for example, "4 Salidas".
            Dim Efectos As String = "Salidas"
            fecha1 = FechaFormatedYMD(fechaInicio).ToString
            fecha2 = FechaFormatedYMD(fechaFin) & " 23:59:59"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fecha1)
            MyCommand.Parameters.AddWithValue("@fecha2", fecha2)
            LaOrden = "hnombre"
            Select Case leOrden
                Case 1 '"Salidas" PENDIENTES, y pendientes por liquidar "AUN ESTAN OCUPADAS"
                    LeWhere = " WHERE c.cdatefinish BETWEEN @fecha1 AND @fecha2 and c.ctnrohab<>'' AND h.hstatus=1"
                    LaOrden = "c.cdatefinish asc"
                Case Else
                    LeWhere = " WHERE c.cdatefinish BETWEEN @fecha1 AND @fecha2 and c.ctnrohab<>'' AND h.hstatus=1"
                    LaOrden = "c.cdatefinish asc"
            End Select

            ' This query appends LeWhere, so the Select Case above decides the rows. ctipo and
            ' ccate are fetched so the room type can be shown.
            MyCommand.CommandText = "SELECT c.ckids,c.cadultos,c.ctipo,c.ccate,c.cdatestart,c.cdatefinish,c.cctaid,c.ctnrohab,h.hnombre,h.hage " & vbCrLf & "FROM cuentavinc c INNER JOIN hostinhab h ON c.cctaid=h.hidcta" & LeWhere & " ORDER BY " & LaOrden
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim pos As Integer
            Dim hay As Boolean = False
            Db1.Rows.Clear()
            'Totalizando...
            Dim tNhuespedes As Integer = 0
            Dim tNAdultos As Integer = 0
            Dim tNMenores As Integer = 0
            Dim tNPersonas As Integer = 0
            If MyData.Rows.Count > 0 Then
                For pos = 0 To MyData.Rows.Count - 1
                    Dim columnas(9) As String
                    Dim FechaInDate As Date = CDate(MyData.Rows(pos).Item("cdatestart").ToString)
                    Dim FechaOutDate As Date = CDate(MyData.Rows(pos).Item("cdatefinish").ToString)
                    Dim NombreTit As String = MyData.Rows(pos).Item("hnombre").ToString
                    columnas(0) = NombreTit
                    Dim FnacTit As Date = CDate(MyData.Rows(pos).Item("hage").ToString)
                    columnas(1) = CStr(ObtieneEdad(FnacTit, FechaInDate))
                    columnas(2) = CStr(Val(MyData.Rows(pos).Item("cctaid").ToString))
                    columnas(3) = FechaInDate.ToString("dd/MM/yyyy")
                    columnas(4) = FechaOutDate.ToString("dd/MM/yyyy")
                    columnas(5) = MyData.Rows(pos).Item("ctnrohab").ToString
                    'CLAVES PARA VER LA CATEGORÌA Y TIPO DE HABITACIÒN
                    Dim sTipoHab, sCateHbb As Integer
                    ' Room type and category arrive as codes and are joined as "type-category"
                    ' text, each through its own amor lookup.
                    sTipoHab = CInt(Val(MyData.Rows(pos).Item("ctipo").ToString))
                    sCateHbb = CInt(Val(MyData.Rows(pos).Item("ccate").ToString))
                    columnas(6) = amor.TiposHabitacionesSTR(sTipoHab) & "-" & amor.CategoriasHabitacionesSTR(sCateHbb)

                    Dim Tadultos, Tmenores As Integer
                    Tadultos = CInt(Val(MyData.Rows(pos).Item("cadultos").ToString))
                    Tmenores = CInt(Val(MyData.Rows(pos).Item("ckids").ToString))
                    ' People per account are computed the same way as in the occupancy report and
                    ' summed into the totals row after the loop.
                    columnas(7) = CStr(Tadultos + Tmenores)
                    columnas(8) = CStr(Tadultos)
                    columnas(9) = CStr(Tmenores)
                    Dim LaTarifa As Double = 0
                    Db1.Rows.Add(columnas)
                    tNhuespedes = tNhuespedes + 1
                    tNAdultos = tNAdultos + Tadultos
                    tNMenores = tNMenores + Tmenores
                    tNPersonas = tNPersonas + (Tmenores + Tadultos)
                    hay = True
                Next
            End If
            CN_Close(CoN)
            Label28.Text = Efectos & " Pendientes"
            lblsumaReportes.Text = CStr(Db1.RowCount)
            If hay Then
                Dim columnas(9) As String
                columnas(0) = ""
                ' Db1.RowCount is read before the summary row is added, so the number equals the
                ' data rows.
                columnas(1) = CStr(Db1.RowCount) & " " & Efectos
                columnas(2) = ""
                columnas(3) = ""
                columnas(4) = ""
                columnas(5) = ""
                columnas(6) = ""
                columnas(7) = CStr(tNPersonas)
                columnas(8) = CStr(tNAdultos)
                columnas(9) = CStr(tNMenores)
                Db1.Rows.Add(columnas)
                Db1(1, Db1.RowCount - 1).Style.ForeColor = Color.Gray
                Db1(1, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(7, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(8, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(9, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
            End If
            Return hay
        Catch ex As Exception
            Return ReporteFallido(ex, "Salidas Pendientes")
        End Try
    End Function
    ''' <summary>
    ''' With leOrden 1 this lists pending departures exactly as ListarHuespedesPorSalir does. With
    ''' any other value, which is what TlBuscar passes, it lists accounts starting in the range that
    ''' have no room number yet (ctnrohab empty) and whose guest has hstatus 1.
    ''' </summary>
    Private Function ListarHuespedesPorLlegar(ByVal leOrden As Byte, ByVal fechaInicio As String, ByVal fechaFin As String) As Boolean
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Nombre Titular")
        Db1.Columns.Add(CStr(1), "Edad")
        Db1.Columns.Add(CStr(2), "Cuenta Nro.")
        Db1.Columns.Add(CStr(3), "F. Entrada")
        Db1.Columns.Add(CStr(4), "F. Salida")
        Db1.Columns.Add(CStr(5), "Hab Nro.")
        Db1.Columns.Add(CStr(6), "Tipo Hab.")
        Db1.Columns.Add(CStr(7), "T.PAX")
        Db1.Columns.Add(CStr(8), "Adultos")
        Db1.Columns.Add(CStr(9), "Niños")

        Db1.Columns(0).Width = 150
        Db1.Columns(6).Width = 150
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim fecha1, fecha2 As String
            Dim LeWhere, LaOrden As String
            ' Each branch below overwrites this empty value, so the title and summary always name
            ' either Salidas or Entradas.
            Dim Efectos As String = ""
            fecha1 = FechaFormatedYMD(fechaInicio).ToString
            fecha2 = FechaFormatedYMD(fechaFin) & " 23:59:59"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fecha1)
            MyCommand.Parameters.AddWithValue("@fecha2", fecha2)
            LaOrden = "hnombre"
            Select Case leOrden
                Case 1 '"Salidas" PENDIENTES, y pendientes por liquidar "AUN ESTAN OCUPADAS"
                    LeWhere = " WHERE c.cdatefinish BETWEEN @fecha1 AND @fecha2 and c.ctnrohab<>'' AND h.hstatus=1"
                    LaOrden = "c.cdatefinish asc"
                    Efectos = "Salidas" 'Aqui lo cambio para apovechar la funcion pero con orden pasado por salidas
                Case Else 'PENDIENTES POR ENTRAR,O NO HAY NADA MAS QUE OFRECER
                    ' The empty room number is what separates arrivals still to come from accounts
                    ' already lodged, which the other account reports select with ctnrohab<>''.
                    LeWhere = " WHERE c.cdatestart BETWEEN @fecha1 AND @fecha2 and c.ctnrohab='' AND h.hstatus=1"
                    LaOrden = "c.cdatestart asc"
                    Efectos = "Entradas"
            End Select

            MyCommand.CommandText = "SELECT c.ckids,c.cadultos,c.ctipo,c.ccate,c.cdatestart,c.cdatefinish,c.cctaid,c.ctnrohab,h.hnombre,h.hage " & vbCrLf & "FROM cuentavinc c INNER JOIN hostinhab h ON c.cctaid=h.hidcta" & LeWhere & " ORDER BY " & LaOrden
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim pos As Integer
            Dim hay As Boolean = False
            Db1.Rows.Clear()
            'Totalizando...
            Dim tNhuespedes As Integer = 0
            Dim tNAdultos As Integer = 0
            Dim tNMenores As Integer = 0
            Dim tNPersonas As Integer = 0
            If MyData.Rows.Count > 0 Then
                For pos = 0 To MyData.Rows.Count - 1
                    Dim columnas(9) As String
                    Dim FechaInDate As Date = CDate(MyData.Rows(pos).Item("cdatestart").ToString)
                    Dim FechaOutDate As Date = CDate(MyData.Rows(pos).Item("cdatefinish").ToString)
                    Dim NombreTit As String = MyData.Rows(pos).Item("hnombre").ToString
                    columnas(0) = NombreTit
                    Dim FnacTit As Date = CDate(MyData.Rows(pos).Item("hage").ToString)
                    columnas(1) = CStr(ObtieneEdad(FnacTit, FechaInDate))
                    columnas(2) = CStr(Val(MyData.Rows(pos).Item("cctaid").ToString))
                    columnas(3) = FechaInDate.ToString("dd/MM/yyyy")
                    columnas(4) = FechaOutDate.ToString("dd/MM/yyyy")
                    columnas(5) = MyData.Rows(pos).Item("ctnrohab").ToString
                    'CLAVES PARA VER LA CATEGORÌA Y TIPO DE HABITACIÒN
                    Dim sTipoHab, sCateHbb As Integer
                    sTipoHab = CInt(Val(MyData.Rows(pos).Item("ctipo").ToString))
                    sCateHbb = CInt(Val(MyData.Rows(pos).Item("ccate").ToString))
                    columnas(6) = amor.TiposHabitacionesSTR(sTipoHab) & "-" & amor.CategoriasHabitacionesSTR(sCateHbb)

                    Dim Tadultos, Tmenores As Integer
                    Tadultos = CInt(Val(MyData.Rows(pos).Item("cadultos").ToString))
                    Tmenores = CInt(Val(MyData.Rows(pos).Item("ckids").ToString))
                    columnas(7) = CStr(Tadultos + Tmenores)
                    columnas(8) = CStr(Tadultos)
                    columnas(9) = CStr(Tmenores)
                    Dim LaTarifa As Double = 0
                    Db1.Rows.Add(columnas)
                    tNhuespedes = tNhuespedes + 1
                    tNAdultos = tNAdultos + Tadultos
                    tNMenores = tNMenores + Tmenores
                    tNPersonas = tNPersonas + (Tmenores + Tadultos)
                    hay = True
                Next
            End If
            CN_Close(CoN)
            ' Label28 reads "Entradas Pendientes" or "Salidas Pendientes", depending on the branch
            ' taken.
            Label28.Text = Efectos & " Pendientes"
            lblsumaReportes.Text = CStr(Db1.RowCount)
            If hay Then
                Dim columnas(9) As String
                columnas(0) = ""
                columnas(1) = CStr(Db1.RowCount) & " " & Efectos
                columnas(2) = ""
                columnas(3) = ""
                columnas(4) = ""
                columnas(5) = ""
                columnas(6) = ""
                columnas(7) = CStr(tNPersonas)
                columnas(8) = CStr(tNAdultos)
                columnas(9) = CStr(tNMenores)
                Db1.Rows.Add(columnas)
                Db1(1, Db1.RowCount - 1).Style.ForeColor = Color.Gray
                Db1(1, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(7, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(8, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(9, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
            End If
            Return hay
        Catch ex As Exception
            ' Efectos is declared inside the Try block and is not in scope here, so the title is
            ' rebuilt from leOrden with the same rule as the Select Case.
            Return ReporteFallido(ex, If(leOrden = 1, "Salidas", "Entradas") & " Pendientes")
        End Try
    End Function
    ''' <summary>
    ''' Declared Friend, unlike the other lists, so code elsewhere in the project can fill this grid
    ''' with reservations.
    ''' </summary>
    Friend Function ListarReservas(ByVal leOrden As Byte, ByVal fechaInicio As String, ByVal fechaFin As String) As Boolean
        Db1.Columns.Clear()

        Db1.Columns.Add(CStr(0), "Fecha")
        Db1.Columns.Add(CStr(1), "Nro Reserva")
        Db1.Columns.Add(CStr(2), "F.Ingreso")
        Db1.Columns.Add(CStr(3), "F.Salida")
        Db1.Columns.Add(CStr(4), "Estadía")
        Db1.Columns.Add(CStr(5), "T. Noches")
        Db1.Columns.Add(CStr(6), "T. Hab.")
        Db1.Columns.Add(CStr(7), "T. PAX")
        Db1.Columns.Add(CStr(8), "Adultos")
        Db1.Columns.Add(CStr(9), "Niños")
        Db1.Columns.Add(CStr(10), "Extra")
        Db1.Columns.Add(CStr(11), "Titular Reserva")
        Db1.Columns.Add(CStr(12), "T. Reserva")
        Db1.Columns.Add(CStr(13), "Moneda")

        Db1.Columns(0).Width = 70
        ' The reservation total is right-aligned so amounts line up.
        Db1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Rows are cleared before connecting, so a failed connection leaves an empty grid while
        ' Label28 and the counter keep their previous text.
        Db1.Rows.Clear()
        ' Exit Function returns the Boolean default False, matching the Return False of the other
        ' reports.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim fecha1, fecha2 As String
            Dim LeWhere, LaOrden As String
            fecha1 = FechaFormatedYMD(fechaInicio).ToString
            fecha2 = FechaFormatedYMD(fechaFin) & " 23:59:59"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fecha1)
            MyCommand.Parameters.AddWithValue("@fecha2", fecha2)
            LaOrden = "hnombre"
            ' leOrden is not the stored status: 1 selects prstatus 4, 2 selects 5, and 0 or
            ' anything else selects 2.
            Select Case leOrden
                Case 1 '"Reservas Finalizadas"
                    LeWhere = " WHERE prdatersv BETWEEN @fecha1 AND @fecha2 and prstatus=4"
                    LaOrden = "prdatersv asc"
                Case 2 '"Reservas Historicas"
                    LeWhere = " WHERE prdatersv BETWEEN @fecha1 AND @fecha2 and prstatus=5"
                    LaOrden = "prdatersv asc"
                Case Else '"Reservas en Proceso" 
                    LeWhere = " WHERE prdatersv BETWEEN @fecha1 AND @fecha2 and prstatus=2"
                    LaOrden = "prdatersv asc"
            End Select

            ' Reservations come back newest first by reservation date.
            MyCommand.CommandText = "select * from prereserv" & LeWhere & " order by prdatersv desc"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Db1.Rows.Clear()
            Dim Hay As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim pos As Integer
                For pos = 0 To MyData.Rows.Count - 1
                    Dim columnas(13) As String
                    Dim fechares, FechaIns, FechaOuts As Date
                    Dim fechaResf, FechaInsf, FechaOutsf As String
                    ' All three dates must parse. The reservation date is shown as a day only,
                    ' while check-in and check-out keep their time.
                    fechares = CDate(MyData.Rows(pos).Item("prdatersv").ToString)
                    FechaIns = CDate(MyData.Rows(pos).Item("prchin").ToString)
                    FechaOuts = CDate(MyData.Rows(pos).Item("prchout").ToString)
                    fechaResf = fechares.ToString("dd/MM/yyyy")
                    FechaInsf = FechaIns.ToString("dd/MM/yyyy HH:mm:ss")
                    FechaOutsf = FechaOuts.ToString("dd/MM/yyyy HH:mm:ss")
                    columnas(0) = fechaResf
                    columnas(1) = CStr(Val(MyData.Rows(pos).Item("prid").ToString))
                    columnas(2) = FechaInsf
                    columnas(3) = FechaOutsf
                    ' The printerno code becomes the stay text through amor.EstadiasSTR.
                    columnas(4) = amor.EstadiasSTR(CInt(Val(MyData.Rows(pos).Item("printerno").ToString)))
                    columnas(5) = CStr(Val(MyData.Rows(pos).Item("prnoches").ToString))
                    columnas(6) = CStr(Val(MyData.Rows(pos).Item("prnrohabita").ToString))
                    Dim Tadultos, Tmenores As Integer
                    Tadultos = CInt(Val(MyData.Rows(pos).Item("pradultos").ToString))
                    Tmenores = CInt(Val(MyData.Rows(pos).Item("prkids").ToString))
                    columnas(7) = CStr(Tadultos + Tmenores)
                    columnas(8) = CStr(Tadultos)
                    columnas(9) = CStr(Tmenores)
                    columnas(10) = MyData.Rows(pos).Item("prextras").ToString
                    columnas(11) = MyData.Rows(pos).Item("prname").ToString
                    ' CDbl, unlike the Val used elsewhere, throws on an empty or non-numeric
                    ' prtotal, which ends the whole report through ReporteFallido instead of
                    ' showing 0. The amount is formatted with decTot decimals.
                    columnas(12) = My_Formati(CDbl(MyData.Rows(pos).Item("prtotal").ToString), decTot, 1)
                    ' The currency code in prmon1 is turned into its name through DevMonedaSTR.
                    columnas(13) = DevMonedaSTR(CInt(Val(MyData.Rows(pos).Item("prmon1").ToString)))
                    Db1.Rows.Add(columnas)
                Next
                Hay = True
            End If
            CN_Close(CoN)
            Label28.Text = "Reservas Encontradas"
            lblsumaReportes.Text = CStr(Db1.RowCount)
            Return Hay
        Catch ex As Exception
            Return ReporteFallido(ex, "Reservas Encontradas")
        End Try
    End Function
    ''' <summary>
    ''' Builds the occupancy list with the same query, columns and totals row as
    ''' ListarHuespedesSalidasPendientes. It returns accounts starting in the range with a room
    ''' assigned and a guest at hstatus 1. TlBuscar calls it with 0.
    ''' </summary>
    Private Function ListarHuespedesOcupacion(ByVal leOrden As Byte, ByVal fechaInicio As String, ByVal fechaFin As String) As Boolean
        Db1.Columns.Clear()
        Db1.Columns.Add(CStr(0), "Hab Nro.")
        Db1.Columns.Add(CStr(1), "Nombre Titular")
        Db1.Columns.Add(CStr(2), "Edad")
        Db1.Columns.Add(CStr(3), "Tipo Plan")
        Db1.Columns.Add(CStr(4), "F. Entrada")
        Db1.Columns.Add(CStr(5), "F. Salida")
        Db1.Columns.Add(CStr(6), "Cuenta Nro.")
        Db1.Columns.Add(CStr(7), "T.PAX")
        Db1.Columns.Add(CStr(8), "Adultos")
        Db1.Columns.Add(CStr(9), "Niños")
        Db1.Columns.Add(CStr(10), "Tarifa Plan")
        Db1.Columns(1).Width = 150
        Db1.Columns(3).Width = 150
        Db1.Columns(4).Width = 150
        Db1.Columns(2).Width = 80
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim fecha1, fecha2 As String
            Dim LeWhere, LaOrden As String
            fecha1 = FechaFormatedYMD(fechaInicio).ToString
            fecha2 = FechaFormatedYMD(fechaFin) & " 23:59:59"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@fecha1", fecha1)
            MyCommand.Parameters.AddWithValue("@fecha2", fecha2)
            LaOrden = "hnombre"
            Select Case leOrden
                Case 1 '"Reserva"
                    LeWhere = " WHERE c.cdatestart BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "c.cdatestart asc"
                Case Else
                    LeWhere = " WHERE c.cdatestart BETWEEN @fecha1 AND @fecha2"
                    LaOrden = "c.cdatestart asc"
            End Select

            MyCommand.CommandText = "SELECT c.ckids,c.cadultos,c.cplan,c.cdatestart,c.cdatefinish,c.cctaid,c.ctnrohab,h.hnombre,h.hage " & vbCrLf & "FROM cuentavinc c INNER JOIN hostinhab h ON c.cctaid=h.hidcta WHERE c.cdatestart BETWEEN @fecha1 AND @fecha2 and c.ctnrohab<>'' AND h.hstatus=1 ORDER BY " & LaOrden
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim pos As Integer
            Dim hay As Boolean = False
            Db1.Rows.Clear()
            'Totalizando...
            Dim tNhuespedes As Integer = 0
            Dim tNAdultos As Integer = 0
            Dim tNMenores As Integer = 0
            Dim tNPersonas As Integer = 0
            If MyData.Rows.Count > 0 Then
                For pos = 0 To MyData.Rows.Count - 1
                    Dim columnas(10) As String
                    Dim FechaInDate As Date = CDate(MyData.Rows(pos).Item("cdatestart").ToString)
                    Dim FechaOutDate As Date = CDate(MyData.Rows(pos).Item("cdatefinish").ToString)

                    columnas(0) = MyData.Rows(pos).Item("ctnrohab").ToString
                    Dim NombreTit As String = MyData.Rows(pos).Item("hnombre").ToString
                    columnas(1) = NombreTit
                    Dim FNacTit As Date = CDate(MyData.Rows(pos).Item("hage").ToString)
                    ' As in the other account reports, age is measured at the account start, so
                    ' the same guest can show different ages on different stays.
                    columnas(2) = CStr(ObtieneEdad(FNacTit, FechaInDate))
                    columnas(3) = "ID PLAN " & CStr(Val(MyData.Rows(pos).Item("cplan").ToString))
                    columnas(4) = FechaInDate.ToString("dd/MM/yyyy")
                    columnas(5) = FechaOutDate.ToString("dd/MM/yyyy")
                    columnas(6) = CStr(Val(MyData.Rows(pos).Item("cctaid").ToString))
                    Dim Tadultos, Tmenores As Integer
                    Tadultos = CInt(Val(MyData.Rows(pos).Item("cadultos").ToString))
                    Tmenores = CInt(Val(MyData.Rows(pos).Item("ckids").ToString))
                    columnas(7) = CStr(Tadultos + Tmenores)
                    columnas(8) = CStr(Tadultos)
                    columnas(9) = CStr(Tmenores)
                    Dim LaTarifa As Double = 0
                    columnas(10) = My_Formati(LaTarifa, decTot, 1)
                    Db1.Rows.Add(columnas)
                    tNhuespedes = tNhuespedes + 1
                    tNAdultos = tNAdultos + Tadultos
                    tNMenores = tNMenores + Tmenores
                    tNPersonas = tNPersonas + (Tmenores + Tadultos)
                    hay = True
                Next
            End If
            CN_Close(CoN)
            Label28.Text = "Habitaciones y Cuentas Encontradas"
            lblsumaReportes.Text = CStr(Db1.RowCount)
            ' The totals row is added only when at least one account was found, so an empty report
            ' stays empty.
            If hay Then
                Dim columnas(10) As String
                columnas(0) = ""
                columnas(1) = CStr(Db1.RowCount) & " Habitaciones "
                columnas(2) = ""
                columnas(3) = ""
                columnas(4) = ""
                columnas(5) = ""
                columnas(6) = ""
                columnas(7) = CStr(tNPersonas)
                columnas(8) = CStr(tNAdultos)
                columnas(9) = CStr(tNMenores)
                columnas(10) = ""
                Db1.Rows.Add(columnas)
                Db1(1, Db1.RowCount - 1).Style.ForeColor = Color.Gray
                Db1(1, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(7, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(8, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Db1(9, Db1.RowCount - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
            End If
            Return hay
        Catch ex As Exception
            Return ReporteFallido(ex, "Habitaciones y Cuentas Encontradas")
        End Try
    End Function

    ''' <summary>
    ''' A failed report leaves no partial rows or stale counter behind and tells the user why.
    ''' </summary>
    Private Function ReporteFallido(ByVal ex As Exception, ByVal titulo As String) As Boolean
        ' Closing CoN first covers failures raised after the connection opened, such as a CDate on
        ' a bad date in the middle of the loop. The grid keeps its columns but loses any rows
        ' already added.
        CN_Close(CoN)
        Db1.Rows.Clear()
        Label28.Text = titulo
        lblsumaReportes.Text = CStr(Db1.RowCount)
        MsgBox("Imposible generar el reporte: " & ex.Message, MsgBoxStyle.Exclamation, "Reporte")
        ' Every Listar Catch returns this value, so a failed report and an empty one both give
        ' False to the caller.
        Return False
    End Function

    Private Sub TlBuscar_Click(sender As Object, e As EventArgs) Handles TlBuscar.Click
        ' The label text is the only record of which report was chosen, so "Sin Selección" means
        ' nothing has been picked yet.
        If lblReporteTit.Text = "Sin Selección" Then
            MsgBox("Debe seleccionar un Reporte", vbExclamation, "Selección de Reporte sin datos")
            Exit Sub
        End If

        ' Titles are matched as exact text, accents included. Renaming a title in a menu handler
        ' without changing it here leaves that report filling nothing.
        Select Case lblReporteTit.Text
            Case "Todas las Habitaciones"
                ListarHabitaciones(0)
            Case "Habitaciones Desocupadas"
                ListarHabitaciones(1)
            Case "Habitaciones Ocupadas"
                ListarHabitaciones(2)
            Case "Habitaciones Fuera de Servicio"
                ListarHabitaciones(3)
            Case "Entrada de Huéspedes"
                ' The pickers' Text, not Value, is passed, so the dates travel as displayed text
                ' and are converted inside each Listar function.
                ListarHuespedes(1, Me.date1.Text, Me.date2.Text)
            Case "Salida de Huéspedes"
                ListarHuespedes(2, Me.date1.Text, Me.date2.Text)
            Case "Huéspedes Registrados"
                ListarHuespedesRegistrados(0, Me.date1.Text, Me.date2.Text)
            Case "Reporte de Ocupación"
                ListarHuespedesOcupacion(0, Me.date1.Text, Me.date2.Text)
            Case "Huéspedes Pendiente por Llegar"
                ListarHuespedesPorLlegar(0, Me.date1.Text, Me.date2.Text)
            Case "Huéspedes Pendiente por Salir"
                ListarHuespedesPorSalir(0, Me.date1.Text, Me.date2.Text)
            Case "Reservas en Proceso"
                ListarReservas(0, Me.date1.Text, Me.date2.Text)
            Case "Reservas Finalizadas"
                ListarReservas(1, Me.date1.Text, Me.date2.Text)
            Case "Reservas Históricas"
                ListarReservas(2, Me.date1.Text, Me.date2.Text)
        End Select
    End Sub


    ''' <summary>
    ''' The room menu items set only the title; ListarHabitaciones itself sets print layout 0 when
    ''' TlBuscar runs it.
    ''' </summary>
    Private Sub OcupadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OcupadasToolStripMenuItem.Click
        lblReporteTit.Text = "Habitaciones Ocupadas"
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub DesocupadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesocupadasToolStripMenuItem.Click
        lblReporteTit.Text = "Habitaciones Desocupadas"
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub FueraDeServicioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FueraDeServicioToolStripMenuItem.Click
        lblReporteTit.Text = "Habitaciones Fuera de Servicio"
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub TodasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodasToolStripMenuItem.Click
        lblReporteTit.Text = "Todas las Habitaciones"
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub RepHoteleria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tag is empty unless PreparaEntorno ran before the form loaded; then the dates it placed
        ' in the pickers are kept instead of being reset to the cash date. An unset Tag (Nothing)
        ' compares equal to "" in this comparison, so a form opened normally starts on today.
        If Me.Tag = "" Then
            DefinirFechas(0)
        End If
        ' Printing starts in direct-printer mode. The Impresora and VistaPrevia handlers keep
        ' exactly one of the two items checked.
        ImpresoraToolStripMenuItem.Checked = True
    End Sub
    Friend Sub PreparaEntorno(ByVal LRefecha1 As Date, ByVal LRefecha2 As Date, ByVal Nreporte As Byte)
        ' Any non-empty Tag works, because RepHoteleria_Load only tests for "". This must run
        ' before the form is shown, or Load resets the dates.
        Me.Tag = "FromRepHIstoricos"
        date1.Value = LRefecha1
        date2.Value = LRefecha2

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        ' An empty grid has nothing to export, so the dialog is not even opened.
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim osvdialog As New SaveFileDialog
        osvdialog.Title = "Exportar " & lblReporteTit.Text
        osvdialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If osvdialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The separator is a tab whichever file type the user picks in the filter.
                Dim CaracterDeseparator As String = vbTab
                ' The footer passed to ExportarReporteS is the result label and the count on a new
                ' line, the same text shown under the grid.
                If ExportarReporteS(Db1, lblReporteTit.Text, osvdialog.FileName, vbCrLf & Label28.Text & " " & lblsumaReportes.Text, CaracterDeseparator, False) Then

                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If


        Catch ex As Exception

        End Try
        Exit Sub
    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        ' impNorm is True for the printer and False when VistaPrevia is the checked option.
        Dim impNorm As Boolean = True
        If Me.ImpresoraToolStripMenuItem.Checked = False Then impNorm = False
        ' Val of lbltipeprint picks the layout; text that Val cannot read gives 0, the room
        ' layout.
        Imprimirtodos(Val(lbltipeprint.Text), impNorm)
    End Sub

    ''' <summary>
    ''' Each case describes one report's print layout. aListCol names the grid columns to print and
    ''' anchosL their widths in the same order, while cabecWith, LogicAlign and RowTotales get one
    ''' entry per printed column. cabecWith_P is anchosL shifted one place right behind a leading 0,
    ''' dropping the last width, so a width change must be made in both arrays. An il with no case
    ''' prints nothing.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal il As Short, ByVal iNorma As Boolean)
        'Salida de impresion
        Dim aListCol(), anchosL(), cabecWith(), cabecWith_P() As Integer 'asi defino la cantidad de columnas a imprimir
        Dim LogicAlign() As String
        Dim RowTotales() As Integer
        Dim isaverow As Boolean = False
        Dim opPrinted As New OpcionPrint
        Select Case il
            Case 0 'Habitaciones
                ' Eight of the nine room columns are printed; column 8, Mantenimiento, is left
                ' out.
                aListCol = {0, 1, 2, 3, 4, 5, 6, 7}
                anchosL = {70, 120, 120, 140, 100, 70, 40, 60}
                cabecWith_P = {0, 70, 120, 120, 140, 100, 70, 40} 'para impresoras ðpuntual
                ReDim cabecWith(7)
                LogicAlign = {"", "", "", "", "", "", "", ""}
                ReDim RowTotales(7)
                opPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblReporteTit.Text, "Del " & date1.Text & " Al " & date2.Text, 7, 8, False, aListCol, anchosL, cabecWith_P, cabecWith, LogicAlign, RowTotales, 0, False)

            Case 1 'Entrada y Salida de Huéspedes
                ' All nine columns of the Entradas and Salidas report are printed.
                aListCol = {0, 1, 2, 3, 4, 5, 6, 7, 8}
                anchosL = {150, 80, 50, 50, 50, 80, 120, 120, 80}
                cabecWith_P = {0, 150, 80, 50, 50, 50, 80, 120, 120} 'para impresoras ðpuntual
                ReDim cabecWith(8)
                LogicAlign = {"", "", "", "", "", "", "", "", ""}
                ReDim RowTotales(8)
                opPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblReporteTit.Text, "Del " & date1.Text & " Al " & date2.Text, 7, 8, False, aListCol, anchosL, cabecWith_P, cabecWith, LogicAlign, RowTotales, 0, False)
            Case 2 'Huéspedes Registrados
                ' Column 4, Destino, is skipped, so twelve of the thirteen Registrados columns are
                ' printed.
                aListCol = {0, 1, 2, 3, 5, 6, 7, 8, 9, 10, 11, 12}
                anchosL = {70, 170, 50, 250, 90, 70, 70, 45, 70, 70, 70, 70}
                cabecWith_P = {0, 70, 170, 50, 250, 90, 70, 70, 45, 70, 70, 70} 'para impresoras ðpuntual
                ReDim cabecWith(11)
                LogicAlign = {"", "", "", "", "", "", "", "", "", "", "", ""}
                ReDim RowTotales(11)
                opPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblReporteTit.Text, "Del " & date1.Text & " Al " & date2.Text, 7, 7, True, aListCol, anchosL, cabecWith_P, cabecWith, LogicAlign, RowTotales, 0, True)
            Case 3 'Huéspedes Pendiente por Llegar
                aListCol = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                anchosL = {80, 150, 50, 60, 100, 100, 60, 50, 50, 50}
                cabecWith_P = {0, 80, 150, 50, 60, 100, 100, 60, 50, 50} 'para impresoras ðpuntual
                ReDim cabecWith(9)
                LogicAlign = {"", "", "", "", "", "", "", "", "", ""}
                ReDim RowTotales(9)
                opPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblReporteTit.Text, "Del " & date1.Text & " Al " & date2.Text, 7, 7, True, aListCol, anchosL, cabecWith_P, cabecWith, LogicAlign, RowTotales, 0, True)
            Case 4 'Reporte de Ocupación
                ' Ten columns, 0 to 9, are printed; for the occupancy grid this leaves out column
                ' 10, Tarifa Plan.
                aListCol = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                anchosL = {80, 150, 50, 60, 100, 100, 60, 50, 50, 50}
                cabecWith_P = {0, 80, 150, 50, 60, 100, 100, 60, 50, 50} 'para impresoras ðpuntual
                ReDim cabecWith(9)
                LogicAlign = {"", "", "", "", "", "", "", "", "", ""}
                ReDim RowTotales(9)
                opPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblReporteTit.Text, "Del " & date1.Text & " Al " & date2.Text, 7, 8, False, aListCol, anchosL, cabecWith_P, cabecWith, LogicAlign, RowTotales, 0, False)

            Case 5 'Reservas
                ' Column 4, Estadía, is skipped, so thirteen of the fourteen reservation columns
                ' are printed.
                aListCol = {0, 1, 2, 3, 5, 6, 7, 8, 9, 10, 11, 12, 13}
                anchosL = {70, 170, 50, 250, 90, 70, 70, 45, 70, 70, 70, 70, 70}
                cabecWith_P = {0, 70, 170, 50, 250, 90, 70, 70, 45, 70, 70, 70, 70} 'para impresoras ðpuntual
                ReDim cabecWith(12)
                LogicAlign = {"", "", "", "", "", "", "", "", "", "", "", "", ""}
                ReDim RowTotales(12)
                opPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblReporteTit.Text, "Del " & date1.Text & " Al " & date2.Text, 7, 7, True, aListCol, anchosL, cabecWith_P, cabecWith, LogicAlign, RowTotales, 0, True)
            Case 6 'Huéspedes Pendiente por Salir
                ' The same ten columns and widths as cases 3 and 4, matching the ten-column grid
                ' of the pending-departures report.
                aListCol = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                anchosL = {80, 150, 50, 60, 100, 100, 60, 50, 50, 50}
                cabecWith_P = {0, 80, 150, 50, 60, 100, 100, 60, 50, 50} 'para impresoras ðpuntual
                ReDim cabecWith(9)
                LogicAlign = {"", "", "", "", "", "", "", "", "", ""}
                ReDim RowTotales(9)
                opPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, lblReporteTit.Text, "Del " & date1.Text & " Al " & date2.Text, 7, 8, False, aListCol, anchosL, cabecWith_P, cabecWith, LogicAlign, RowTotales, 0, False)

        End Select

    End Sub

    Private Sub ImpresoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripMenuItem.Click
        ' Clicking either item flips both, so after every click exactly one of printer or preview
        ' is checked.
        If ImpresoraToolStripMenuItem.Checked Then
            VistaPreviaToolStripMenuItem.Checked = True
            ImpresoraToolStripMenuItem.Checked = False
        Else
            VistaPreviaToolStripMenuItem.Checked = False
            ImpresoraToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub VistaPreviaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaPreviaToolStripMenuItem.Click
        If VistaPreviaToolStripMenuItem.Checked Then
            VistaPreviaToolStripMenuItem.Checked = False
            ImpresoraToolStripMenuItem.Checked = True
        Else
            VistaPreviaToolStripMenuItem.Checked = True
            ImpresoraToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub EntradaDeHuespedesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EntradaDeHuespedesToolStripMenuItem.Click
        lblReporteTit.Text = "Entrada de Huéspedes"
        lbltipeprint.Text = CStr(1)

    End Sub

    Private Sub SalidaDeHuéspedesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalidaDeHuéspedesToolStripMenuItem.Click
        lblReporteTit.Text = "Salida de Huéspedes"
        ' Entradas and Salidas share layout 1 because ListarHuespedes builds the same columns for
        ' both.
        lbltipeprint.Text = CStr(1)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub HuespedesRegistradosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HuespedesRegistradosToolStripMenuItem.Click
        lblReporteTit.Text = "Huéspedes Registrados"
        lbltipeprint.Text = CStr(2)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub ReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportToolStripMenuItem.Click
        lblReporteTit.Text = "Huéspedes Pendiente por Llegar"
        ' Layout 3 matches the ten-column grid that ListarHuespedesPorLlegar builds.
        lbltipeprint.Text = CStr(3)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub ReporteDeSalidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeSalidasToolStripMenuItem.Click
        lblReporteTit.Text = "Huéspedes Pendiente por Salir"
        ' Layout 6 uses the same ten columns and widths as layout 3, matching
        ' ListarHuespedesPorSalir.
        lbltipeprint.Text = CStr(6)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub ReservasEnProcesoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReservasEnProcesoToolStripMenuItem.Click
        lblReporteTit.Text = "Reservas en Proceso"
        ' All three reservation reports share layout 5, since ListarReservas builds one column set
        ' for every status.
        lbltipeprint.Text = CStr(5)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub ReservasFinalizadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReservasFinalizadasToolStripMenuItem.Click
        lblReporteTit.Text = "Reservas Finalizadas"
        lbltipeprint.Text = CStr(5)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub ReservasHistóricasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReservasHistóricasToolStripMenuItem.Click
        lblReporteTit.Text = "Reservas Históricas"
        lbltipeprint.Text = CStr(5)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub ReporteDeOcupaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeOcupaciónToolStripMenuItem.Click
        lblReporteTit.Text = "Reporte de Ocupación"
        ' Layout 4 prints the first ten of the occupancy grid's eleven columns.
        lbltipeprint.Text = CStr(4)
        Me.TlBuscar.PerformClick()
    End Sub

    Private Sub GráficaDeReservasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GráficaDeReservasToolStripMenuItem.Click
        lblReporteTit.Text = "Gráfica de Reservas"
        lbltipeprint.Text = CStr(7)
        Me.TlBuscar.PerformClick()
    End Sub
End Class
