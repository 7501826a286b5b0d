Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form

#Region "Barra principal y listado"
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Showhelp1("reservaciones", "")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Prints the reservation shown (ImprimeReservaciones), choosing the printer first.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If tlsave.Enabled Then Exit Sub
        If Val(lblidreserva.Text) = 0 Then Exit Sub
        Page1 = 1
        Try
            Dim Dc As New Printing.PrintDocument()
            Dim PrDiag As New PrintDialog()
            PrDiag.UseEXDialog = True
            PrDiag.Document = Dc
            If PrDiag.ShowDialog() = DialogResult.OK Then
                AddHandler Dc.PrintPage, AddressOf ImprimeReservaciones
                Dc.PrintController = New Printing.StandardPrintController()
                Dc.Print()
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al imprimir", MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub

    ''' <summary>
    ''' Exports the listed reservations to a tab-separated file.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim svf As New SaveFileDialog
        svf.Title = "Exportar Informe "
        svf.Filter = "Archivo de Excel (*.csv) |*.csv|" & " Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If svf.ShowDialog() = DialogResult.OK Then
                If ModMain.ExportarReporteS(db1, "Listado de Reservaciones", svf.FileName, "", vbTab, True) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Reservación"
    Private Sub tlnew_Click(sender As Object, e As EventArgs) Handles tlnew.Click
        If tlsave.Enabled Then Exit Sub
        NuevaReservacion()
    End Sub

    ''' <summary>
    ''' Opens a new reservation for editing on its first step, as tlcancel undoes it; a
    ''' reservation is a night stay, so it starts with the hotel's check-in and check-out hours.
    ''' </summary>
    Private Sub NuevaReservacion()
        Toacc = 0
        Mi_carga(False)
        TimeProcess(Amor.EstadiasSTR(1))
        LlenarReservasHabit(0)
        LlenarServicios(0)
        LocalHabitaclear()
        Ctrls_block(False)
        CustomerLock(False)
        HuespedLock(False)
        Habita_block(True)
        TlLooks(False)
        Lockconsultas(True)
        tlnew.Enabled = False
        tledit.Enabled = False
        tlkill.Enabled = False
        tlaumentarsaldo.Enabled = False
        tldisminuyesaldo.Enabled = False
        tladdservicio.Enabled = False
        tlnuevaconsulta.Enabled = False
        tlprimeraconsulta.Enabled = False
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tabmainr.SelectTab(2)
        tab2.SelectTab(0)
        CalcularStausReserva()
        date1.Focus()
    End Sub

    ''' <summary>
    ''' Picks the room among those of the type and category found available for the stay.
    ''' </summary>
    Private Sub btnhabita_Click(sender As Object, e As EventArgs) Handles btnhabita.Click
        If FormIsOpenYet("Habitaciones") Then Habitaciones.Close()
        If Label42.Text = "0 Encontradas" Then MsgBox("¡No hay " & cmbtipo.Text & " Encontrada con disponibilidad!", MsgBoxStyle.Exclamation, "No hay disponibilidad") : Exit Sub
        Habitaciones.PreparaEntornoHab("reserva", 1, date1.Value, date2.Value)
        Habitaciones.ShowDialog()
        MostrarPictureHabitacion()
        CalcPlanxprecio()
        btnplan.Focus()
    End Sub

    ''' <summary>
    ''' Picks the price plan of the room's category.
    ''' </summary>
    Private Sub btnplan_Click(sender As Object, e As EventArgs) Handles btnplan.Click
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
        If FormIsOpenYet("Planes") Then Planes.Close()
        Planes.cmbaplicplan.Tag = cmbnrocamas.Text
        Planes.lblllamada.Text = "reserva"
        Planes.ShowDialog()
        CalcPlanxprecio()
    End Sub

    ''' <summary>
    ''' Takes the price plan bfind for the room to include (from the room pickers): description,
    ''' currency, tax and night price. False when there is no such plan; its fields are cleared.
    ''' </summary>
    Friend Function DefinirPlanenBase(ByVal bfind As Integer) As Boolean
        Dim t As DataTable = ConsultaParam("select pidplan,pdes,pmoneydif,piva,paplica,pt1 from planes where pidplan=@p", "@p", bfind)
        If t.Rows.Count = 0 Then
            lblidplan.Text = 0
            lblplanf.Text = ""
            lblmoneoriginal1.Text = Mone.ToString
            lbliva.Text = 0
            lblotrplan.Text = ""
            txtELreserva.Text = 0
            Return False
        End If
        lblidplan.Text = Val(t.Rows(0)("pidplan").ToString)
        lblplanf.Text = t.Rows(0)("pdes").ToString
        lblmoneoriginal1.Text = DevMonedaSTR(Val(t.Rows(0)("pmoneydif").ToString))
        lbliva.Text = Val(t.Rows(0)("piva").ToString)
        lblotrplan.Text = CategoriasHabitacionesSTR(Val(t.Rows(0)("paplica").ToString))
        txtELreserva.Text = My_Formati(Reemplazardecimales(t.Rows(0)("pt1").ToString), decTot, 1)
        Return True
    End Function
#End Region

