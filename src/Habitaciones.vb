''' <summary>
''' Rooms and other spaces (table habitas): code, type, category, description, location, beds,
''' default price plan, occupancy and cleaning state, and the room's picture in Places\.
''' From the main menu and the lobby it is the rooms master: rooms are created (one by one, or in
''' a batch through HabLote after a model room), edited and deleted. Opened with lblllamada set
''' to "adminpr", "checkinNew", "changehab" or "reserva" (Reservaciones) it is a room picker: it
''' lists the free rooms the calling window can take and hands the chosen one to it.
''' </summary>
Public Class Habitaciones
    Dim slrow As Integer
    ''' <summary>
    ''' Save mode: 0 creates the room in lblcode, 1 updates it.
    ''' </summary>
    Dim toacc As Integer = 1
    Dim amor As New Funcioncitas_Htl
    ''' <summary>
    ''' Stay dates of a picker call; only rooms with no lock in those days are offered.
    ''' </summary>
    Dim Desde As Date = Today
    Dim Hasta As Date = Today
    Dim HayFechas As Boolean = False
    ''' <summary>
    ''' Room to show when the window opens (the lobby's double-click).
    ''' </summary>
    Dim HabInicial As String = ""

    ''' <summary>
    ''' Sets the window up for its caller before it is shown. llamada goes to lblllamada (the
    ''' caller's name). seleccion 1 makes it a picker for the stay from dato1 to dato2; 0 opens
    ''' the master with the room dato1 on show (dato2 is the caller's date).
    ''' </summary>
    Friend Sub PreparaEntornoHab(ByVal llamada As String, ByVal seleccion As Integer, ByVal dato1 As Object, ByVal dato2 As Object)
        lblllamada.Text = llamada
        HayFechas = False
        HabInicial = ""
        If seleccion = 1 Then
            If IsDate(dato1) And IsDate(dato2) Then
                Desde = CDate(dato1)
                Hasta = CDate(dato2)
                HayFechas = True
            End If
        Else
            HabInicial = If(dato1, "").ToString
        End If
    End Sub

    Private Function EsSelector() As Boolean
        Return lblllamada.Text = "adminpr" Or lblllamada.Text = "checkinNew" Or lblllamada.Text = "changehab" Or lblllamada.Text = "reserva"
    End Function

    Private Sub Habitaciones_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub Habitaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.BackColor = MyColorDordaBex
        db1.Columns.Clear()
        For Each titulo As String In New String() {"Código", "Tipo", "Categoría", "Descripción", "Ubicación", "Estado", "Limpieza", "Plan"}
            db1.Columns.Add(titulo, titulo)
        Next
        cmbtipo.Items.Clear()
        For i As Integer = 1 To 5
            cmbtipo.Items.Add(TiposHabitacionesSTR(i))
        Next
        cmbnrocamas.Items.Clear()
        For i As Integer = 1 To 12
            cmbnrocamas.Items.Add(CategoriasHabitacionesSTR(i))
        Next
        cmbubica.Items.Clear()
        For i As Integer = 0 To 3
            cmbubica.Items.Add(UbicaHabSTR(i))
        Next
        cmbstatus.Items.Clear()
        For i As Integer = 0 To 3
            cmbstatus.Items.Add(amor.HabStatusSTR(i))
        Next
        cmbclean.Items.Clear()
        cmbclean.Items.Add(amor.HabStatusCleanSTR(0))
        cmbclean.Items.Add(amor.HabStatusCleanSTR(1))
        ListarPlanes()

        Dim selector As Boolean = EsSelector()
        tlseleccionar.Visible = selector
        tlnuevo.Visible = Not selector
        tleditar.Visible = Not selector
        tlguardar.Visible = Not selector
        tlcancelar.Visible = Not selector
        tleliminar.Visible = Not selector
        tllote.Visible = Not selector
        tlimagen.Visible = Not selector
        If selector Then
            Me.Text = "Seleccionar Habitación"
            If HayFechas Then Me.Text &= " libre del " & Desde.ToString("dd/MM/yyyy") & " al " & Hasta.ToString("dd/MM/yyyy")
        End If

        LimpiarHab()
        Ctrls_block(True)
        ListarHabitas()
        If HabInicial <> "" Then
            txtcode.Text = HabInicial
            FindHabita(HabInicial)
        End If
    End Sub

    ''' <summary>
    ''' The price plans offered as a room's default plan, as "id - description".
    ''' </summary>
    Private Sub ListarPlanes()
        cmbplan.Items.Clear()
        cmbplan.Items.Add("0 - Ninguno")
        Dim t As DataTable = ConsultaParam("SELECT pidplan,pdes FROM planes ORDER BY pidplan")
        For Each r As DataRow In t.Rows
            cmbplan.Items.Add(Val(r("pidplan").ToString) & " - " & r("pdes").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Lists the rooms. The master lists them all, or those whose code or description holds the
    ''' text of txtcode. A picker lists the free rooms (hstatusbusy 0) of the type and category
    ''' the caller asks for, without a lock in the stay's days; at check-in the rooms already
    ''' held for the account are offered too.
    ''' </summary>
    Private Sub ListarHabitas()
        db1.Rows.Clear()
        Dim sql As String = "SELECT hcode,htipo,hcat,hdes,hubica,hidplan,hstatusbusy,hclean,hreserva FROM habitas WHERE 1=1"
        Dim pares As New List(Of Object)
        Dim ntipo As Integer = 0, ncat As Integer = 0, ncuenta As Integer = 0
        Select Case lblllamada.Text
            Case "adminpr"
                ntipo = TiposHabitacionesINT(AdminProceso.cmbtipo.Text)
                ncat = CategoriasHabitacionesINT(AdminProceso.cmbnrocamas.Text)
            Case "checkinNew"
                ntipo = TiposHabitacionesINT(CheckInOutDone.lblTipoHabitacion.Text)
                ncat = CategoriasHabitacionesINT(CheckInOutDone.lblNrocamas.Text)
                ncuenta = CInt(Val(CheckInOutDone.lblNroCuenta.Text))
            Case "reserva"
                ntipo = TiposHabitacionesINT(Reservaciones.cmbtipo.Text)
                ncat = CategoriasHabitacionesINT(Reservaciones.cmbnrocamas.Text)
        End Select
        If EsSelector() Then
            If ncuenta > 0 Then
                sql &= " AND (hstatusbusy=0 OR hreserva=@cta)" : pares.Add("@cta") : pares.Add(ncuenta)
            Else
                sql &= " AND hstatusbusy=0"
            End If
            If ntipo > 0 Then sql &= " AND htipo=@t" : pares.Add("@t") : pares.Add(ntipo)
            If ncat > 0 Then sql &= " AND hcat=@c" : pares.Add("@c") : pares.Add(ncat)
        ElseIf txtcode.Text.Trim <> "" And HabInicial = "" Then
            sql &= " AND (hcode LIKE @b OR hdes LIKE @b)" : pares.Add("@b") : pares.Add("%" & txtcode.Text.Trim & "%")
        End If
        Dim t As DataTable = ConsultaParam(sql & " ORDER BY hcat,hcode", pares.ToArray)
        For Each r As DataRow In t.Rows
            Dim code As String = r("hcode").ToString
            If EsSelector() And HayFechas Then
                Dim propia As Boolean = ncuenta > 0 And Val(r("hreserva").ToString) = ncuenta
                If Not propia AndAlso FindReservaTimes(code, Desde.ToString, Hasta.ToString) Then Continue For
            End If
            db1.Rows.Add(code, TiposHabitacionesSTR(CInt(Val(r("htipo").ToString))), CategoriasHabitacionesSTR(CInt(Val(r("hcat").ToString))),
                         r("hdes").ToString.ToUpper, UbicaHabSTR(CInt(Val(r("hubica").ToString))), amor.HabStatusSTR(CInt(Val(r("hstatusbusy").ToString))),
                         amor.HabStatusCleanSTR(CInt(Val(r("hclean").ToString))), Val(r("hidplan").ToString))
        Next
        lblencontradas.Text = db1.RowCount & " Encontradas"
    End Sub

    ''' <summary>
    ''' Shows the room bfind in the detail panel. False when there is no such room; the panel is
    ''' then left empty.
    ''' </summary>
    Friend Function FindHabita(ByVal bfind As String) As Boolean
        LimpiarHab()
        Ctrls_block(True)
        If bfind = "" Then Return False
        Dim t As DataTable = ConsultaParam("SELECT * FROM habitas WHERE hcode=@c", "@c", bfind)
        If t.Rows.Count = 0 Then Return False
        Dim r As DataRow = t.Rows(0)
        lblcode.Text = r("hcode").ToString
        cmbtipo.Text = TiposHabitacionesSTR(CInt(Val(r("htipo").ToString)))
        cmbnrocamas.Text = CategoriasHabitacionesSTR(CInt(Val(r("hcat").ToString)))
        txtdes.Text = r("hdes").ToString
        cmbubica.Text = UbicaHabSTR(CInt(Val(r("hubica").ToString)))
        txtubicainf.Text = r("hubicainf").ToString
        nbed.Value = Math.Max(nbed.Minimum, Math.Min(nbed.Maximum, CDec(Val(r("hnbed").ToString))))
        cmbstatus.Text = amor.HabStatusSTR(CInt(Val(r("hstatusbusy").ToString)))
        cmbclean.Text = amor.HabStatusCleanSTR(CInt(Val(r("hclean").ToString)))
        Dim idplan As Integer = CInt(Val(r("hidplan").ToString))
        cmbplan.SelectedIndex = 0
        For i As Integer = 0 To cmbplan.Items.Count - 1
            If Val(cmbplan.Items(i).ToString) = idplan Then cmbplan.SelectedIndex = i
        Next
        lblreserva.Text = If(Val(r("hreserva").ToString) > 0, "Cuenta Nro. " & Val(r("hreserva").ToString), "")
        MostrarPicture()
        toacc = 1
        tleditar.Enabled = True
        tleliminar.Enabled = True
        tllote.Enabled = True
        tlimagen.Enabled = True
        Return True
    End Function

    Private Sub MostrarPicture()
        pbpicture.Image = Nothing
        If lblcode.Text = "" Then Exit Sub
        If Not My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Places\" & lblcode.Text & ".jpg") Then Exit Sub
        pbpicture.Image = Returnimage(lblcode.Text, RutaMain.ToString & EmpFolder & "Places\", ".jpg")
    End Sub

    Private Sub LimpiarHab()
        lblcode.Text = ""
        cmbtipo.SelectedIndex = -1
        cmbnrocamas.SelectedIndex = -1
        txtdes.Text = ""
        cmbubica.Text = UbicaHabSTR(0)
        txtubicainf.Text = ""
        nbed.Value = nbed.Minimum
        If cmbplan.Items.Count > 0 Then cmbplan.SelectedIndex = 0
        cmbstatus.Text = amor.HabStatusSTR(0)
        cmbclean.Text = amor.HabStatusCleanSTR(0)
        lblreserva.Text = ""
        pbpicture.Image = Nothing
        tleditar.Enabled = False
        tleliminar.Enabled = False
        tllote.Enabled = False
        tlimagen.Enabled = False
    End Sub

    ''' <summary>
    ''' True locks the detail fields for browsing; False opens them for editing, with Save and
    ''' Cancel on.
    ''' </summary>
    Private Sub Ctrls_block(ByVal truep As Boolean)
        For Each c As Control In New Control() {cmbtipo, cmbnrocamas, txtdes, cmbubica, txtubicainf, nbed, cmbplan, cmbstatus, cmbclean}
            c.Enabled = Not truep
        Next
        tlguardar.Enabled = Not truep
        tlcancelar.Enabled = Not truep
        tlnuevo.Enabled = truep
        db1.Enabled = truep
        txtcode.Enabled = truep
    End Sub

    ''' <summary>
    ''' Creates the room whose code is in lblcode with the type, category and other values of the
    ''' detail panel, free and clean. False when the code is empty or already used, or the
    ''' database refuses it. HabLote calls it once per code of a batch.
    ''' </summary>
    Friend Function CrearHabitacion() As Boolean
        Dim code As String = lblcode.Text.Trim
        If code = "" Then Return False
        If ConsultaParam("SELECT hcode FROM habitas WHERE hcode=@c", "@c", code).Rows.Count > 0 Then Return False
        Return EjecutaParam("INSERT INTO habitas(hcode,htipo,hcat,hdes,hubica,hubicainf,hnbed,hidplan,hstatusbusy,hclean,hreserva,hfecha)" &
                            " VALUES(@c,@t,@k,@d,@u,@ui,@b,@p,0,0,0,@f)",
                            "@c", code, "@t", TiposHabitacionesINT(cmbtipo.Text), "@k", CategoriasHabitacionesINT(cmbnrocamas.Text), "@d", txtdes.Text.Trim,
                            "@u", amor.UbicaHabINT(cmbubica.Text), "@ui", txtubicainf.Text.Trim, "@b", CInt(nbed.Value), "@p", CInt(Val(cmbplan.Text)),
                            "@f", FechaDeTrabajo())
    End Function

    Private Function GuardarHabitacion() As Boolean
        Return EjecutaParam("UPDATE habitas SET htipo=@t,hcat=@k,hdes=@d,hubica=@u,hubicainf=@ui,hnbed=@b,hidplan=@p,hstatusbusy=@s,hclean=@l WHERE hcode=@c",
                            "@t", TiposHabitacionesINT(cmbtipo.Text), "@k", CategoriasHabitacionesINT(cmbnrocamas.Text), "@d", txtdes.Text.Trim,
                            "@u", amor.UbicaHabINT(cmbubica.Text), "@ui", txtubicainf.Text.Trim, "@b", CInt(nbed.Value), "@p", CInt(Val(cmbplan.Text)),
                            "@s", amor.HabStatusINT(cmbstatus.Text), "@l", amor.HabStatusCleanINT(cmbclean.Text), "@c", lblcode.Text)
    End Function

    Private Sub txtcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcode.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            HabInicial = ""
            If Not EsSelector() Then ListarHabitas()
            If FindHabita(txtcode.Text.Trim) = False And db1.RowCount = 1 Then FindHabita(db1.Item(0, 0).Value.ToString)
        End If
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 OrElse db1.CurrentRow Is Nothing Then Exit Sub
        slrow = db1.CurrentRow.Index
        FindHabita(db1.Item(0, slrow).Value.ToString)
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.RowCount = 0 OrElse db1.CurrentRow Is Nothing Then Exit Sub
        slrow = db1.CurrentRow.Index
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then FindHabita(db1.Item(0, slrow).Value.ToString)
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.RowCount = 0 OrElse db1.CurrentRow Is Nothing Then Exit Sub
        slrow = db1.CurrentRow.Index
        ' After the grid's event: a picker closes and disposes this window, and Mono's grid still
        ' uses its handle after the event.
        BeginInvoke(New MethodInvoker(AddressOf Laccion1))
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If db1.RowCount = 0 OrElse db1.CurrentRow Is Nothing Then Exit Sub
            slrow = db1.CurrentRow.Index
            BeginInvoke(New MethodInvoker(AddressOf Laccion1))
        End If
    End Sub

    ''' <summary>
    ''' A picker hands the room of the chosen row to its caller and closes; the master shows it.
    ''' </summary>
    Private Sub Laccion1()
        If db1.RowCount = 0 Then Exit Sub
        If slrow < 0 Or slrow >= db1.RowCount Then Exit Sub
        Dim code As String = db1.Item(0, slrow).Value.ToString
        Select Case lblllamada.Text
            Case "adminpr"
                ' The reservation process checks the room and its dates and takes its plan.
                If AdminProceso.ObtieneDatosHabitaNro(code) Then
                    Me.Close()
                Else
                    MsgBox("¡La Habitación " & code & " no está disponible para las fechas de la reservación!", MsgBoxStyle.Exclamation, "No hay disponibilidad")
                End If
            Case "checkinNew"
                Dim t As DataTable = ConsultaParam("SELECT hdes,hidplan FROM habitas WHERE hcode=@c", "@c", code)
                If t.Rows.Count = 0 Then Exit Sub
                CheckInOutDone.lblnrohab.Text = code
                CheckInOutDone.lblhabdescribe.Text = t.Rows(0)("hdes").ToString.ToUpper
                If Val(t.Rows(0)("hidplan").ToString) > 0 Then CheckInOutDone.lblidplan.Text = Val(t.Rows(0)("hidplan").ToString)
                CheckInOutDone.MostrarPictureHabitacion()
                Me.Close()
            Case "changehab"
                ' The room change grid keeps the type and category texts beside the new room.
                EditChangeHabit.lblnrohab.Text = code
                EditChangeHabit.lblhabdescribe.Text = db1.Item(1, slrow).Value.ToString
                EditChangeHabit.lblubica.Text = db1.Item(2, slrow).Value.ToString
                Me.Close()
            Case "reserva"
                ' The reservation takes the room and its default price plan.
                Dim t As DataTable = ConsultaParam("SELECT hdes,hubica,hidplan FROM habitas WHERE hcode=@c", "@c", code)
                If t.Rows.Count = 0 Then Exit Sub
                Reservaciones.lblnrohab.Text = code
                Reservaciones.lblhabdescribe.Text = t.Rows(0)("hdes").ToString.ToUpper
                Reservaciones.lblubica.Text = UbicaHabSTR(CInt(Val(t.Rows(0)("hubica").ToString)))
                If Val(t.Rows(0)("hidplan").ToString) > 0 Then Reservaciones.DefinirPlanenBase(CInt(Val(t.Rows(0)("hidplan").ToString)))
                Me.Close()
            Case Else
                FindHabita(code)
        End Select
    End Sub

    Private Sub tlseleccionar_Click(sender As Object, e As EventArgs) Handles tlseleccionar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        slrow = db1.CurrentRow.Index
        Laccion1()
    End Sub

    Private Sub tlnuevo_Click(sender As Object, e As EventArgs) Handles tlnuevo.Click
        Dim code As String = Replace(txtcode.Text.Trim.ToUpper, "'", "")
        If code = "" Then
            MsgBox("¡Escriba el Código de la nueva Habitación en la casilla Código!", MsgBoxStyle.Exclamation, "Nueva Habitación")
            txtcode.Focus()
            Exit Sub
        End If
        If ConsultaParam("SELECT hcode FROM habitas WHERE hcode=@c", "@c", code).Rows.Count > 0 Then
            MsgBox("¡Ya existe la Habitación " & code & "!", MsgBoxStyle.Exclamation, "Nueva Habitación")
            FindHabita(code)
            Exit Sub
        End If
        LimpiarHab()
        lblcode.Text = code
        toacc = 0
        Ctrls_block(False)
        cmbstatus.Enabled = False
        cmbtipo.Focus()
    End Sub

    Private Sub tleditar_Click(sender As Object, e As EventArgs) Handles tleditar.Click
        If lblcode.Text = "" Then Exit Sub
        toacc = 1
        Ctrls_block(False)
        cmbtipo.Focus()
    End Sub

    Private Sub tlcancelar_Click(sender As Object, e As EventArgs) Handles tlcancelar.Click
        Dim code As String = lblcode.Text
        If toacc = 0 Then code = ""
        toacc = 1
        If Not FindHabita(code) Then
            LimpiarHab()
            Ctrls_block(True)
        End If
    End Sub

    Private Sub tlguardar_Click(sender As Object, e As EventArgs) Handles tlguardar.Click
        If lblcode.Text = "" Then Exit Sub
        If TiposHabitacionesINT(cmbtipo.Text) = 0 Then
            MsgBox("¡Debe seleccionar el Tipo de Habitación o Lugar!", MsgBoxStyle.Exclamation, "Faltan los tipos")
            cmbtipo.Focus()
            Exit Sub
        End If
        If CategoriasHabitacionesINT(cmbnrocamas.Text) = 0 Then
            MsgBox("¡Debe seleccionar la categoria de habitaciones primero!", MsgBoxStyle.Exclamation, "Faltan las categorías")
            cmbnrocamas.Focus()
            Exit Sub
        End If
        HRespA = False
        Seguro(52, "Modificar Habitaciones (" & lblcode.Text & ")")
        If HRespA = False Then Exit Sub
        Dim ok As Boolean
        If toacc = 0 Then ok = CrearHabitacion() Else ok = GuardarHabitacion()
        If Not ok Then
            MsgBox("¡No se pudo guardar la Habitación " & lblcode.Text & "!", MsgBoxStyle.Exclamation, "Habitaciones")
            Exit Sub
        End If
        MsgBox("¡Habitación " & lblcode.Text & " guardada satisfactoriamente!", MsgBoxStyle.Information, "Habitaciones")
        Dim code As String = lblcode.Text
        toacc = 1
        ListarHabitas()
        FindHabita(code)
    End Sub

    Private Sub tleliminar_Click(sender As Object, e As EventArgs) Handles tleliminar.Click
        If lblcode.Text = "" Then Exit Sub
        Dim estado As Integer = amor.HabStatusINT(cmbstatus.Text)
        If estado = 1 Or estado = 2 Then
            MsgBox("¡La Habitación " & lblcode.Text & " está " & cmbstatus.Text & " y no se puede eliminar!", MsgBoxStyle.Exclamation, "Eliminar Habitación")
            Exit Sub
        End If
        If MsgBox("¿Desea eliminar la Habitación " & lblcode.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Habitación") = MsgBoxResult.No Then Exit Sub
        HRespA = False
        Seguro(123, "Eliminar Habitación (" & lblcode.Text & ")")
        If HRespA = False Then Exit Sub
        If EjecutaParam("DELETE FROM habitas WHERE hcode=@c", "@c", lblcode.Text) Then
            LimpiarHab()
            ListarHabitas()
        End If
    End Sub

    Private Sub tllote_Click(sender As Object, e As EventArgs) Handles tllote.Click
        ' The room on show is the model: the batch takes its values and numbers the new codes
        ' after its code.
        If lblcode.Text = "" Or toacc = 0 Then Exit Sub
        HRespA = False
        Seguro(52, "Crear lote de Habitaciones")
        If HRespA = False Then Exit Sub
        HabLote.lblmodelo.Text = lblcode.Text
        HabLote.lblcode.Text = lblcode.Text
        HabLote.ShowDialog()
        ListarHabitas()
    End Sub

    Private Sub tlimagen_Click(sender As Object, e As EventArgs) Handles tlimagen.Click
        If lblcode.Text = "" Or toacc = 0 Then Exit Sub
        Dim cesta As New OpenFileDialog
        cesta.Title = "Seleccionar Imagen de la Habitación " & lblcode.Text
        cesta.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        If cesta.ShowDialog <> DialogResult.OK Then Exit Sub
        Try
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Places")
        Catch ex As Exception
        End Try
        pbpicture.Image = Nothing
        If CambiarImagePr(cesta.FileName, 400, 300, RutaMain.ToString & EmpFolder & "Places\" & lblcode.Text & ".jpg") Then
            MostrarPicture()
        Else
            MsgBox("¡No se puede asociar esta imagen a la Habitación " & lblcode.Text & "!", MsgBoxStyle.Exclamation, "Imagen de Habitación")
        End If
    End Sub

    Private Sub pbpicture_Click(sender As Object, e As EventArgs) Handles pbpicture.Click
        If pbpicture.Image Is Nothing Then Exit Sub
        invImagenB.pb1.Image = Returnimage(lblcode.Text, RutaMain.ToString & EmpFolder & "Places\", ".jpg")
        invImagenB.Text = cmbtipo.Text & " - " & UCase(lblcode.Text)
        invImagenB.Show()
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub
End Class
