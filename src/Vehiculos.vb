''' <summary>
''' Looks up vehicles by plate in the hostcars table, lists the matches in the grid db1, shows one
''' vehicle in the detail tab, and lets the user create, edit or delete it. Pressing Enter in
''' txtsearch fills the grid through ListarCars. Choosing a row runs Laccion1, which either hands
''' the plate back to CheckInOutDone or reloads the record through FindCars, which leaves it in
''' MyData for mi_carga to copy into the detail controls. The field toacc carries the save mode
''' between toolbar clicks. Ctrls_block switches between browsing, with the grid and search enabled,
''' and editing, with the detail fields unlocked.
''' </summary>
Public Class Vehiculos
    ''' <summary>
    ''' Index of the grid row last clicked or reached by keyboard. Laccion1 reads its cells from
    ''' this row, and until a row is chosen it stays 0, which is the first row.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Save mode: 0 makes the next save an insert and 1 makes it an update of the shown plate. Only
    ''' cmdedit_Click sets it to 1; save, cancel and new all put it back to 0.
    ''' </summary>
    Dim toacc As Integer
    ''' <summary>
    ''' Helper instance used to fill the combo lists, to record newly saved combo values, and to
    ''' turn the hcstway status number into the text shown.
    ''' </summary>
    Dim amor As New Funcioncitas_Htl
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub Vehiculo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing while closing means this instance cannot be shown again, so each opening needs
        ' a new Vehiculos.
        Me.Dispose()
    End Sub
    Private Sub Vehiculos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel2.BackColor = MyColorDordaBex
        ' These four keys are the same ones that the save passes to IncluirCaractVehiculo, so a
        ' value saved once is offered in the lists on later loads.
        amor.ListarCaracVehiculos("mark", cmbmarca)
        amor.ListarCaracVehiculos("model", cmbmodelo)
        amor.ListarCaracVehiculos("color", cmbcolor)
        amor.ListarCaracVehiculos("ayear", cmbyear)
        ' Starts with blank detail fields, an account and place of 0, and the status text for 0.
        mi_carga(False)
        ' Mono's tool strip sizes a text box by the text it holds: the designer's width is kept as
        ' its least width, or the empty plate box would not show.
        txtsearch.TextBox.MinimumSize = New Size(150, 0)
        txtsearch.Focus()
    End Sub
    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Enter starts the search. An empty box does nothing here, so listing every vehicle goes
        ' through the menu item instead.
        If e.KeyChar = Chr(13) Then
            If txtsearch.Text = vbNullString Then Exit Sub
            ListarCars(txtsearch.Text)
        End If
    End Sub
    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        ' A plain click only records the row; acting on it needs a double click or Enter.
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        ' After the grid's event: picking for check-in closes and disposes this window, and Mono's
        ' grid still uses its handle after the event.
        BeginInvoke(New MethodInvoker(AddressOf Laccion1))
    End Sub
    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then Exit Sub
            ' Deferred for the same reason as the double click, since Laccion1 may close and
            ' dispose the form.
            BeginInvoke(New MethodInvoker(AddressOf Laccion1))
        End If
    End Sub
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        ' Arrow keys move the current row without a click, so slrow follows it here and a later
        ' Enter acts on the highlighted row.
        slrow = db1.CurrentRow.Index
    End Sub
    Private Sub Laccion1()
        ' The text of lblllamada picks the mode: "checknew" returns the chosen plate for check-in,
        ' and any other text opens the record in the detail tab.
        Select Case lblllamada.Text
            Case "checknew"
                ' Column 11 holds the status text built by StatusCarsSTR, and StatusCarsINT turns
                ' it back into a number. Status 1 is refused here, which matches the coral rows
                ' that ListarCars paints for hcstway = 1. Column 9 is the account id shown in the
                ' title.
                If amor.StatusCarsINT(db1.Item(11, slrow).Value) = 1 Then
                    MsgBox("¡Este Vehiculo ya está vinculado a una cuenta!", MsgBoxStyle.Exclamation, "Vehiculo con vinculado a cuenta Nro." & db1.Item(9, slrow).Value)
                    Exit Sub
                End If

                ' Column 1 is the plate. It is written into CheckInOutDone before this form
                ' closes.
                CheckInOutDone.lbladdidcars.Text = db1.Item(1, slrow).Value
                Me.Close()
                Me.Dispose()
                Exit Sub
            Case Else
                ' The record is read again from the database by its plate rather than taken from
                ' the grid cells. Tab index 1, the detail tab, opens only when a row was found.
                If FindCars(db1.Item(1, slrow).Value) Then tab2.SelectTab(1)
        End Select



    End Sub
    ''' <summary>
    ''' Exact-plate lookup that returns True when at least one row matches; it then copies row 0
    ''' into the detail fields and enables edit and delete. With an empty plate or a failed
    ''' connection it leaves through Exit Function, returning the Boolean default False and leaving
    ''' the fields untouched.
    ''' </summary>
    Friend Function FindCars(ByVal bfind As String) As Boolean
        If bfind = vbNullString Then Exit Function
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM hostcars where hcplaca='" & SqlTexto(bfind) & "';"
        MyAdapter.SelectCommand = MyCommand
        Try
            lblnroplaca.Text = vbNullString
            ' The fields are blanked before the fill, so a miss or an exception leaves no earlier
            ' vehicle on screen.
            mi_carga(False)
            MyAdapter.Fill(MyData)
            Dim HayReserva As Boolean = False
            ' The connection is closed right after the fill. The rows stay in MyData, which
            ' mi_carga(True) reads just below.
            CN_Close(CoN)
            If MyData.Rows.Count > 0 Then
                mi_carga(True)


                cmdedit.Enabled = True
                cmdkill.Enabled = True
                HayReserva = True
            End If

            Return HayReserva

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' With True, copies row 0 of MyData into the detail controls, so it needs a fill that returned
    ''' at least one row. With False, it blanks them. Val turns the stored year, account and place
    ''' into numbers: "2015" gives 2015, "12A" gives 12, and an empty value gives 0.
    ''' </summary>
    Private Sub mi_carga(okfind As Boolean)
        If okfind Then
            lblnroplaca.Text = MyData.Rows(0).Item("hcplaca").ToString
            cmbmarca.Text = MyData.Rows(0).Item("hcmarca").ToString.ToUpper
            cmbmodelo.Text = MyData.Rows(0).Item("hcmodelo").ToString

            cmbyear.Text = Val(MyData.Rows(0).Item("hcyear").ToString)
            cmbcolor.Text = MyData.Rows(0).Item("hccolor").ToString
            txtestras.Text = MyData.Rows(0).Item("hcotros").ToString

            lblidcta.Text = Val(MyData.Rows(0).Item("hcidcta").ToString)
            lblstatus.Text = amor.StatusCarsSTR(CShort(Val(MyData.Rows(0).Item("hcstway").ToString)))
            lbllastdate.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("hcvisitlas").ToString)
            lblhabita.Text = MyData.Rows(0).Item("hcnrohab").ToString
            lblplace.Text = Val(MyData.Rows(0).Item("hcpuesto").ToString)
        Else
            lblnroplaca.Text = vbNullString
            cmbmarca.Text = vbNullString
            cmbmodelo.Text = vbNullString
            cmbyear.Text = vbNullString
            cmbcolor.Text = vbNullString
            txtestras.Text = vbNullString
            lblidcta.Text = 0
            lblstatus.Text = amor.StatusCarsSTR(0)
            lbllastdate.Text = vbNullString
            lblhabita.Text = vbNullString
            lblplace.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the hostcars plates that contain the given text, ordered by brand. An
    ''' empty text lists every vehicle.
    ''' </summary>
    Private Function ListarCars(ByVal dinu As String) As Boolean
        Dim imagecol As New DataGridViewImageColumn
        imagecol.Name = "0"
        imagecol.HeaderText = "."

        ' Clearing and re-adding the columns on each call keeps positions 0 to 11 fixed, and
        ' Laccion1 reads cells 1, 9 and 11 by position.
        db1.Columns.Clear()
        db1.Columns.Add(imagecol)

        ' With this overload the first argument becomes the column's name, converted from the
        ' integer to text, and the second becomes its header.
        db1.Columns.Add(1, "Placa")
        db1.Columns.Add(2, "Marca")
        db1.Columns.Add(3, "Modelo")
        db1.Columns.Add(4, "Año")
        db1.Columns.Add(5, "Color")
        db1.Columns.Add(6, "Extras")
        db1.Columns.Add(7, "Fecha")
        db1.Columns.Add(8, "Lugar")
        db1.Columns.Add(9, "ID Cuenta")
        db1.Columns.Add(10, "Nro. Hab")
        db1.Columns.Add(11, "Status")
        tlnew.Enabled = False

        db1.Columns(0).Width = 40
        db1.Columns(1).Width = 100
        db1.Columns(2).Width = 150
        db1.Columns(3).Width = 150
        db1.Columns(4).Width = 50
        db1.Columns(5).Width = 100
        db1.Columns(6).Width = 100
        db1.Columns(7).Width = 80
        db1.Columns(8).Width = 100

        ' Quotes are dropped from the search text before any escaping, so "AB'1" searches for
        ' "AB1".
        dinu = Replace(dinu, "'", "")

        ' This message is set first, so it is what stays shown if the connection fails and the
        ' function exits before any other text is written.
        lblinforma.Text = "No se ha definido el número de Placa del Vehiculo a Buscar"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function

        Try
            MyData = New DataTable
            MyCommand.Connection = CoN


            Dim zwhere As String
            zwhere = vbNullString
            Dim limiter As Integer
            limiter = 0

            If dinu <> vbNullString Then
                ' The wildcards on both sides find the text anywhere in the plate: "12" matches
                ' both "AB123" and "12XY".
                zwhere = " where hcplaca like '%" & SqlTexto(dinu) & "%'"
            End If


            MyCommand.CommandText = "select * from hostcars" & zwhere & " order by hcmarca asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)


            db1.Rows.Clear()
            tlnew.Enabled = False ' solo se activara rmediante esta funcion si la busqueda da cero resultados
            If MyData.Rows.Count = 0 Then
                ' Checks txtsearch rather than dinu, so listing everything from the menu with an
                ' empty box never offers New.
                If txtsearch.Text <> vbNullString Then tlnew.Enabled = True
                lblinforma.Text = "No se encontró ningún resultado por la placa (" & dinu & ")"
            Else
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    db1.Rows.Add(Nothing, MyData.Rows(i).Item("hcplaca").ToString, _
                                                MyData.Rows(i).Item("hcmarca").ToString.ToUpper, _
                                                MyData.Rows(i).Item("hcmodelo").ToString, _
                                                MyData.Rows(i).Item("hcyear").ToString, _
                                                MyData.Rows(i).Item("hccolor").ToString, _
                                                MyData.Rows(i).Item("hcotros").ToString, _
                                                MyData.Rows(i).Item("hcvisitlas").ToString, _
                                                MyData.Rows(i).Item("hcpuesto").ToString, _
                                                Val(MyData.Rows(i).Item("hcidcta").ToString), _
                                                MyData.Rows(i).Item("hcnrohab").ToString, _
                                                amor.StatusCarsSTR(CShort(Val(MyData.Rows(i).Item("hcstway").ToString))))
                    ' Column 0 got Nothing in Rows.Add, so the car image is placed afterwards on
                    ' the row just added.
                    db1.Rows(db1.RowCount - 1).Cells(0).Value = My.Resources.car
                    db1.Rows(db1.RowCount - 1).Height = 35

                    ' Rows with hcstway = 1 are painted coral. This is the same status that
                    ' Laccion1 refuses for check-in.
                    If Val(MyData.Rows(i).Item("hcstway").ToString) = 1 Then ColorearUnaLinea(db1, db1.RowCount - 1, Color.Coral)

                Next
                ' The message quotes txtsearch.Text, which can differ from dinu, for example after
                ' a save, when the list is filtered by the saved plate.
                lblinforma.Text = "Se encontraron " & db1.RowCount & " Vehiculos por la Placa: (" & txtsearch.Text & ")"
            End If
            CN_Close(CoN)

        Catch ex As Exception
            lblinforma.Text = "¡Ha ocurrido un Error buscando los Vehiculos!"
            CN_Close(CoN)
        End Try

    End Function

    ''' <summary>
    ''' Doubles backslashes and then single quotes, so a value placed between single quotes cannot
    ''' end or escape the literal: O'Neil\ becomes O''Neil\\.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        SqlTexto = Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function