#Region "Consulta de disponibilidad"
    ''' <summary>
    ''' Starts a new availability query from today, for one room and one adult.
    ''' </summary>
    Private Sub tlnuevaconsulta_Click(sender As Object, e As EventArgs) Handles tlnuevaconsulta.Click
        If tlsave.Enabled Then Exit Sub
        Lockconsultas(False)
        date1cn.Value = CDate(Main.lblfecaja.Text)
        date2cn.Value = date1cn.Value
        nhabitacn.Value = Math.Max(1, nhabitacn.Minimum)
        nhuespedadulto.Value = Math.Max(1, nhuespedadulto.Minimum)
        nhuespedkids.Value = nhuespedkids.Minimum
        dbx.Rows.Clear()
        lblway.Text = ""
        tabmainr.SelectTab(0)
        calcularstausconsulta()
        date1cn.Focus()
    End Sub

    ''' <summary>
    ''' Returns to the query last made, with its values, to go on from it.
    ''' </summary>
    Private Sub tlprimeraconsulta_Click(sender As Object, e As EventArgs) Handles tlprimeraconsulta.Click
        If tlsave.Enabled Then Exit Sub
        Lockconsultas(False)
        tabmainr.SelectTab(0)
        calcularstausconsulta()
        date1cn.Focus()
    End Sub

    ''' <summary>
    ''' Lists the rooms free for the query's dates, per type and category: rooms in service with
    ''' no lock on those days, less the reservations of that type and category on them.
    ''' </summary>
    Private Sub tlcheck_Click(sender As Object, e As EventArgs) Handles tlcheck.Click
        calcularstausconsulta()
        If Val(lblnochescn.Text) <= 0 Then
            MsgBox("¡Es necesario definir las fechas de CheckIN y Check-OUT!", MsgBoxStyle.Exclamation, "Reservaciones")
            date1cn.Focus()
            Exit Sub
        End If
        ' The hotel's check-in and check-out hours, as TimeProcess reads them ("HHmmss|HHmmss").
        Dim hin As String = "13:00:00", hout As String = "11:00:00"
        If stimeinoutel.ToString <> "" Then
            Dim horas() As String = Split(stimeinoutel.ToString & "|", "|")
            hin = Strings.Left(horas(0), 2) & ":" & Mid(horas(0), 3, 2) & ":" & Mid(horas(0), 5, 2)
            hout = Strings.Left(horas(1), 2) & ":" & Mid(horas(1), 3, 2) & ":" & Mid(horas(1), 5, 2)
        End If
        dbx.Columns.Clear()
        dbx.Columns.Add("0", "")
        dbx.Columns(0).Width = Math.Max(100, dbx.Width - 100)
        dbx.Rows.Clear()
        Dim total As Integer = 0
        For tipo As Integer = 1 To 5
            For cat As Integer = 1 To 12
                Dim libres As Integer = ObtieneNroHabitdisponible(tipo, cat, CStr(date1cn.Value.Date), CStr(date2cn.Value.Date), hin, hout)
                If libres > 0 Then libres -= ObtieneReservasFecha(CStr(date1cn.Value), CStr(date2cn.Value), tipo, cat)
                If libres > 0 Then
                    total += libres
                    dbx.Rows.Add(libres & " " & TiposHabitacionesSTR(tipo) & " " & CategoriasHabitacionesSTR(cat) & " Disponibles")
                End If
            Next
            Refresh()
        Next
        If total = 0 Then
            lblway.Text = "No hay Habitaciones Disponibles"
            tloksi.Enabled = False
        ElseIf total < Val(lblhabitacionescn.Text) Then
            lblway.Text = total & " Habitaciones Disponibles, menos de las requeridas"
            tloksi.Enabled = False
        Else
            lblway.Text = total & " Habitaciones Disponibles Encontradas"
        End If
    End Sub

    ''' <summary>
    ''' Takes the query as a new reservation: its dates, rooms and guests.
    ''' </summary>
    Private Sub tloksi_Click(sender As Object, e As EventArgs) Handles tloksi.Click
        If tlsave.Enabled Then Exit Sub
        NuevaReservacion()
        date1.Value = date1cn.Value
        date2.Value = date2cn.Value
        nhabitaciones.Value = Math.Min(Math.Max(nhabitacn.Value, nhabitaciones.Minimum), nhabitaciones.Maximum)
        nadultos.Value = Math.Min(Math.Max(nhuespedadulto.Value, nadultos.Minimum), nadultos.Maximum)
        nkids.Value = Math.Min(Math.Max(nhuespedkids.Value, nkids.Minimum), nkids.Maximum)
        CalcularStausReserva()
        date1.Focus()
    End Sub

    ''' <summary>
    ''' Enter walks the query's fields: arrival, departure, rooms, adults, children.
    ''' </summary>
    Private Sub Consulta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1cn.KeyPress, date2cn.KeyPress, nhabitacn.KeyPress, nhuespedadulto.KeyPress, nhuespedkids.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        If sender Is date1cn Then
            date2cn.Focus()
        ElseIf sender Is date2cn Then
            nhabitacn.Focus()
        ElseIf sender Is nhabitacn Then
            nhuespedadulto.Focus()
        ElseIf sender Is nhuespedadulto Then
            nhuespedkids.Focus()
        Else
            ToolStrip5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each change of the query recomputes its nights, guests, rooms and check.
    ''' </summary>
    Private Sub Consulta_ValueChanged(sender As Object, e As EventArgs) Handles date1cn.ValueChanged, date2cn.ValueChanged, nhabitacn.ValueChanged, nhuespedadulto.ValueChanged, nhuespedkids.ValueChanged
        calcularstausconsulta()
    End Sub
#End Region

End Class
