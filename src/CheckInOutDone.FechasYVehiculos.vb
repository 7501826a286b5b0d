' Handles the dates, stay type, guests, vehicles, totals and printing on the check-in/out form. A
' change to a date or the stay type goes through Calcularnoches, which sets the night count. It
' then calls ProcesoDeTiempo to build the arrival and departure timestamps in lblIngreso and
' lblSalida, and CheckStatusPasoAll to repaint the step flags. The guest and vehicle grids store
' the chosen row in Slrow2 and Slrow3 on click or key-up, and the remove buttons act on those
' indexes before reloading from the database. TlEdit unlocks the panels after a permission check,
' and TlSave writes the account and its reservation room and then rebuilds the form.
Option Strict Off
Option Explicit On
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.HtmlControls
Imports System.Net.Mime.MediaTypeNames


Imports VB = Microsoft.VisualBasic
Partial Public Class CheckInOutDone
    Inherits Form

    ''' <summary>
    ''' Recomputes every step indicator from the current labels and grids, so it can be called after
    ''' any change in any order. The guest flag needs a required count above zero and no more than
    ''' the rows in dbhuespedes: 2 required with 3 rows is green, 4 required with 3 rows stays
    ''' error.
    ''' </summary>
    Public Sub CheckStatusPasoAll()
        Dim dato As Int16 = 0
        ' Each indicator starts at error, so a condition that held on an earlier call but no
        ' longer does turns back.
        PbFechas.BackgroundImage = My.Resources._error
        pbHUespedes.BackgroundImage = My.Resources._error
        PbhabGet.BackgroundImage = My.Resources._error
        picthuesped.Image = My.Resources._error
        pictcars.Image = My.Resources._error

        If Val(lbltnoches.Text) > 0 Then
            dato += 1
            PbFechas.BackgroundImage = My.Resources.flag_green
        End If

        ' VB treats a string compared with Nothing as an empty string, so only a non-empty room
        ' number passes.
        If lblnrohab.Text <> Nothing Then
            dato += 1
            PbhabGet.BackgroundImage = My.Resources.flag_green
        End If

        If Val(lblTotHuspedes.Text) > 0 Then
            dato += 1
            pbHUespedes.BackgroundImage = My.Resources.flag_green
        End If

        If Val(lblhuespedrequier.Text) > 0 And Val(lblhuespedrequier.Text) <= dbhuespedes.RowCount Then
            dato += 1
            picthuesped.Image = My.Resources.flag_green
        End If

        ' The vehicle flag turns green either when the checkbox is ticked or when at least one
        ' vehicle is assigned.
        If chkcarro.CheckState = CheckState.Checked Then
            dato += 1
            pictcars.Image = My.Resources.flag_green
        Else
            If dbcars.RowCount > 0 Then
                pictcars.Image = My.Resources.flag_green
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter steps the focus from check-in to check-out, and from check-out to the adult
    ''' count.
    ''' </summary>
    Private Sub datein_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dateIn.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            dateOut.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Focused guard means that only user edits recalculate. When Calcularnoches sets
    ''' dateOut.Value, dateOut is not focused, so this does not re-enter.
    ''' </summary>
    Private Sub datein_ValueChanged(sender As Object, e As EventArgs) Handles dateIn.ValueChanged
        If Not dateIn.Focused Then Return
        Calcularnoches()
    End Sub

    Private Sub dateOut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dateOut.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            nadultos.Focus()
        End If
    End Sub

    Private Sub cmbestadia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbestadia.SelectedIndexChanged
        If Not cmbestadia.Focused Then Return
        ' A stay code above 1 derives the end from the start, so the user cannot pick a check-out
        ' date.
        If EstadiasINT(cmbestadia.Text) > 1 Then
            dateOut.Enabled = False
        Else
            dateOut.Enabled = True
        End If
        Calcularnoches()
        CheckStatusPasoAll()
    End Sub
    Private Sub dateOut_ValueChanged(sender As Object, e As EventArgs) Handles dateOut.ValueChanged
        If Not dateOut.Focused Then Return
        Calcularnoches()
    End Sub

    ''' <summary>
    ''' Sets lbltnoches from the stay code. A code above 1 is a fraction: check-out is pinned to
    ''' check-in and a zero count becomes 1. Code 0 gives 0 nights. Code 1 counts whole days with
    ''' Calcnoches.
    ''' </summary>
    Public Sub Calcularnoches()
        Dim estDiaTot As Integer = EstadiasINT(cmbestadia.Text)
        If estDiaTot > 1 Then
            lblCuantoEs.Text = "Fracción"
            dateOut.Value = dateIn.Value
            ' Only a 0 is raised to 1, and any other existing count is kept.
            If lbltnoches.Text = 0 Then
                lbltnoches.Text = 1
            End If
        Else
            lblCuantoEs.Text = "Noches"
            If estDiaTot = 0 Then
                lbltnoches.Text = 0
            Else
                lbltnoches.Text = Calcnoches(dateIn.Value, dateOut.Value)
            End If
        End If
        ' A check-out earlier than check-in always ends with zero nights, whatever the stay code.
        If dateOut.Value < dateIn.Value Then
            lbltnoches.Text = 0
        End If
        ProcesoDeTiempo()
        CheckStatusPasoAll()
    End Sub

    ''' <summary>
    ''' Builds the check-in and check-out timestamps. The defaults are 13:00:00 in and 11:00:00 out.
    ''' </summary>
    Public Sub ProcesoDeTiempo()
        Dim estDia As Integer = EstadiasINT(cmbestadia.Text)
        Dim stimestay As String = "13:00:00"
        Dim stimeleave As String = "11:00:00"
        Dim insi As Date = New Date
        Dim outao As Date = New Date

        ' For code 1, stimeinoutel holds two HHmmss values split by a pipe. For example
        ' "140000|120000" gives 14:00:00 and 12:00:00. The extra "|" makes sure index 1 exists.
        If estDia = 1 Then
            If stimeinoutel.ToString <> "" Then
                Dim sinoutarr() As String = Split(stimeinoutel.ToString & "|", "|")
                stimestay = Microsoft.VisualBasic.Left(sinoutarr(0), 2) & ":" & Microsoft.VisualBasic.Mid(sinoutarr(0), 3, 2) & ":" & Microsoft.VisualBasic.Mid(sinoutarr(0), 5, 2)
                stimeleave = Microsoft.VisualBasic.Left(sinoutarr(1), 2) & ":" & Microsoft.VisualBasic.Mid(sinoutarr(1), 3, 2) & ":" & Microsoft.VisualBasic.Mid(sinoutarr(1), 5, 2)
            End If
            insi = CalcularFechayHoraMas(dateIn.Value, stimestay, 0)
            outao = CalcularFechayHoraMas(dateOut.Value, stimeleave, 0)
        Else
            ' Other codes start at the current time of day on dateIn. Check-out adds tmestmedia
            ' for code 2 and tmestcorta for code 3. Any other code adds 0, so both timestamps are
            ' equal.
            Dim tmextra As Integer
            If estDia = 2 Then
                tmextra = tmestmedia
            ElseIf estDia = 3 Then
                tmextra = tmestcorta
            Else
                tmextra = 0
            End If
            stimestay = Format(TimeOfDay, "HH:mm:ss")
            insi = CalcularFechayHoraMas(dateIn.Value, stimestay, 0)
            outao = CalcularFechayHoraMas(dateIn.Value, stimestay, tmextra)
        End If

        ' These formatted strings are passed on as dates by TlSave and tladdcars, so the format
        ' must stay stable.
        lblIngreso.Text = insi.ToString("dd/MM/yyyy HH:mm:ss")
        lblSalida.Text = outao.ToString("dd/MM/yyyy HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Returns a String so that Calcularnoches can put the count straight into the label.
    ''' </summary>
    Function Calcnoches(ByVal dInicio As Date, ByVal dFin As Date) As String
        Dim cNumNoches As Integer = 0
        ' Whole days only: the seconds are integer-divided by 86400.
        ' Example: 10:00 on day 1 to 09:00 on day 3 is 169200 s, which gives 1 night. A 366-day
        ' stay gives 366. A checkout before check-in gives a negative count, which
        ' Calcularnoches then forces to 0.
        cNumNoches = CInt(Str(DateDiff("s", dInicio, dFin) \ 86400))
        Dim iDd As Integer = cNumNoches
        Calcnoches = (cNumNoches)
    End Function

    ''' <summary>
    ''' Unlinks the selected guest from the account. Column 15 of row Slrow2 holds the guest id used
    ''' in the delete and in MarcarHuespedStatus.
    ''' </summary>
    Private Sub tlquitarhuesped_Click(sender As Object, e As EventArgs) Handles tlquitarhuesped.Click
        If Val(lblNroCuenta.Text) = 0 Then Return
        Dim res = MsgBox("¿Desea Eliminar este huesped de la cuenta actual?", vbQuestion + vbYesNo, "Eliminar huesped")
        If res = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The grid is changed only when the delete succeeds. The local row removal gives instant
        ' feedback, and LlenarHuespedes then reloads the real list.
        If CrearVarios("DELETE FROM hostinhab where hidhuesped=" & Val(dbhuespedes.Item(15, Slrow2).Value) & " and hidcta=" & Val(lblNroCuenta.Text), 0) Then
            MarcarHuespedStatus(Val(dbhuespedes.Item(15, Slrow2).Value), Val(lblNroCuenta.Text), 0)
            If dbhuespedes.Rows.Count = 1 Then
                dbhuespedes.Rows.Clear()
            Else
                dbhuespedes.Rows.RemoveAt(Slrow2)
            End If
            MsgBox("¡Huesped Removido Satisfactoriamente!", vbInformation, "Removido de la cuenta actual")
            LlenarHuespedes(Val(lblNroCuenta.Text))
            CheckStatusPasoAll()
            ' The button stays disabled until a new row is chosen, because Slrow2 may now point
            ' past the end of the grid.
            HlLooks(False)
        End If
    End Sub

    ''' <summary>
    ''' The empty-grid guard avoids reading CurrentRow when no row exists.
    ''' </summary>
    Private Sub dbhuespedes_Click(sender As Object, e As EventArgs) Handles dbhuespedes.Click
        If dbhuespedes.Rows.Count = 0 Then Exit Sub
        Slrow2 = dbhuespedes.CurrentRow.Index
        HlLooks(True)
    End Sub

    Private Sub dbhuespedes_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhuespedes.KeyUp
        If dbhuespedes.Rows.Count = 0 Then Exit Sub
        Slrow2 = dbhuespedes.CurrentRow.Index
        HlLooks(True)
    End Sub

    ''' <summary>
    ''' The remove buttons are enabled only after a row has been selected, which keeps Slrow2 and
    ''' Slrow3 meaningful.
    ''' </summary>
    Private Sub HlLooks(ByVal truep As Boolean)
        tlquitarhuesped.Enabled = truep
    End Sub
    Private Sub Hcatslooks(ByVal truep As Boolean)
        tlremovecars.Enabled = truep
    End Sub


    Private Sub dbcars_Click(sender As Object, e As EventArgs) Handles dbcars.Click
        If dbcars.Rows.Count = 0 Then Exit Sub
        Slrow3 = dbcars.CurrentRow.Index
        Hcatslooks(True)
    End Sub

    ''' <summary>
    ''' The checkbox cannot stay ticked while vehicles are assigned, so ticking it then is undone.
    ''' Setting CheckState here fires the event again, and the unchecked state then falls straight
    ''' through.
    ''' </summary>
    Private Sub chkcarro_CheckedChanged(sender As Object, e As EventArgs) Handles chkcarro.CheckedChanged
        If Not chkcarro.Focused Then Return
        If chkcarro.CheckState = CheckState.Checked And dbcars.RowCount > 0 Then
            chkcarro.CheckState = CheckState.Unchecked
        End If
        CheckStatusPasoAll()
    End Sub

    ''' <summary>
    ''' Adds a vehicle only for a real account whose checkbox is not ticked. The Vehiculos dialog
    ''' opens in "checknew" mode, and lbladdidcars is read after it closes.
    ''' </summary>
    Private Sub tladdcars_Click(sender As Object, e As EventArgs) Handles tladdcars.Click
        If Val(lblNroCuenta.Text) = 0 Then Return
        If chkcarro.CheckState = CheckState.Checked Then
            Exit Sub
        End If
        Vehiculos.lblllamada.Text = "checknew"
        Vehiculos.ShowDialog()
        If lbladdidcars.Text = "" Then
            MsgBox("¡No se seleccionó ningún Vehiculo para vincular a cuenta!", vbExclamation, "Error de vinculación")
        Else
            Dim sco As String = ""
            Dim blockCarhold As Integer = 0
            ' Links the vehicle with the account number, the check-in timestamp and flag 1. The
            ' grid reloads only on success.
            If UpdateCarsInHab(lbladdidcars.Text, Val(lblNroCuenta.Text), sco, lblIngreso.Text, 1, blockCarhold) Then
                LlenarCars(Val(lblNroCuenta.Text))
            End If
            ' Cleared so the next add does not reuse the previous selection.
            lbladdidcars.Text = ""
            CheckStatusPasoAll()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the vehicle grid from scratch: an image column named "0" and seven text columns.
    ''' Column 1 is the plate, which tlremovecars reads. Returns True only when at least one row
    ''' loaded. An account of 0, no connection, an empty result or an error all give False.
    ''' </summary>
    Private Function LlenarCars(dinucta As Integer) As Boolean
        dbcars.Columns.Clear()
        Dim Row As DataGridViewImageColumn = New DataGridViewImageColumn()
        Row.Name = "0"
        Row.HeaderText = "."
        dbcars.Columns.Clear()
        dbcars.Columns.Add(Row)

        dbcars.Columns.Add(1, "Placa")
        dbcars.Columns.Add(2, "Marca")
        dbcars.Columns.Add(3, "Modelo")
        dbcars.Columns.Add(4, "Año")
        dbcars.Columns.Add(5, "Color")
        dbcars.Columns.Add(6, "Extras")
        dbcars.Columns.Add(7, "Lugar")

        dbcars.Columns(0).Width = 40 'Photo
        dbcars.Columns(1).Width = 150 'placa
        dbcars.Columns(2).Width = 150 'marca
        dbcars.Columns(4).Width = 50 'año
        dbcars.Columns(5).Width = 100 'color
        Dim scontX As String = ""
        ' With account 0 the grid is left with columns and no rows, and the total label is not
        ' reset.
        If dinucta = 0 Then Exit Function
        LblTotalcarsAsign.Text = 0
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Try
                MyData = New DataTable
                MyCommand.Connection = Hotel.CoN
                scontX = " where hcidcta=" & dinucta & ""
                MyCommand.CommandText = "select * from hostcars" & scontX & " order by hcmarca asc,hcmodelo asc;"
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim sicorrecto As Boolean = False
                dbcars.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To MyData.Rows.Count - 1
                        ' The brand is shown in upper case. The image cell and the row height are
                        ' set on the row just added.
                        dbcars.Rows.Add(Nothing, MyData.Rows(i).Item("hcplaca").ToString, MyData.Rows(i).Item("hcmarca").ToString.ToUpper, MyData.Rows(i).Item("hcmodelo").ToString, MyData.Rows(i).Item("hcyear").ToString, MyData.Rows(i).Item("hccolor").ToString, MyData.Rows(i).Item("hcotros").ToString, MyData.Rows(i).Item("hcpuesto").ToString)
                        dbcars.Rows(dbcars.RowCount - 1).Cells(0).Value = My.Resources.car
                        dbcars.Rows(dbcars.RowCount - 1).Height = 35
                    Next
                    sicorrecto = True
                End If
                ' The connection is closed on both the success and the error path.
                CN_Close(Hotel.CoN)
                LblTotalcarsAsign.Text = dbcars.RowCount
                LlenarCars = sicorrecto
            Catch ex As Exception
                CN_Close(Hotel.CoN)
                MsgBox("No se pudieron cargar los vehiculos de la cuenta: " & ex.Message, vbExclamation, "Error de carga")
                LlenarCars = False
            End Try
        End If
    End Function

    Private Sub TlEdit_Click(sender As Object, e As EventArgs) Handles TlEdit.Click
        ' Accounts whose status code is above 2 cannot be edited.
        If StatusCuentaByte(lblStatus.Text) > 2 Then Exit Sub
        Dim res = MsgBox("¿Confirme que desea Modificar los datos de la cuenta individual " & lblNroCuenta.Text & ", Habitación " & lblnrohab.Text & "?", vbQuestion + vbYesNo, "Forzar edición de cuenta")
        If res = MsgBoxResult.No Then
            Exit Sub
        End If
        ' HRespA, read after Seguro returns, must be True for editing to go ahead.
        Seguro(111, "Forzar edición de Cuenta " & lblNroCuenta.Text)
        If HRespA = False Then
            Exit Sub
        End If
        LookPanles(True)
        TlSave.Enabled = True
        TlEdit.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves only after UnivarlValidation passes. The account is written from the label values.
    ''' When that succeeds, the room entry in the reservation is updated with the same dates and
    ''' types.
    ''' </summary>
    Private Sub TlSave_Click(sender As Object, e As EventArgs) Handles TlSave.Click
        If Not UnivarlValidation() Then Return
        'MODIFICAR LA CUENTA ACTUAL CON SUS DETALLES
        If Inst_AddEdit_CuentasVincNew(Val(lblNroCuenta.Text), Val(lblReservaNro.Text), lblFechaReserva.Text, lblIngreso.Text, lblSalida.Text, Amor.TiposHabitacionesINT(lblTipoHabitacion.Text), Amor.CategoriasHabitacionesINT(lblNrocamas.Text), Val(lblidplan.Text), Val(lbltnoches.Text), lblnrohab.Text, Val(lblidhuesp.Text), Val(lblidclienteorcustomer.Text), DevMonedaID(lblMonedaFact.Text), lblTasaCambioGeneral.Text, lbltotcuenta1.Text, lbltotfacturado1.Text, TxtPrecioNoche.Text, Amor.StatusCuentaByte(lblStatus.Text), Amor.EstadiasINT(cmbestadia.Text), Val(lbliva.Text), Amor.CustomerOrHuespedByte(lblcustomerorHuespedTipe.Text), Val(nadultos.Value), Val(nkids.Value), Val(ninfantes.Value), False) Then
            'MODIFICAR LA HABITACION EN LA RESERVA
            AddOrEditHabitacInReservaNew(True, Val(lblReservaNro.Text), Val(lblNroCuenta.Text), lblnrohab.Text, lblIngreso.Text, lblSalida.Text, Amor.TiposHabitacionesINT(lblTipoHabitacion.Text), Amor.CategoriasHabitacionesINT(lblNrocamas.Text), Amor.EstadiasINT(cmbestadia.Text), Amor.StatusCuentaByte(lblStatus.Text))
            MsgBox("Se modificó la Cuenta Nro. " & lblNroCuenta.Text & " Satisfactoriamente", vbInformation, "Cambios en Cuenta actual satisfactorios")
        Else
            MsgBox("No se logró modificar la cuenta actual", vbExclamation, "Cambios No procesados")
        End If
        ' Both buttons are disabled whatever the outcome, and PreparaEntornoCheckINOut then
        ' reloads the form for the account.
        TlSave.Enabled = False
        TlEdit.Enabled = False
        PreparaEntornoCheckINOut(Val(lblNroCuenta.Text), Val(lblidclienteorcustomer.Text), Amor.CustomerOrHuespedByte(lblcustomerorHuespedTipe.Text))
    End Sub

    ''' <summary>
    ''' Blocked while an edit is open (TlSave enabled). The plate comes from column 1 of row Slrow3.
    ''' It is passed with account 0, flag 0 and the cashier date from Main.
    ''' </summary>
    Private Sub tlremovecars_Click(sender As Object, e As EventArgs) Handles tlremovecars.Click
        If TlSave.Enabled = True Then Exit Sub
        If Val(lblNroCuenta.Text) = 0 Then Return
        Dim res = MsgBox("¿Desea Eliminar este Vehiculo de la cuenta actual?", vbQuestion + vbYesNo, "Eliminar Vehiculo")
        If res = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim sco As String = ""
        Dim blockCarhold As Integer = 0
        If UpdateCarsInHab(dbcars.Item(1, Slrow3).Value, 0, sco, Main.lblfecaja.Text, 0, blockCarhold) Then
            If dbcars.Rows.Count = 1 Then
                dbcars.Rows.Clear()
            Else
                dbcars.Rows.RemoveAt(Slrow3)
            End If
            LlenarCars(Val(lblNroCuenta.Text))
            MsgBox("¡Vehiculo Removido Satisfactoriamente!", vbInformation, "Vehiculo Removido de la cuenta actual")
            CheckStatusPasoAll()
            Hcatslooks(False)
        End If
    End Sub

    Private Sub dbcars_KeyUp(sender As Object, e As KeyEventArgs) Handles dbcars.KeyUp
        If dbcars.Rows.Count = 0 Then Exit Sub
        Slrow3 = dbcars.CurrentRow.Index
        Hcatslooks(True)
    End Sub
    ''' <summary>
    ''' Removes dots and dashes from the id before the lookup, so "12.345.678-9" becomes
    ''' "123456789".
    ''' </summary>
    Friend Sub DatosHuespedesAqui(ByVal bfind As String, ByVal op As Integer)
        If bfind = "" Then Exit Sub
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        Dim scon As String = ObtenerDatosHuespeden1Linea(bfind, op)
        Try
            If scon <> "" Then
                ' The record is pipe-separated and fields 1, 4, 5 and 16 are used. Fewer than
                ' seventeen fields throws, and the titular labels are cleared. Unlike DatosTitular,
                ' an empty result here keeps the previous values.
                Dim sc() As String = Split(scon, "|")
                lbltitularReserva.Text = sc(1)
                lbldirecc.Text = sc(16)
                lbltelef.Text = sc(4)
                lblemail.Text = sc(5)
            End If
        Catch ex As Exception
            LimpiarTitular()
        End Try
    End Sub
    ''' <summary>
    ''' Clears first, so an empty lookup leaves blank labels. This client record takes the address
    ''' from field 3, where the guest record uses field 16.
    ''' </summary>
    Friend Sub DatosTitular(ByVal bfind As String, ByVal op As Integer)
        If bfind = "" Then Exit Sub
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        LimpiarTitular()
        Dim scon As String = ObtenerDatosdeClientes(bfind, op)
        Try
            If scon <> "" Then
                Dim sc() As String = Split(scon, "|")
                lbltitularReserva.Text = sc(1)
                lbldirecc.Text = sc(3)
                lbltelef.Text = sc(4)
                lblemail.Text = sc(5)
            End If
        Catch ex As Exception
            LimpiarTitular()
        End Try
    End Sub
    ''' <summary>
    ''' Empties the four holder labels. Both the lookups and their error paths use it.
    ''' </summary>
    Private Sub LimpiarTitular()
        lbltitularReserva.Text = ""
        lbldirecc.Text = ""
        lbldirecc.Text = ""
        lbltelef.Text = ""
        lblemail.Text = ""
    End Sub

    ''' <summary>
    ''' Labels are converted to Double implicitly, so non-numeric text throws here. Total = subtotal
    ''' + restaurant, and balance = total − billed. For example, 100 + 20 gives 120, and billed 50
    ''' leaves 70.
    ''' </summary>
    Sub SumarCuentasDone()
        Dim totPartida1 As Double = lblelsub.Text
        Dim totFact As Double = lbltotfacturado1.Text
        Dim totRest As Double = lblCtaRestaurant.Text
        Dim totglobalPlans As Double = totPartida1 + totRest
        lbltotcuenta1.Text = My_Formati(totglobalPlans, decTot, 1)
        lbltotfacturado1.Text = My_Formati(totFact, decTot, 1)
        lbltotalsaldo1.Text = My_Formati((totglobalPlans - totFact), decTot, 1)

        ' When the billing currency differs from Mone the amounts go through PriceInDifMoneyUPS,
        ' and otherwise through PriceInDifMoneyDownS. Label39 names the currency of the converted
        ' column.
        If lblMonedaFact.Text <> Mone.ToString Then
            lbltotcuenta1DIV.Text = My_Formati(PriceInDifMoneyUPS(totglobalPlans, lblTasaCambioGeneral.Text), decTot, 1)
            lbltotfacturado1DIV.Text = My_Formati(PriceInDifMoneyUPS(totFact, lblTasaCambioGeneral.Text), decTot, 1)
            ' The balance is converted from the formatted label text that was just written, not
            ' from the Double.
            lbltotalsaldo1DIV.Text = My_Formati(PriceInDifMoneyUPS(lbltotalsaldo1.Text, lblTasaCambioGeneral.Text), decTot, 1)
            Label39.Text = Mone.ToString
        Else
            lbltotcuenta1DIV.Text = My_Formati(PriceInDifMoneyDownS(totglobalPlans, lblTasaCambioGeneral.Text), decTot, 1)
            lbltotfacturado1DIV.Text = My_Formati(PriceInDifMoneyDownS(totFact, lblTasaCambioGeneral.Text), decTot, 1)
            lbltotalsaldo1DIV.Text = My_Formati(PriceInDifMoneyDownS(lbltotalsaldo1.Text, lblTasaCambioGeneral.Text), decTot, 1)
            Label39.Text = lblMonedaFact.Text
        End If

    End Sub

    ''' <summary>
    ''' Digits, Backspace and Enter pass through. Any other key is overwritten, which keeps the
    ''' nightly price to whole digits.
    ''' </summary>
    Private Sub txtELreserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrecioNoche.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back 'solo numeros
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    ''' <summary>
    ''' Only typing recalculates the plan, and text set by code does not.
    ''' </summary>
    Private Sub TxtPrecioNoche_TextChanged(sender As Object, e As EventArgs) Handles TxtPrecioNoche.TextChanged
        If Not TxtPrecioNoche.Focused Then Return
        CalcPlanxprecio()
    End Sub
    ''' <summary>
    ''' Printing is refused during an edit and without an account. Page1 is reset to 1 before each
    ''' job.
    ''' </summary>
    Private Sub tlPrint_Click(sender As Object, e As EventArgs) Handles tlPrint.Click
        If TlSave.Enabled Then Exit Sub
        If Val(lblNroCuenta.Text) = 0 Then Return
        Page1 = 1
        ImprimirOrdenes(0, True)
    End Sub
    ''' <summary>
    ''' Una must be 0, and any other value does nothing. With Inorma the job prints after the print
    ''' dialog returns OK, and StandardPrintController shows no progress window. Otherwise a preview
    ''' opens. Every exception ends in the same generic message.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal Una As Int16, ByVal Inorma As Boolean)
        Try
            Dim Document As PrintDocument = New PrintDocument
            Dim Page As PageSettings = New PageSettings
            Dim Preview As PrintPreviewDialog = New PrintPreviewDialog
            Dim printDialog As PrintDialog = New PrintDialog

            printDialog.UseEXDialog = True
            Document.DefaultPageSettings = Page
            printDialog.Document = Document
            If Una = 0 Then
                If Inorma Then
                    Dim dresult As DialogResult = printDialog.ShowDialog()
                    If dresult = DialogResult.OK Then
                        AddHandler Document.PrintPage, AddressOf Me.Imprime_Detalle
                        Document.PrintController = New StandardPrintController()
                        Document.Print()
                    End If
                Else
                    AddHandler Document.PrintPage, AddressOf Me.Imprime_Detalle
                    Preview.Document = Document
                    Preview.ShowDialog()
                End If

            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al imprimir", vbCritical + vbOKOnly, "Error de impresora")
        End Try
    End Sub

End Class