#Region "ToolStrip Tlbar 1"
    Private Sub cmdsalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlsalvar.Click

        ' The cleaned text, with ' and / removed, is written back into the combos, so the user
        ' sees exactly what will be stored.
        cmbmarca.Text = Replace(Replace(cmbmarca.Text, "'", ""), "/", "")
        cmbmodelo.Text = Replace(Replace(cmbmodelo.Text, "'", ""), "/", "")
        cmbcolor.Text = Replace(Replace(cmbcolor.Text, "'", ""), "/", "")
        cmbyear.Text = Replace(Replace(cmbyear.Text, "'", ""), "/", "")
        ' Required fields are checked in the order brand, model, color, year, and focus moves to
        ' the first one that is empty.
        If cmbmarca.Text = vbNullString Then
            MsgBox("¡Es necesario definir la marca del Vehiculo!", 48, "Marca del Vehiculo")
            cmbmarca.Focus()
            Exit Sub
        End If

        If cmbmodelo.Text = vbNullString Then
            MsgBox("¡Es necesario definir el modelo del Vehiculo!", 48, "Modelo del Vehiculo")
            cmbmodelo.Focus()
            Exit Sub
        End If
        If cmbcolor.Text = vbNullString Then
            MsgBox("¡Es necesario definir el color del Vehiculo!", 48, "Color del Vehiculo")
            cmbcolor.Focus()
            Exit Sub
        End If
        If cmbyear.Text = vbNullString Then
            MsgBox("¡Es necesario definir el año del Vehiculo!", 48, "Año del Vehiculo")
            cmbyear.Focus()
            Exit Sub
        End If

        ' The year goes into the SQL unquoted through Val, so it must be numeric here.
        If Not IsNumeric(cmbyear.Text) Then
            MsgBox("¡El añor del Vehiculo esta Incorrecto!", 48, "Año del Vehiculo: Ejemplo '1999'")
            cmbyear.Focus()
            Exit Sub
        End If


        If toacc = 0 Then
            ' A new vehicle starts unlinked: account 0, empty room, place 0 and status 0. In the
            ' plate, quotes become ´ before escaping. If the insert fails, the sub exits before
            ' the controls and toacc are reset, so the user can retry or cancel.
            If Not CrearVarios("insert into hostcars(hcplaca,hcidcta,hcnrohab,hcmarca,hcmodelo,hcyear,hccolor,hcpuesto,hcotros,hcstway)" &
                   " values('" & SqlTexto(Replace(lblnroplaca.Text.ToUpper, "'", "´")) & "',0,'','" & SqlTexto(cmbmarca.Text) & "','" & SqlTexto(cmbmodelo.Text) & "'," & Val(cmbyear.Text) & ",'" & SqlTexto(cmbcolor.Text) & "',0,'" & SqlTexto(Replace(txtestras.Text, "'", "")) & "',0);", 0) Then Exit Sub
            MsgBox("¡Vehiculo Creado Satisfactoriamente!", MsgBoxStyle.Information, "Vehiculo placas " & lblnroplaca.Text)

        ElseIf toacc = 1 Then
            ' The update changes only the descriptive fields. The plate, account, room, place and
            ' status are kept, and the row is matched by the uppercased plate.
            If Not CrearVarios("Update hostcars Set hcmarca='" & SqlTexto(cmbmarca.Text) & "',hcmodelo='" & SqlTexto(cmbmodelo.Text) & "',hcyear=" & Val(cmbyear.Text) & ",hccolor='" & SqlTexto(cmbcolor.Text) & "',hcotros='" & SqlTexto(Replace(txtestras.Text, "'", "")) & "' where hcplaca='" & SqlTexto(lblnroplaca.Text.ToUpper) & "';", 0) Then Exit Sub
            MsgBox("¡Datios del Vehiculo Modificado Satisfactoriamente!", MsgBoxStyle.Information, "Vehiculo placas " & lblnroplaca.Text)

        End If
        ' Saved values are added to the combo lists under the same keys that the load reads.
        amor.IncluirCaractVehiculo("mark", Replace(cmbmarca.Text, "'", ""))
        amor.IncluirCaractVehiculo("model", Replace(cmbmodelo.Text, "'", ""))
        amor.IncluirCaractVehiculo("color", Replace(cmbcolor.Text, "'", ""))
        amor.IncluirCaractVehiculo("ayear", Replace(cmbyear.Text, "'", ""))

        ' Reloads the detail from the database and filters the grid by the saved plate, so both
        ' show the stored values.
        FindCars(lblnroplaca.Text)
        ListarCars(lblnroplaca.Text)
        Ctrls_block(True)
        tlnew.Enabled = False
        tlsalvar.Enabled = False
        tlcancel.Enabled = False
        toacc = 0

    End Sub

    ''' <summary>
    ''' Cancelling an edit (toacc = 1) reloads the stored record, discarding the changes. Cancelling
    ''' a new vehicle blanks the fields instead.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlcancel.Click
        Ctrls_block(True)
        cmdedit.Enabled = False
        cmdkill.Enabled = False
        tlsalvar.Enabled = False
        tlcancel.Enabled = False
        If toacc = 1 Then
            If lblnroplaca.Text <> vbNullString Then FindCars(lblnroplaca.Text)
        Else
            lblnroplaca.Text = vbNullString
            mi_carga(False)
        End If
        toacc = 0
    End Sub

    Private Sub cmdedit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If lblnroplaca.Text = vbNullString Then Exit Sub

        Dim rpt As Integer
        ' Style 36 asks a Yes/No question, and a result of 7 means No.
        rpt = MsgBox("¿Desea Modificar los datos del Vehiculo " & lblnroplaca.Text & " " & cmbmarca.Text & "?", 36, "Editar datos del Vehiculo")
        If rpt = 7 Then Exit Sub
        ' HRespA is reset before Seguro, so only a True set during this call unlocks editing.
        HRespA = False
        Seguro(113, "Modificar los datos del Vehiculo " & lblnroplaca.Text & " - " & cmbmarca.Text)
        If HRespA = False Then Exit Sub
        Ctrls_block(False)
        tlsalvar.Enabled = True
        tlcancel.Enabled = True
        cmdedit.Enabled = False
        cmdkill.Enabled = False
        toacc = 1
        cmbmarca.Focus()


    End Sub

    Private Sub cmdkill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdkill.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If lblnroplaca.Text = vbNullString Then Exit Sub
        ' The status text "Presente" blocks deletion before the confirmation is asked, and again
        ' after it when an account id is also present.
        If lblstatus.Text = "Presente" Then
            MsgBox("¡No puede eliminar un Vehiculo mientras este vinculado a una Cuenta!", 48, "Vehiculo reflejado en cuenta Nro. " & lblidcta.Text)
            Exit Sub
        End If

        Dim rpt As String
        ' Brand and model are cut to 50 characters to keep the prompt short.
        rpt = MsgBox("¿Desea Eliminar este Vehiculo (" & Strings.Left(cmbmarca.Text & ", " & cmbmodelo.Text, 50) & "...?", 36, "Eliminar Vehiculo Placa: " & lblnroplaca.Text)
        If rpt = 7 Then Exit Sub

        If Val(lblidcta.Text) > 0 And lblstatus.Text = "Presente" Then
            MsgBox("¡Este Vehiculo no puede eliminarse porque esta actualmente vinculado a una cuenta!", 48, "Vehiculo registrado actualmente en Habitación")
            Exit Sub
        End If
        Seguro(113, "Eliminar Vehiculo " & lblnroplaca.Text & " - " & cmbmarca.Text)
        ' The row is deleted only when HRespA is True after Seguro. On success the detail fields
        ' are blanked and edit and delete are disabled.
        If HRespA Then
            If CrearVarios("DELETE FROM hostcars where hcplaca='" & SqlTexto(lblnroplaca.Text) & "';", 0) Then
                MsgBox("¡" & Strings.Left("Vehiculo " & cmbmarca.Text & ", " & cmbmodelo.Text, 50) & "... Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminado Vehiculo")
                mi_carga(False)
                cmdedit.Enabled = False
                cmdkill.Enabled = False
            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Only reachable after a search found nothing, since only ListarCars enables tlnew. The new
    ''' plate is the search text, uppercased.
    ''' </summary>
    Private Sub tlnew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlnew.Click
        If txtsearch.Text = vbNullString Then Exit Sub
        toacc = 0
        mi_carga(False)
        txtsearch.Enabled = False
        Ctrls_block(False)
        tlnew.Enabled = False
        tlsalvar.Enabled = True
        tlcancel.Enabled = True
        lblnroplaca.Text = txtsearch.Text.ToUpper
        cmdedit.Enabled = False
        cmdkill.Enabled = False
        tab2.SelectTab(1)

        cmbmarca.Focus()

    End Sub

    ''' <summary>
    ''' True means browsing: extras read-only, grid and search enabled, combos disabled. False turns
    ''' all of this around so the combos can be edited.
    ''' </summary>
    Private Sub Ctrls_block(ByVal truep As Boolean)
        txtestras.ReadOnly = truep
        db1.Enabled = truep
        txtsearch.Enabled = truep
        ' Inverts the flag so the combos get the opposite state from the grid and search box.
        If truep = False Then truep = True Else truep = False
        cmbmarca.Enabled = truep
        cmbmodelo.Enabled = truep
        cmbyear.Enabled = truep
        cmbcolor.Enabled = truep

    End Sub

    
    ''' <summary>
    ''' Lets through digits and backspace, and moves focus on Enter. Every other key is replaced by
    ''' Chr(0), so no character is inserted.
    ''' </summary>
    Private Sub cmbyear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbyear.KeyPress
        Dim KeyAscii As Short = AscW(e.KeyChar)
        If KeyAscii <> 8 Then
            If (KeyAscii < Asc("0")) OrElse (KeyAscii > Asc("9")) Then
                If KeyAscii <> 13 Then
                    e.KeyChar = Chr(0)
                Else
                    GoTo aca
                End If
            End If
        End If

aca:    If e.KeyChar = Chr(13) Then cmbcolor.Focus()
    End Sub


    ''' <summary>
    ''' Enter moves through the form in the order brand, model, year, color, extras, toolbar.
    ''' </summary>
    Private Sub cmbmarca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmarca.KeyPress
        If e.KeyChar = Chr(13) Then cmbmodelo.Focus()
    End Sub

    Private Sub cmbmodelo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmodelo.KeyPress
        If e.KeyChar = Chr(13) Then cmbyear.Focus()
    End Sub

    Private Sub cmbcolor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcolor.KeyPress
        If e.KeyChar = Chr(13) Then txtestras.Focus()
    End Sub

    Private Sub txtestras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtestras.KeyPress
        If e.KeyChar = Chr(13) Then ToolStrip1.Focus()
    End Sub
#End Region

    Private Sub Vehiculos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub

    Private Sub MostrarTodosLosVehiculosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarTodosLosVehiculosToolStripMenuItem.Click
        ' Ignored while a save is pending, so unsaved edits are not replaced by the full list.
        If tlsalvar.Enabled = True Then Exit Sub
        ListarCars(vbNullString)
    End Sub

    Private Sub txtsearch_TextChanged(sender As Object, e As EventArgs) Handles txtsearch.TextChanged
        ' Any change to the search text turns New off, so it only offers to create the plate just
        ' searched with no result.
        tlnew.Enabled = False
    End Sub

    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        ' Shares the closing path of the Salir menu item.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Showhelp1("vehiculos", "")
    End Sub
End Class
