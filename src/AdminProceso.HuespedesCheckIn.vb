' Runs the toolbar actions of the guest check-in form: editing or deleting an account, showing a
' room photo, linking guests and vehicles, and applying the check-in. Most handlers stop while
' tlsave is enabled (the form is in edit mode) or while lblidcta holds no account number. They
' also check the status label for "Aplicada", "Finalizada" or "Incompleta". Writes go through
' CrearVarios as SQL text built from the account number. After guests or cars change, their grids
' are reloaded and CalcularStatusRegistro recomputes lblporcent. That percentage gates linking
' guests or cars (60) and applying check-in (100).
Imports MySql.Data.MySqlClient

Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    Private Sub tledit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tledit.Click
        ' An enabled save button means an edit is already in progress, so a second edit is
        ' ignored.
        If tlsave.Enabled = True Then Exit Sub
        ' Val returns 0 for empty or non-numeric text, so this also covers a form with no account
        ' loaded.
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta Cuenta ya esta aplicada!", MsgBoxStyle.Exclamation, "Imposible modificar")
            Exit Sub
        End If
        If lblstatus.Text = "Finalizada" Then
            MsgBox("¡Esta Cuenta ya esta Finalizada!", MsgBoxStyle.Exclamation, "Imposible modificar")
            Exit Sub
        End If
        Dim R As Integer
        R = MsgBox("¿Desea Modificar los datos de Registro de la Cta. " & lblidcta.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Editar datos de Registro")
        If R = MsgBoxResult.No Then Exit Sub
        ' The handler continues only if HRespA is True after Seguro runs with code 67 and a
        ' description of the action.
        Seguro(67, "Modificar los datos de la Registro " & lblidcta.Text & " - " & lblnombreCliente.Text)
        If HRespA = False Then Exit Sub
        ' Switches the form to edit mode: fields unlock, only save and cancel stay active, and
        ' Toacc is set to 1 for this path.
        Ctrls_block(False)
        OthersA_block(True)
        TlLooks(False)
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tledit.Enabled = False
        tlkill.Enabled = False
        LocalHabitaclear()
        tab2.SelectTab(0)
        btnreserva.Enabled = False
        Toacc = 1
        date1.Focus()
    End Sub

    ''' <summary>
    ''' Only the "Aplicada" status blocks deletion here; "Finalizada" accounts pass this handler's
    ''' checks.
    ''' </summary>
    Private Sub tlkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlkill.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta Cuenta ya esta aplicada!", MsgBoxStyle.Exclamation, "Imposible modificar")
            Exit Sub
        End If
        ' Left caps the account text at 50 characters so the prompt stays short.
        Dim R As String = MsgBox("¿Desea Eliminar este Registro (" & Microsoft.VisualBasic.Left(lblidcta.Text, 50) & "...?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro")
        If R = vbNo Then Exit Sub
        Seguro(112, "Eliminar Registro. " & lblidcta.Text)
        If HRespA = False Then Exit Sub
        ' The rows in reservlst, habitalock and npedido are deleted only when the prereserv delete
        ' reports success. The results of those later deletes are not checked.
        If CrearVarios("DELETE FROM prereserv where prid=" & Val(lblidcta.Text) & ";", 0) = True Then
            CrearVarios("DELETE FROM reservlst where pidpresereva=" & Val(lblidcta.Text) & ";", 0)
            CrearVarios("DELETE FROM habitalock where hidreserva=" & Val(lblidcta.Text) & ";", 0)
            'Elimina la Venta al contado
            CrearVarios("delete from npedido where lmesa=" & Val(lblidcta.Text) & " and ltipoi =4 and lcuenta=1;", 0)
            MsgBox("¡" & Microsoft.VisualBasic.Left("Reserva Nro. " & lblidcta.Text, 50) & "... Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Eliminada Cuenta")
            tledit.Enabled = False
            tlkill.Enabled = False
            OthersA_block(True)
            ' After a successful delete, edit and delete stay disabled and the form is reloaded
            ' through Mi_carga(False) and LocalHabitaclear.
            Mi_carga(False)
            LocalHabitaclear()
            tab2.SelectTab(0)
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
        End If
    End Sub

    Private Sub pbpicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbpicture.Click
        ' The photo opens only for a form with a room number that is not in edit mode.
        If lblnrohab.Text = "" Then Exit Sub
        If tlsave.Enabled = True Then Exit Sub
        MostrarImagen()
    End Sub

    Sub MostrarImagen()
        If lblnrohab.Text = "" Then Exit Sub
        ' The path is RutaMain, then EmpFolder, then "Places\", then the room number and ".jpg".
        ' For room "101" the file is ...Places\101.jpg. If the file is missing, nothing is shown.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Places\" & lblnrohab.Text & ".jpg") = False Then Exit Sub
        invImagenB.pb1.Image = Returnimage(lblnrohab.Text, RutaMain.ToString & EmpFolder & "Places\", ".jpg")
        ' The window title joins the room type text and the upper-cased room number.
        invImagenB.Text = cmbtipo.Text & " - " & UCase(lblnrohab.Text)
        invImagenB.Show()
    End Sub

    Private Sub tladdhuespedes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tladdhuespedes.Click
        ' Guests can be linked only once the registration is at least 60% complete.
        If Val(lblporcent.Text) < 60 Then
            MsgBox("¡Faltan parametros importantes por definir en el registro antes de incluir los huespedes!", MsgBoxStyle.Exclamation, "Faltan datos de registro para continuar")
            Exit Sub
        End If
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        'Agregar huespedes a la cuenta
        If Val(lblhuespedrequier.Text) <= Val(LblHuespedasign.Text) Then
            ' Adding stops once the assigned count reaches the required count. For example, with 2
            ' required and 2 assigned, no more guests can be added.
            MsgBox("¡Ya esta asignado el numero maximo de Huespedes en la Cuenta!", MsgBoxStyle.Exclamation, "Huespedes en cuenta " & lblhuespedrequier.Text & ", Incluidos: " & LblHuespedasign.Text)
            Exit Sub
        End If
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", MsgBoxStyle.Exclamation, "Proceso ya Aplicado")
            Exit Sub
        End If

        ' Closing and disposing an open Huespedes form first means the modal dialog opens as a
        ' fresh instance.
        If ModMain.FormIsOpenYet("Huespedes") Then
            Huespedes.Close()
            Huespedes.Dispose()
        End If
        ' Setting lblllamada to "adminpr" before ShowDialog lets the guest form know which caller
        ' opened it.
        Huespedes.lblllamada.Text = "adminpr" 'Llama desde el proceso para hacer los cambios
        Huespedes.ShowDialog()
        ' The chosen guest id is read from lbladdidhuesped after the dialog closes. A value of 0
        ' means nothing was picked.
        If Val(lbladdidhuesped.Text) = 0 Then
            MsgBox("¡No se seleccionó ningún huesped para vincular a cuenta!", MsgBoxStyle.Exclamation, "Error de vinculación")
            Exit Sub
        End If
        ' The guest record arrives as one pipe-delimited line. An empty result skips the linking
        ' step.
        Dim Datos As String = ObtenerDatosHuespeden1Linea(Val(lbladdidhuesped.Text), 0)
        If Not Datos = "" Then
            ' Appending "||||" adds four empty fields, so indexes past the returned fields read as
            ' "" instead of throwing. A line of 18 fields becomes 22 entries, which makes
            ' parts(20) reachable.
            Dim parts() As String = Split(Datos & "||||", "|")
            ' A guest flagged with 1 in field 6 is rejected, and field 7 shows the reason. The id
            ' is reset so the next attempt starts clean.
            If Val(parts(6)) = 1 Then
                MsgBox("¡El Huesped presenta una Observación o Bloqueo motivado a:" & vbCrLf & parts(7) & "!", MsgBoxStyle.Exclamation, "Huesped con Observación")
                lbladdidhuesped.Text = 0
                Exit Sub
            End If
            Dim EsPpal As Int32 = 0
            ' The first guest added to an empty grid becomes the principal guest (EsPpal = 1).
            If dbhuespedes.RowCount = 0 Then EsPpal = 1
            Dim pai38 As String = Amor.PaisNameSTR(Val(parts(18))) & "," & parts(20) & "," & parts(19)
            ' If fields 19 and 20 are both empty, pai38 ends in ",,", for example a country name
            ' followed by two empty fields. It is then rebuilt from fields 13, 15 and 14.
            If Microsoft.VisualBasic.Right(pai38, 2) = ",," Then pai38 = Amor.PaisNameSTR(Val(parts(13))) & "," & parts(15) & "," & parts(14)
            Dim idHab As Integer = Val(parts(0))
            ' The guest is stored with the stay dates and the stay type from cmbestadia. The grid
            ' is reloaded from the database only on success.
            If ModMain.AddHuespedinHabi(Val(lblidcta.Text), "", date1.Value, date2.Value, Amor.EstadiasINT(cmbestadia.Text), idHab, parts(1).ToUpper, Val(parts(3)), parts(2), Amor.PaisNameSTR(Val(parts(9))), parts(8), parts(10), parts(4), parts(5), parts(11), parts(12), Amor.PaisNameSTR(Val(parts(13))), parts(15), parts(14), parts(16), pai38, Val(parts(17)), EsPpal, isAnonimo) = True Then
                LlenarHuespedes(Val(lblidcta.Text))
            End If
        End If
        ' The selected id is cleared and the completion status recomputed whether or not the guest
        ' was stored.
        lbladdidhuesped.Text = 0
        CalcularStatusRegistro()
    End Sub

    ''' <summary>
    ''' The search text is trimmed and stripped of dots and dashes before lookup, so "12.345.678-9"
    ''' becomes "123456789". If fewer than 11 fields come back, parts(10) throws, and the catch
    ''' clears the client labels.
    ''' </summary>
    Friend Sub DatosClienteAqui(ByVal bfind As String, ByVal op As Integer)
        If bfind = "" Then Exit Sub
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        Dim Datos As String = ObtenerDatosdeClientes(bfind, op)
        Try
            If Datos = "" Then
                LimpiarClientes()
            Else
                Dim parts() As String = Split(Datos, "|")
                lblidcliente.Text = Val(parts(0))
                lblci.Text = parts(2)
                lblnombreCliente.Text = parts(1)
                lbldircliente.Text = parts(3)
                lbltelcliente.Text = parts(4)
                lblemailcliente.Text = parts(5)
                'Carga los datos de Identificación del Cliente
                lblidentifica.Text = DevIdentificaSTR(Val(parts(10)))
            End If
        Catch ex As Exception
            LimpiarClientes()
        End Try
    End Sub

    ''' <summary>
    ''' With lblaquienfactura at 0 the principal guest is billed, and lblidcliente is copied from
    ''' lblidhuesp. Otherwise the separately entered client is reloaded. LblCustomerAsign becomes 1
    ''' whenever a client id is set. The remove button is enabled only while the status is
    ''' "Incompleta".
    ''' </summary>
    Sub LLenarCliente()
        LblCustomerAsign.Text = 0
        tlremovecustom.Enabled = False
        If Val(lblaquienfactura.Text) = 0 Then
            'Factura el huesped principal
            lblhuespedo.Text = "Huesped"
            lblidcliente.Text = Val(lblidhuesp.Text)
            If Val(lblidcliente.Text) > 0 Then DatosHuespedesLocal(Val(lblidhuesp.Text), 0)
        Else
            'Factura el cliente opcionalmente he ingresado
            lblhuespedo.Text = "Cliente"
            ' The numeric id converts to the String parameter, so the dot and dash stripping has
            ' no effect on it.
            If Val(lblidcliente.Text) > 0 Then DatosClienteAqui(Val(lblidcliente.Text), 0)
        End If
        If Val(lblidcliente.Text) > 0 Then
            LblCustomerAsign.Text = 1
            If lblstatus.Text = "Incompleta" Then tlremovecustom.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The identification label is reset only when it is empty, so a value already shown is kept.
    ''' </summary>
    Private Sub LimpiarClientes()
        lblidcliente.Text = 0
        lblci.Text = ""
        lblnombreCliente.Text = ""
        lbldircliente.Text = ""
        lbltelcliente.Text = ""
        lblemailcliente.Text = ""
        If lblidentifica.Text = "" Then lblidentifica.Text = DevIdentificaSTR(0)
    End Sub

    Private Sub LimpiarHuespedes()
        lblidhuesp.Text = 0
        lblnamehuesp.Text = ""
        lblcihuesp.Text = ""
        lbltelhuesp.Text = ""
        lblemailhuesp.Text = ""
    End Sub

    ''' <summary>
    ''' Normalizes the search text the same way as DatosClienteAqui, but looks up a guest record.
    ''' The result fills the client labels, and any parsing error clears them.
    ''' </summary>
    Friend Sub DatosHuespedesLocal(ByVal bfind As String, ByVal op As Integer)
        If bfind = "" Then Exit Sub
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        Dim Datos As String = ObtenerDatosHuespeden1Linea(bfind, op)
        Try
            If Datos = "" Then
                LimpiarClientes()
            Else
                Dim parts() As String = Split(Datos, "|")
                lblidcliente.Text = Val(parts(0))
                lblci.Text = parts(2)
                lblnombreCliente.Text = parts(1)
                lbldircliente.Text = parts(3)
                lbltelcliente.Text = parts(4)
                lblemailcliente.Text = parts(5)
                'Carga los datos de Identificación del Cliente
                lblidentifica.Text = DevIdentificaSTR(Val(parts(3)))
            End If
        Catch ex As Exception
            LimpiarClientes()
        End Try
    End Sub

    Private Sub tlquitarhuesped_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlquitarhuesped.Click
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        Dim R As String = MsgBox("¿Desea Eliminar este huesped de la cuenta actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar huesped")
        If R = vbNo Then Exit Sub
        ' Column 15 of the selected row Slrow2 holds the guest id. The link is removed only for
        ' this account, and the guest's status is then reset to 0 through UpdateHuespedSt.
        If CrearVarios("DELETE FROM hostinhab where hidhuesped=" & Val(dbhuespedes.Item(15, Slrow2).Value) & " and hidcta=" & Val(lblidcta.Text) & ";", 0) = True Then
            'Eliminó el Registro del Huesped en la cuenta, ahora actualizar el estatus de huesped disponible
            UpdateHuespedSt(Val(dbhuespedes.Item(15, Slrow2).Value), 0)
            ' The grid is cleared outright when one row is left. Otherwise the selected row is
            ' removed. It is reloaded from the database right after in either case.
            If dbhuespedes.Rows.Count = 1 Then
                dbhuespedes.Rows.Clear()
            Else
                dbhuespedes.Rows.RemoveAt(Slrow2)
            End If
            MsgBox("¡Huesped Removido Satisfactoriamente!", MsgBoxStyle.Information, "Removido de la cuenta actual")
            LlenarHuespedes(Val(lblidcta.Text))
            ' Totals, completion status and the guest toolbar state are refreshed after the
            ' removal.
            SumarReservacion()
            CalcularStatusRegistro()
            HlLooks(False)
        End If
    End Sub

    Private Sub tlaplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlaplicar.Click
        If tlsave.Enabled = True Then Exit Sub
        ' Recomputing first makes sure the 100% check uses current data.
        CalcularStatusRegistro()
        'no se puede procesar si faltan datos por definir
        If Val(lblporcent.Text) < 100 Then
            MsgBox("¡El registro debe estar al 100% para aplicar el Check-IN!", MsgBoxStyle.Exclamation, "Datos de registro incompletos")
            Exit Sub
        End If
        ' The check-in date may not be later than the date held in Main.lblfecaja.
        If date1.Value > CDate(Main.lblfecaja.Text) Then
            MsgBox("La fecha de Check-IN no puede ser Mayor que la fecha de Hoy", MsgBoxStyle.Exclamation, "Error en Fecha de Check-IN")
            Exit Sub
        End If
        'Obtiene el carro asociado como cochera
        Dim xcar As Int32 = 1 ' 1=cocheras dispone, 0=no dispone
        ' xcar goes to the status update: it is 1 when no car is linked and 0 as soon as the car
        ' grid has any row.
        If dbcars.RowCount > 0 Then xcar = 0

        If FctToCheckIn = True Then
            MsgBox("¡Es necesario Facturar antes de continuar el Check-IN!", MsgBoxStyle.Exclamation, "Proceso en Desarrollo")
        End If

        'Para el check-IN por este proceso OBLIGATORIO debe estar pagado en su totalidad
        If isAnonimo = 0 Then
            ' Applies only to non-anonymous accounts. When a deposit is required, none is recorded
            ' and FctToCheckIn is False, PrepararAbono runs, and the check-in aborts if the
            ' deposit is still 0.
            If ExigeAbonoinchkIN = True And CDbl(lblPreAbono.Text) = 0 And FctToCheckIn = False Then
                MsgBox("¡Es necesario Realizar el Pago del monto total para procesar el Check-IN!", MsgBoxStyle.Exclamation, "Falta el abono a la deuda")
                PrepararAbono()
                If CDbl(lblPreAbono.Text) = 0 Then
                    MsgBox("¡No se ha recibido el abono!", MsgBoxStyle.Exclamation, "Falta el abono a la deuda")
                    Exit Sub
                End If
            End If
        End If

        'A continuación procesamos el registro
        TimeProcess(cmbestadia.Text)
        ' Sets status 3 with the total, the entry and exit times and the car flag. Only on success
        ' is the account reloaded and the guest list saved from date1. Anonymous accounts then
        ' start auto-registration with mode 2.
        If ChangueStatusProcessIni(Val(lblidcta.Text), 3, CDbl(lbltotaltodo.Text), lblhingreso.Text, lblhsalida.Text, xcar) = True Then
            'Ahora hay que ingresar los datos en la lista de huespedes a los que se pueda hacer acceso por el "Validador"
            FindCuentaLocal(Val(lblidcta.Text))
            SavehuespedlistAdd(date1.Value)
            If isAnonimo = 1 Then
                iniciarAutoRegistro(2)
            Else
                MsgBox("¡Ya puede dar acceso a los huespedes a la habitación", MsgBoxStyle.Information, "Acceso garantizado a las habitaciones")
            End If
        End If
        ' The status recompute and the log entry run whether or not the status update succeeded.
        CalcularStatusRegistro()
        TrazasLogs("Inicio de Check-IN|Pedido: " & LblPedido.Text & "|Total Cuenta x " & My_Formati(CDbl(lbltotalcuenta.Text), decTot, 1))
    End Sub

    Function ChangueStatusProcessIni(ByVal idreserv1 As Integer, ByVal nstatus As Int16, ByVal mtotal As Double, ByVal hentrada As String, ByVal hsalida As String, ByVal ncarro As Int16) As Boolean
        ' Colons are stripped from the times, so "14:00" is stored as "1400". The amount is
        ' formatted by PrepararMontosDBLparaDB, and the result is whatever CrearVarios reports.
        If CrearVarios("Update prereserv Set prstatus=" & nstatus & ",prhin='" & Replace(hentrada, ":", "") & "',prhout='" & Replace(hsalida, ":", "") & "',prtotal=" & PrepararMontosDBLparaDB(mtotal) & ",pcarro=" & ncarro & " where prid=" & idreserv1 & ";", 0) = True Then Return True
        Return False
    End Function

    Function ChangueStatusProcessFCT(ByVal idreserv1 As Integer, ByVal nstatus As Int16, ByVal mtotal As Double, ByVal hsalida As String) As Boolean
        ' Same update as ChangueStatusProcessIni, but it leaves the entry time and the car flag
        ' untouched.
        If CrearVarios("Update prereserv Set prstatus=" & nstatus & ",prhout='" & Replace(hsalida, ":", "") & "',prtotal=" & PrepararMontosDBLparaDB(mtotal) & " where prid=" & idreserv1 & ";", 0) = True Then Return True
        Return False
    End Function

    Function ChangueStatusFin(ByVal idreserv1 As Integer, ByVal mtotal As Double) As Boolean
        ' Sets status 4 and writes the same amount to both total and prabono, which records the
        ' account as fully paid.
        If CrearVarios("Update prereserv Set prstatus=4,prtotal=" & PrepararMontosDBLparaDB(mtotal) & ",prabono=" & PrepararMontosDBLparaDB(mtotal) & " where prid=" & idreserv1 & ";", 0) = True Then Return True
        Return False
    End Function

    Private Sub chkcarro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcarro.CheckedChanged
        ' Reacts only to user changes, because code-driven changes happen while the box is not
        ' focused. Checking it while cars are linked is undone at once.
        If chkcarro.Focused = False Then Exit Sub
        If chkcarro.CheckState = CheckState.Checked And dbcars.RowCount > 0 Then chkcarro.CheckState = CheckState.Unchecked
        CalcularStatusRegistro()
    End Sub

    Private Sub tladdcars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tladdcars.Click
        'Vinculación de carros a la cuenta
        If Val(lblporcent.Text) < 60 Then
            MsgBox("¡Faltan parametros importantes por definir en el registro antes de incluir los huespedes!", MsgBoxStyle.Exclamation, "Faltan datos de registro para continuar")
            Exit Sub
        End If
        If tlsave.Enabled = True Then Exit Sub
        If Val(lblidcta.Text) = 0 Then Exit Sub
        ' A checked chkcarro blocks linking vehicles.
        If chkcarro.CheckState = CheckState.Checked Then Exit Sub
        Vehiculos.lblllamada.Text = "adminpr"
        Vehiculos.ShowDialog()
        ' An empty lbladdidcars after the dialog means no vehicle was chosen. The id is passed on
        ' as text.
        If lbladdidcars.Text = "" Then
            MsgBox("¡No se seleccionó ningún Vehiculo para vincular a cuenta!", MsgBoxStyle.Exclamation, "Error de vinculación")
            Exit Sub
        End If
        Dim Extras As String = ""
        Dim EsPpal As Int32 = 0
        ' The car is linked with empty extras, mode 1 and EsPpal 0. The grid is reloaded only on
        ' success.
        If UpdateCarsInHab(lbladdidcars.Text, Val(lblidcta.Text), Extras, date1.Value, 1, EsPpal) = True Then LlenarCars(Val(lblidcta.Text))
        lbladdidcars.Text = ""
        CalcularStatusRegistro()
    End Sub

    Private Function LlenarCars(ByVal dinucta As Integer) As Boolean
        ' Clearing the columns also removes every row. The grid is rebuilt with an image column
        ' plus seven text columns before any data loads.
        dbcars.Columns.Clear()
        Dim colum0 As New DataGridViewImageColumn()
        colum0.Name = "0"
        colum0.HeaderText = "."
        dbcars.Columns.Clear()
        dbcars.Columns.Add(colum0)
        dbcars.Columns.Add(1, "Placa")
        dbcars.Columns.Add(2, "Marca")
        dbcars.Columns.Add(3, "Modelo")
        dbcars.Columns.Add(4, "Año")
        dbcars.Columns.Add(5, "Color")
        dbcars.Columns.Add(6, "Extras")
        dbcars.Columns.Add(7, "Lugar")

        dbcars.Columns(0).Width = 40
        dbcars.Columns(1).Width = 150
        dbcars.Columns(2).Width = 150
        dbcars.Columns(4).Width = 50
        dbcars.Columns(5).Width = 100
        ' An account of 0 leaves only the empty columns. LblTotalcarsAsign is not reset on this
        ' path.
        If dinucta = 0 Then Return False
        LblTotalcarsAsign.Text = 0
        ' If the connection fails, Exit Function returns the default False.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim DtI As String = " where hcidcta=" & dinucta
            ' Cars are listed in order of make and then model.
            MyCommand.CommandText = "select * from hostcars" & DtI & " order by hcmarca asc,hcmodelo asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Res As Boolean = False
            dbcars.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Each row is added with an empty image cell, which is then set to the car
                    ' icon, and the row height is set to 35.
                    dbcars.Rows.Add(Nothing, MyData.Rows(i)("hcplaca").ToString, MyData.Rows(i)("hcmarca").ToString.ToUpper, MyData.Rows(i)("hcmodelo").ToString, MyData.Rows(i)("hcyear").ToString, MyData.Rows(i)("hccolor").ToString, MyData.Rows(i)("hcotros").ToString, MyData.Rows(i)("hcpuesto").ToString)
                    dbcars.Rows(dbcars.RowCount - 1).Cells(0).Value = My.Resources.car
                    dbcars.Rows(dbcars.RowCount - 1).Height = 35
                Next
                ' The result is True only when at least one car was loaded.
                Res = True
            End If
            CN_Close(CoN)
            ' LblTotalcarsAsign shows the loaded row count. Any exception closes the connection
            ' and returns False.
            LblTotalcarsAsign.Text = dbcars.RowCount
            Return Res
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
End Class
