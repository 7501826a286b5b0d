''' <summary>
''' Parking control ("Cobro de Estacionamiento"), table parking: a vehicle's entry is recorded by
''' its plate; at its exit the time is charged at the hourly rate (each hour begun counts whole,
''' one hour at least) and the charge is recorded with the user. The rate is a setting of this
''' station, kept in estacionamiento.tarifa beside the local settings. The day's charges can be
''' printed.
''' </summary>
Public Class ParkMdlFrm
    ''' <summary>
    ''' RutaLocal is this station's own folder, so each station keeps its own hourly rate; the file
    ''' holds one plain number, written by ntarifa_ValueChanged in invariant culture so that Val can
    ''' read it back here.
    ''' </summary>
    Private ReadOnly Property ArchivoTarifa As String
        Get
            Return RutaLocal.ToString & "estacionamiento.tarifa"
        End Get
    End Property

    Private Sub ParkMdlFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped first so that no further tick calls Listar while the form is being
        ' disposed.
        Timer1.Enabled = False
        Me.Dispose()
    End Sub

    Private Sub ParkMdlFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.BackColor = MyColorDordaBex
        Try
            If My.Computer.FileSystem.FileExists(ArchivoTarifa) Then
                ' Val reads only the leading number and takes the dot as the decimal separator, so
                ' "2.5" gives 2.5 and unreadable text gives 0.
                Dim v As Double = Val(My.Computer.FileSystem.ReadAllText(ArchivoTarifa).Trim)
                ' The saved rate is clamped between 0 and the control's Maximum before it is
                ' assigned; a negative value loads as 0. The control is not focused at this point,
                ' so ntarifa_ValueChanged does not write the file back.
                ntarifa.Value = CDec(Math.Min(Math.Max(v, 0), CDbl(ntarifa.Maximum)))
            End If
        Catch ex As Exception
        End Try
        db1.Columns.Clear()
        ' Column 0 holds pkid, and btncobrar_Click reads the vehicle's id from it; column 4 holds
        ' the amount and is right-aligned below.
        For Each titulo As String In New String() {"Nro.", "Placa", "Entrada", "Tiempo", "A cobrar " & Mone.ToString}
            db1.Columns.Add(titulo, titulo)
        Next
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Listar()
        ' The list is refreshed on every tick after this, so the time and amount of each vehicle
        ' inside keep growing while the window is open.
        Timer1.Enabled = True
        txtplaca.Focus()
    End Sub

    ''' <summary>
    ''' Hours charged for a stay: each hour begun counts whole, one hour at least.
    ''' </summary>
    Private Function HorasACobrar(ByVal entrada As Date, ByVal salida As Date) As Integer
        ' Minutes are counted from entry to exit, with 0 as the floor if the clock runs backwards.
        ' For example, 61 minutes gives Ceiling(61/60) = 2 hours, 60 minutes gives 1 hour, and 0
        ' minutes still gives 1 hour.
        Dim minutos As Long = Math.Max(0, DateDiff(DateInterval.Minute, entrada, salida))
        Return CInt(Math.Max(1, Math.Ceiling(minutos / 60.0)))
    End Function

    ''' <summary>
    ''' The vehicles inside, with their time so far and what they would pay now, and the day's
    ''' total charged.
    ''' </summary>
    Private Sub Listar()
        db1.Rows.Clear()
        Dim ahora As Date = Now
        Dim t As DataTable = ConsultaParam("SELECT pkid,pkplaca,pkentrada FROM parking WHERE pkestado=0 ORDER BY pkentrada")
        For Each r As DataRow In t.Rows
            ' A row whose entry time does not read as a date is left out of the list, so it cannot
            ' be chosen for charging here.
            If Not IsDate(r("pkentrada").ToString) Then Continue For
            Dim entra As Date = CDate(r("pkentrada").ToString)
            Dim minutos As Long = Math.Max(0, DateDiff(DateInterval.Minute, entra, ahora))
            ' For example, 125 minutes shows as "2h 05m" and, at a rate of 3, costs 3 hours × 3 =
            ' 9.
            db1.Rows.Add(r("pkid").ToString, r("pkplaca").ToString, entra.ToString("dd/MM/yyyy HH:mm"), (minutos \ 60) & "h " & Format(minutos Mod 60, "00") & "m",
                         My_Formati(HorasACobrar(entra, ahora) * CDbl(ntarifa.Value), decTot, 1))
        Next
        lbldentro.Text = db1.RowCount & " vehículos dentro"
        Dim dia As Date = Today
        ' The day is the half-open range from today at 00:00 to tomorrow at 00:00, taken on
        ' pksalida, so each charge counts on the day of its exit.
        Dim s As DataTable = ConsultaParam("SELECT SUM(pkmonto) AS total, COUNT(*) AS n FROM parking WHERE pkestado=1 AND pksalida>=@d1 AND pksalida<@d2", "@d1", dia, "@d2", dia.AddDays(1))
        Dim total As Double = 0, n As Integer = 0
        If s.Rows.Count > 0 Then
            total = NumeroDe(s.Rows(0)("total"))
            n = CInt(NumeroDe(s.Rows(0)("n")))
        End If
        lbltotaldia.Text = "Cobrado hoy: " & n & " salidas, " & Mone.ToString & " " & My_Formati(total, decTot, 1)
    End Sub

    Private Sub btnentrada_Click(sender As Object, e As EventArgs) Handles btnentrada.Click
        ' The plate is uppercased and its apostrophes are removed, so "abc'123" and "ABC123" are
        ' treated as one plate by the check below.
        Dim placa As String = Replace(txtplaca.Text.Trim.ToUpper, "'", "")
        If placa = "" Then
            MsgBox("¡Escriba la placa del vehículo!", MsgBoxStyle.Exclamation, Me.Text)
            txtplaca.Focus()
            Exit Sub
        End If
        ' A plate that still has an open record (pkestado 0) cannot be entered a second time.
        If ConsultaParam("SELECT pkid FROM parking WHERE pkplaca=@p AND pkestado=0", "@p", placa).Rows.Count > 0 Then
            MsgBox("¡El vehículo " & placa & " ya está dentro del estacionamiento!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' The entry starts at state 0 with 0 minutes and amount 0, and those values are filled in
        ' at the exit.
        If EjecutaParam("INSERT INTO parking(pkplaca,pkentrada,pkminutos,pkmonto,pkestado,pkusuario) VALUES(@p,@e,0,0,0,@u)",
                        "@p", placa, "@e", Now, "@u", UsuarioEnMemoriaTemporal) Then
            txtplaca.Text = ""
            Listar()
        End If
        txtplaca.Focus()
    End Sub

    Private Sub txtplaca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtplaca.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            ' Pressing Enter in the plate box registers the entry.
            btnentrada.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Charges the exit of the vehicle of the current row at the rate, after confirmation, and
    ''' records it.
    ''' </summary>
    Private Sub btncobrar_Click(sender As Object, e As EventArgs) Handles btncobrar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim id As Integer = CInt(Val(db1.CurrentRow.Cells(0).Value.ToString))
        ' The record is read again with pkestado=0, so a vehicle already charged since the last
        ' refresh is not charged again; the list is refreshed instead.
        Dim t As DataTable = ConsultaParam("SELECT pkplaca,pkentrada FROM parking WHERE pkid=@id AND pkestado=0", "@id", id)
        If t.Rows.Count = 0 OrElse Not IsDate(t.Rows(0)("pkentrada").ToString) Then
            Listar()
            Exit Sub
        End If
        If ntarifa.Value <= 0 Then
            MsgBox("¡Defina la tarifa por hora del estacionamiento!", MsgBoxStyle.Exclamation, Me.Text)
            ntarifa.Focus()
            Exit Sub
        End If
        Dim entra As Date = CDate(t.Rows(0)("pkentrada").ToString)
        ' The exit time is taken once, so the hours shown, the amount and the stored pksalida all
        ' agree.
        Dim sale As Date = Now
        Dim horas As Integer = HorasACobrar(entra, sale)
        Dim monto As Double = My_Formati(horas * CDbl(ntarifa.Value), decTot, 0)
        Dim placa As String = t.Rows(0)("pkplaca").ToString
        If MsgBox("Vehículo " & placa & vbCrLf & "Entrada " & entra.ToString("dd/MM/yyyy HH:mm") & " - Salida " & sale.ToString("dd/MM/yyyy HH:mm") & vbCrLf &
                  horas & " hora(s) x " & My_Formati(CDbl(ntarifa.Value), decTot, 1) & vbCrLf & vbCrLf & "¿Cobrar " & Mone.ToString & " " & My_Formati(monto, decTot, 1) & "?",
                  MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
        ' The update again requires pkestado=0, so a record that has already been closed is left
        ' untouched. pkminutos stores the real minutes of the stay, not the hours that were
        ' charged, and pkusuario is replaced by the user who charges the exit.
        If EjecutaParam("UPDATE parking SET pksalida=@s,pkminutos=@m,pkmonto=@mo,pkestado=1,pkusuario=@u WHERE pkid=@id AND pkestado=0",
                        "@s", sale, "@m", CInt(Math.Max(0, DateDiff(DateInterval.Minute, entra, sale))), "@mo", monto, "@u", UsuarioEnMemoriaTemporal, "@id", id) Then
            MsgBox("¡Salida del vehículo " & placa & " cobrada: " & Mone.ToString & " " & My_Formati(monto, decTot, 1) & "!", MsgBoxStyle.Information, Me.Text)
        End If
        Listar()
    End Sub

    Private Sub ntarifa_ValueChanged(sender As Object, e As EventArgs) Handles ntarifa.ValueChanged
        ' Only a change made by the user is saved; the value set in Load does not rewrite the
        ' file.
        If Not ntarifa.Focused Then Exit Sub
        Try
            My.Computer.FileSystem.WriteAllText(ArchivoTarifa, CDbl(ntarifa.Value).ToString(Globalization.CultureInfo.InvariantCulture), False)
        Catch ex As Exception
        End Try
        ' The vehicles inside are priced again at the new rate.
        Listar()
    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        Dim dia As Date = Today
        Dim t As DataTable = ConsultaParam("SELECT pkplaca,pkentrada,pksalida,pkminutos,pkmonto,pkusuario FROM parking WHERE pkestado=1 AND pksalida>=@d1 AND pksalida<@d2 ORDER BY pksalida",
                                           "@d1", dia, "@d2", dia.AddDays(1))
        Dim lista As New DataTable
        For Each titulo As String In New String() {"Placa", "Entrada", "Salida", "Minutos", "Monto", "Usuario"}
            lista.Columns.Add(titulo)
        Next
        Dim total As Double = 0
        For Each r As DataRow In t.Rows
            ' Only the times are printed, because the title carries the day.
            lista.Rows.Add(r("pkplaca").ToString, CDate(r("pkentrada").ToString).ToString("HH:mm"), CDate(r("pksalida").ToString).ToString("HH:mm"),
                           r("pkminutos").ToString, My_Formati(NumeroDe(r("pkmonto")), decTot, 1), r("pkusuario").ToString)
            total += NumeroDe(r("pkmonto"))
        Next
        ' The total is summed from the stored amounts, not from the formatted text in the rows.
        lista.Rows.Add("TOTAL", "", "", "", My_Formati(total, decTot, 1), "")
        ImprimirListado("Cobros de Estacionamiento del " & dia.ToString("dd/MM/yyyy"), lista)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Listar()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
