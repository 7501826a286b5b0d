''' <summary>
''' Keeps the hotel's guest records in the MySQL table huespedes. A grid lists guests filtered by a
''' search mode, and a detail panel shows, creates, edits or deletes one guest. Colorletra stores
''' the search mode as text in lblpordonde, and ListarHuespedes reads it back. Picking a row goes
''' through laccion1, which either hands the id to the window named in lblllamada or loads the guest
''' with FindHuesped. FindHuesped and ObtenerUltimoIDCreado fill the shared MyData table, and
''' Mi_carga reads its first row, so Mi_carga must follow a fill. Saving validates the fields,
''' writes with CrearVarios, reloads the guest and relocks the panel.
''' </summary>
Public Class Huespedes
    ''' <summary>
    ''' Index of the grid row last selected by a click, cell click or key release; laccion1 reads
    ''' every column of the picked guest from this row.
    ''' </summary>
    Dim Slrow As Integer
    ''' <summary>
    ''' Save mode read by Cmdsalvar: 0 inserts a new guest and 1 updates the one whose id is in
    ''' lblidhuesped. cmdnew sets 0, cmdedit sets 1, and save and cancel both return it to 0.
    ''' </summary>
    Dim Toacc As Integer
    ''' <summary>
    ''' Lookup helper. Its STR methods turn stored numeric codes into the text shown in the grid and
    ''' combos, and its INT methods turn that text back into the numbers written into SQL.
    ''' </summary>
    Private ReadOnly Amor As New Funcioncitas_Htl


    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dispose runs as the form closes, so every Close also releases the window and its controls.
    ''' </summary>
    Private Sub Huespedes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub Huespedes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Panel2.BackColor = MyColorDordaBex
        Label47.BackColor = MyColorDordaBex
        Label15.BackColor = MyColorDordaBex
        Colorletra(1)
        ' Mono's tool strip sizes a text box by the text it holds: the designer's width is kept as
        ' its least width, or the empty search box would not show.
        txtsearch.TextBox.MinimumSize = New Size(200, 0)
        txtsearch.Focus()
        ' In check-in mode the search switches to mode 6, guests with hhospedado=0, because
        ' laccion1 refuses a lodged guest for check-in anyway. The caller must set lblllamada
        ' before the form loads for this to apply.
        If lblllamada.Text = "checknew" Then
            Colorletra(6)
        End If

        ' An empty term becomes the pattern %%, so the first list shows every guest whose searched
        ' column is not null and that meets the mode's other conditions.
        ListarHuespedes("")
        ReCargarPaises()
        Amor.ListarPaisesComunes(cmbnacional)
        Amor.ListarPaisesComunes(CmbCountryorigen)
        cmbidentifica.Items.Clear()
        ' The combos are filled from lookup codes 0 to 4 here, 0 to 7 for visas, 0 to 4 for civil
        ' status and 0 to 1 for gender. Mi_carga and the save code rely on the combo text matching
        ' these same lookup strings.
        cmbidentifica.Items.Add(Amor.TiposIdentificaSTR(0))
        cmbidentifica.Items.Add(Amor.TiposIdentificaSTR(1))
        cmbidentifica.Items.Add(Amor.TiposIdentificaSTR(2))
        cmbidentifica.Items.Add(Amor.TiposIdentificaSTR(3))
        cmbidentifica.Items.Add(Amor.TiposIdentificaSTR(4))
        cmbtipovisa.Items.Clear()
        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(0))


        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(1))
        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(2))
        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(3))
        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(4))
        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(5))
        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(6))
        cmbtipovisa.Items.Add(Amor.TipodeVisaSTR(7))
        cmbcivilstatus.Items.Clear()
        cmbcivilstatus.Items.Add(Amor.EstadoCivilSTR(0))
        cmbcivilstatus.Items.Add(Amor.EstadoCivilSTR(1))
        cmbcivilstatus.Items.Add(Amor.EstadoCivilSTR(2))
        cmbcivilstatus.Items.Add(Amor.EstadoCivilSTR(3))
        cmbcivilstatus.Items.Add(Amor.EstadoCivilSTR(4))
        cmbgenero.Items.Clear()
        cmbgenero.Items.Add(Amor.TipoGeneroSTR(0))
        cmbgenero.Items.Add(Amor.TipoGeneroSTR(1))
        ' date1 holds the birth date, not the age, and later dates cannot be picked.
        date1.MaxDate = Today.Date
        Me.Location = New Point(8, 8)
    End Sub

    Private Function ListarHuespedes(ByVal dinu As String) As Boolean
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Nombre Huesped")
        db1.Columns.Add(2, "Tipo ID")
        db1.Columns.Add(3, "Identifica")
        db1.Columns.Add(4, "Teléfono")
        db1.Columns.Add(5, "Correo")
        db1.Columns.Add(6, "País")
        db1.Columns.Add(7, "Estado")
        db1.Columns.Add(8, "Ingreso")
        db1.Columns.Add(9, "Salida")
        db1.Columns.Add(10, "Nacionalidad")
        db1.Columns.Add(11, "Estado Civil")
        db1.Columns.Add(12, "Edad")
        db1.Columns.Add(13, "Profesión")
        db1.Columns.Add(14, "Tipo de Visa")
        db1.Columns.Add(15, "Hospedaje")
        db1.Columns.Add(16, "Genero")
        db1.Columns.Add(17, "Ciudad")
        db1.Columns.Add(18, "Dirección")
        db1.Columns.Add(19, "Cuenta Actual")

        ' Only the first nine columns get widths; the entry and exit date columns 8 and 9 stay in
        ' the grid but are hidden.
        db1.Columns(0).Width = 50
        db1.Columns(1).Width = 200
        db1.Columns(2).Width = 80
        db1.Columns(3).Width = 100
        db1.Columns(4).Width = 100
        db1.Columns(5).Width = 100
        db1.Columns(6).Width = 100
        db1.Columns(7).Width = 100
        db1.Columns(8).Width = 100
        db1.Columns(8).Visible = False
        db1.Columns(9).Visible = False


        dinu = Replace(dinu, "'", "")


        lblinforma.Text = "No se ha definido busqueda"
        ' If the connection fails, the function ends and returns False, leaving the old rows in
        ' place because they are only cleared further down.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim condiciones As String = ""
            ' A mode with no branch here, such as 0, leaves condiciones empty, so every guest is
            ' listed in name order and the parameter goes unused.
            If Val(lblpordonde.Text) = 1 Then
                condiciones = " where hnombre like @dinu"
            ElseIf Val(lblpordonde.Text) = 2 Then
                condiciones = " where hid like @dinu"
            ElseIf Val(lblpordonde.Text) = 3 Then
                condiciones = " where hidentifica like @dinu"
            ElseIf Val(lblpordonde.Text) = 4 Then
                condiciones = " where hcorreo like @dinu"
            ElseIf Val(lblpordonde.Text) = 5 Then
                condiciones = " where hnombre like @dinu and hhospedado=1"
            ElseIf Val(lblpordonde.Text) = 6 Then
                condiciones = " where hnombre like @dinu and hhospedado=0"

            End If

            db1.Rows.Clear()
            ' This message stays when nothing matches; it is replaced below only when rows are
            ' found.
            lblinforma.Text = "No se encontró ningún resultado por (" & dinu & ")"
            Using cmdBusqueda As New MySql.Data.MySqlClient.MySqlCommand("select * from huespedes" & condiciones & " order by hnombre asc;", CoN)
                cmdBusqueda.Parameters.AddWithValue("@dinu", "%" & dinu & "%")
                MyAdapter.SelectCommand = cmdBusqueda
                MyAdapter.Fill(MyData)
            End Using
            Dim Aldo As Boolean = False
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1

                    ' Coded columns go through the lookup helper for display. The Edad column
                    ' shows the stored hage text as it is, and the save code writes the birth date
                    ' there in year-month-day form.
                    db1.Rows.Add(Val(MyData.Rows(i)("hid").ToString), MyData.Rows(i)("hnombre").ToString.ToUpper, Amor.TiposIdentificaSTR(Val(MyData.Rows(i)("htipoident").ToString)), MyData.Rows(i)("hidentifica").ToString, MyData.Rows(i)("htelef").ToString, MyData.Rows(i)("hcorreo").ToString.ToLower, Amor.PaisNameSTR(Val(MyData.Rows(i)("hpaisprocede").ToString)), MyData.Rows(i)("hestateprocede").ToString, MyData.Rows(i)("hfecharegistro").ToString, MyData.Rows(i)("hfechasalida").ToString, Amor.PaisNameSTR(Val(MyData.Rows(i)("hnacionalidad").ToString)), Amor.EstadoCivilSTR(Val(MyData.Rows(i)("hecivil").ToString)), MyData.Rows(i)("hage").ToString, MyData.Rows(i)("hprofesion").ToString, Amor.TipodeVisaSTR(Val(MyData.Rows(i)("htipovisa").ToString)), Amor.HuespedStatusSTR(Val(MyData.Rows(i)("hhospedado").ToString)), Amor.TipoGeneroSTR(Val(MyData.Rows(i)("hgenero").ToString)), MyData.Rows(i)("hcityprocede").ToString, MyData.Rows(i)("haddressprocede").ToString, Val(MyData.Rows(i)("hcuentaid").ToString))
                Next

                ' The count comes from the grid rows just added, and the term quoted is taken from
                ' the search box.
                lblinforma.Text = "Se encontraron " & db1.RowCount & " Huespedes con el criterio: (" & txtsearch.Text & ")"
                Aldo = True
            End If
            CN_Close(CoN)
            Return Aldo
        Catch ex As Exception
            ' Any failure while querying or filling shows this message, closes the connection and
            ' returns False.
            lblinforma.Text = "¡Ha ocurrido un Error buscando los huespedes!"
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CellClick, Click and KeyUp all keep Slrow on the current row, so mouse picks and keyboard
    ''' moves both update the row laccion1 acts on.
    ''' </summary>
    Private Sub db1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub

        ' Run after the grid has finished with its event: picking for a caller closes and
        ' disposes this window, and Mono's grid still uses its handle after the event.
        BeginInvoke(New MethodInvoker(AddressOf laccion1))
    End Sub

    ''' <summary>
    ''' Enter in the grid picks the guest the same way a double click does.
    ''' </summary>
    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then Exit Sub
            BeginInvoke(New MethodInvoker(AddressOf laccion1))
        End If
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub


    ''' <summary>
    ''' Acts on the guest in row Slrow according to lblllamada. For check-in it refuses a lodged
    ''' guest, and otherwise puts the id into the check-in window's label. For a new reservation it
    ''' puts the id into the reservation window's label. In both of these cases the form then
    ''' closes. Any other value, including an empty one, loads the guest into the detail panel.
    ''' </summary>
    Private Sub laccion1()
        Select Case lblllamada.Text
            Case "checknew"
                ' Column 15 holds the status as text, so it is turned back into its code before
                ' the comparison with 1, the state the message calls already lodged.
                If Amor.HuespedStatusINT(db1(15, Slrow).Value) = 1 Then
                    MsgBox("¡El Huesped " & db1(1, Slrow).Value & " aparece como ya hospedado!", vbExclamation, "Huesped hospedado actualmente")
                    Exit Sub
                End If
                Hotel.CheckInOutDone.lbladdidhuesped.Text = db1(0, Slrow).Value
                Me.Close()
                Dispose()
            Case "Reserva-New"
                Hotel.ReservasNew.lblidHuspedorCustomer.Text = db1(0, Slrow).Value
                Me.Close()
                Dispose()
            Case Else
                ' The second tab is shown only when the guest is found, so a zero or missing id
                ' leaves the list in view.
                If FindHuesped(Val(db1(0, Slrow).Value)) = True Then
                    tab2.SelectTab(1)
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Loads the guest with id bfind into the detail panel and returns True when it is found. An id
    ''' of 0 or a failed connection returns False without touching the panel. Otherwise the panel is
    ''' cleared first, so an id with no row leaves it blank with lblidhuesped at 0. Being Friend, it
    ''' can be called from elsewhere in the program.
    ''' </summary>
    Friend Function FindHuesped(ByVal bfind As Integer) As Boolean
        If bfind = 0 Then Exit Function
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM huespedes where hid=" & bfind & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            ' Clearing before the fill means a failed or empty query never leaves the previous
            ' guest's data on screen.
            Mi_carga(False)
            lblidhuesped.Text = "0"
            Dim Aldo As Boolean = False
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                ' Edit and delete are enabled only on this path, after a row has been loaded.
                Mi_carga(True)
                cmdedit.Enabled = True
                cmdkill.Enabled = True
                Aldo = True
            End If
            CN_Close(CoN)
            Return Aldo
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' With okfind True, copies the first row of the shared MyData into the panel, so it must
    ''' follow a fill that returned at least one row. With False, resets each field to its empty or
    ''' code 0 default. The birth date is read from hage as year-month-day text, and the age label
    ''' is computed from it against the date text in the main window's lblfecaja.
    ''' </summary>
    Private Sub Mi_carga(ByVal okfind As Boolean)

        If okfind = True Then
            lblidhuesped.Text = Val(MyData.Rows(0)("hid").ToString)
            txtnombre.Text = MyData.Rows(0)("hnombre").ToString.ToUpper
            cmbnacional.Text = Amor.PaisNameSTR(Val(MyData.Rows(0)("hnacionalidad").ToString))
            cmbidentifica.Text = Amor.TiposIdentificaSTR(Val(MyData.Rows(0)("htipoident").ToString))
            txtci.Text = MyData.Rows(0)("hidentifica").ToString
            cmbcivilstatus.Text = Amor.EstadoCivilSTR(Val(MyData.Rows(0)("hecivil").ToString))
            date1.Value = FechaFormatedCustomFromYMD(MyData.Rows(0)("hage").ToString)
            cmbprofesion.Text = MyData.Rows(0)("hprofesion").ToString
            cmbtipovisa.Text = Amor.TipodeVisaSTR(Val(MyData.Rows(0)("htipovisa").ToString))
            txtemail.Text = MyData.Rows(0)("hcorreo").ToString
            txttel.Text = MyData.Rows(0)("htelef").ToString

            CmbCountryorigen.Text = Amor.PaisNameSTR(Val(MyData.Rows(0)("hpaisprocede").ToString))
            CmbEstadoOrigen.Text = MyData.Rows(0)("hestateprocede").ToString.ToUpper
            CmbCiudadOrigen.Text = MyData.Rows(0)("hcityprocede").ToString.ToUpper

            CmbCountryDestino.Text = Amor.PaisNameSTR(Val(MyData.Rows(0)("hpaisdestino").ToString))
            CmbEstadoDestino.Text = MyData.Rows(0)("hestatedestino").ToString.ToUpper
            CmbCiudadDestino.Text = MyData.Rows(0)("hcitydestino").ToString.ToUpper

            TxtAddress.Text = MyData.Rows(0)("haddressprocede").ToString
            lblstatus.Text = MyData.Rows(0)("hstatus").ToString
            lblregistrado.Text = MyData.Rows(0)("hfecharegistro").ToString
            lblsalida.Text = MyData.Rows(0)("hfechasalida").ToString
            cmbgenero.Text = Amor.TipoGeneroSTR(Val(MyData.Rows(0)("hgenero").ToString))
            txtmotivo.Text = MyData.Rows(0)("hmotivobloq").ToString
            ' The stored hbloqueo number becomes the check state directly: 0 is unchecked and 1 is
            ' checked.
            chkbloqueo.CheckState = Val(MyData.Rows(0)("hbloqueo").ToString)
            lbllaedad.Text = ObtieneEdad(date1.Value, Hotel.Main.lblfecaja.Text)
            lblhoespedado.Text = Amor.HuespedStatusSTR(Val(MyData.Rows(0)("hhospedado").ToString))
        Else
            lblidhuesped.Text = 0
            txtnombre.Text = ""
            cmbnacional.Text = ""
            cmbidentifica.Text = Amor.TiposIdentificaSTR(0)
            txtci.Text = ""
            cmbcivilstatus.Text = Amor.EstadoCivilSTR(0)
            ' The reset birth date is the main window's date text, converted implicitly to a date.
            ' A new guest therefore starts at the working date with lbllaedad at 0, which the save
            ' check rejects until the user changes date1, unless the identification type is No
            ' Aplica.
            date1.Value = Hotel.Main.lblfecaja.Text
            cmbprofesion.Text = ""
            cmbtipovisa.Text = ""
            txtemail.Text = ""
            txttel.Text = ""
            CmbCountryorigen.Text = ""
            CmbCiudadOrigen.Text = ""
            CmbEstadoOrigen.Text = ""
            CmbCountryDestino.Text = ""
            CmbCiudadDestino.Text = ""
            CmbEstadoDestino.Text = ""
            TxtAddress.Text = ""
            lblstatus.Text = ""
            lblregistrado.Text = ""
            lblsalida.Text = ""
            cmbgenero.Text = Amor.TipoGeneroSTR(0)
            txtmotivo.Text = ""
            chkbloqueo.CheckState = CheckState.Unchecked
            lbllaedad.Text = 0
            lblhoespedado.Text = Amor.HuespedStatusSTR(0)
        End If
    End Sub

    Private Sub NombreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NombreToolStripMenuItem.Click
        Colorletra(1)
    End Sub

    ''' <summary>
    ''' Stores the search mode as text in lblpordonde for ListarHuespedes, marks the matching one of
    ''' six labels red with the rest dark grey, and clears the grid so results from another mode are
    ''' not left showing. Modes are 1 name, 2 id, 3 identification number, 4 hcorreo, 5 name among
    ''' lodged guests and 6 name among guests not lodged; any other value greys every label.
    ''' </summary>
    Public Sub Colorletra(ByVal alo As Integer)
        lblpordonde.Text = alo

        Label20.BackColor = Color.DarkGray
        Label21.BackColor = Color.DarkGray
        Label19.BackColor = Color.DarkGray
        Label11.BackColor = Color.DarkGray
        Label32.BackColor = Color.DarkGray
        Label33.BackColor = Color.DarkGray
        If alo = 1 Then
            Label20.BackColor = Color.Red
        ElseIf alo = 2 Then
            Label21.BackColor = Color.Red
        ElseIf alo = 3 Then
            Label19.BackColor = Color.Red
        ElseIf alo = 4 Then
            Label11.BackColor = Color.Red
        ElseIf alo = 5 Then
            Label32.BackColor = Color.Red
        ElseIf alo = 6 Then
            Label33.BackColor = Color.Red
        End If
        db1.Rows.Clear()
    End Sub


    Private Sub IDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDToolStripMenuItem.Click
        Colorletra(2)
    End Sub

    Private Sub IdentificaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IdentificaciónToolStripMenuItem.Click
        Colorletra(3)
    End Sub

    Private Sub PorcedenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorcedenciaToolStripMenuItem.Click
        Colorletra(4)
    End Sub

    ''' <summary>
    ''' Only i = 0 does anything. It passes the grid, its last row index, lblinforma's text and
    ''' twelve-entry arrays covering columns 0 to 11 to OpcionPrint.MadeReportPrinted. New
    ''' Integer(11) gives twelve zeros because 11 is the upper bound, not the length.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim Titulos1 As Boolean = False
        Dim pres As New OpcionPrint
        If i = 0 Then
            Dim NumCamposValidos As Integer() = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11}
            Dim AnchoCampos As Integer() = {40, 200, 40, 100, 100, 100, 100, 100, 100, 50, 50, 50}
            Dim Alineado As Integer() = {0, 40, 200, 40, 100, 100, 100, 100, 100, 100, 50, 50}
            Dim TotalizaCampo As Integer() = {0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 0, 0}
            Dim exfont As String() = {"", "", "", "", "", "", "", "", "", "", "", ""}
            Dim negrita As Integer() = New Integer(11) {}
            pres.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Listado de Huespedes", lblinforma.Text, 7, 8, Titulos1, NumCamposValidos, AnchoCampos, Alineado, TotalizaCampo, exfont, negrita, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid through ModMain.ExportarReporteS with a tab as separator whichever filter
    ''' is chosen, so a .csv file is tab-delimited too. Cancelling the dialog does nothing, and any
    ''' exception ends the handler without a message.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim svf As New SaveFileDialog
        svf.Title = "Exportar Informe "
        svf.Filter = "Archivo de Excel (*.csv) |*.csv|" & " Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try

            If svf.ShowDialog() = DialogResult.OK Then
                If ModMain.ExportarReporteS(db1, "Listado de Huespedes", svf.FileName, "", Chr(9), True) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub

    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ListarHuespedes(txtsearch.Text)
        End If
    End Sub

    Private Sub HospedadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HospedadosToolStripMenuItem.Click
        Colorletra(5)
    End Sub

    ''' <summary>
    ''' Switches to insert mode: clears the panel, unlocks the fields, disables the grid and search,
    ''' and leaves only save and cancel enabled until one of them runs.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Toacc = 0
        Mi_carga(False)
        txtsearch.Enabled = False
        Ctrls_block(False)
        cmdnew.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        cmdedit.Enabled = False
        cmdkill.Enabled = False
        txtnombre.Focus()
    End Sub

    ''' <summary>
    ''' truep True locks the panel for viewing: the text boxes become read-only, the combos, date
    ''' and check box are disabled, and the grid and search are enabled. truep False does the
    ''' reverse, so the grid selection cannot change during an edit. The flag is inverted halfway
    ''' because the combos use Enabled, where the text boxes use ReadOnly.
    ''' </summary>
    Private Sub Ctrls_block(ByVal truep As Boolean)
        txtnombre.ReadOnly = truep
        txtci.ReadOnly = truep
        txtemail.ReadOnly = truep
        txttel.ReadOnly = truep
        txtmotivo.ReadOnly = truep
        TxtAddress.ReadOnly = truep
        db1.Enabled = truep
        txtsearch.Enabled = truep
        If truep = False Then
            truep = True
        Else
            truep = False
        End If
        cmbgenero.Enabled = truep
        cmbnacional.Enabled = truep
        cmbidentifica.Enabled = truep
        cmbcivilstatus.Enabled = truep
        date1.Enabled = truep
        cmbprofesion.Enabled = truep
        cmbtipovisa.Enabled = truep

        CmbCountryorigen.Enabled = truep
        CmbCiudadOrigen.Enabled = truep
        CmbEstadoOrigen.Enabled = truep

        chkbloqueo.Enabled = truep
        CmbCountryDestino.Enabled = truep
        CmbCiudadDestino.Enabled = truep
        CmbEstadoDestino.Enabled = truep

    End Sub

    ''' <summary>
    ''' Validates the fields, then writes the guest with an insert or an update chosen by Toacc,
    ''' then reloads the guest and relocks the panel. A failed write exits with the panel still
    ''' editable, so the user can correct the fields and save again.
    ''' </summary>
    Private Sub Cmdsalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        If txtnombre.Text = "" Then
            MsgBox("¡Es necesario definir el nombre del Huesped!", vbExclamation, "Huespedes")
            txtnombre.Focus()
            Exit Sub
        End If
        ' Identification type No Aplica is the only choice that allows an empty number and no
        ' birth date; lbllaedad at 0 is taken to mean the birth date was not set.
        If cmbidentifica.Text <> "No Aplica" And txtci.Text = "" Then
            MsgBox("¡Debe definir un numero de " & cmbidentifica.Text & " Válido!", vbExclamation, "Error en número de Identificación")
            Exit Sub
        End If
        If cmbidentifica.Text <> "No Aplica" And Val(lbllaedad.Text) = 0 Then
            MsgBox("¡Debe especificar la fecha de nacimiento del huesped!", vbExclamation, "Error en edad de Huesped")
            Exit Sub
        End If
        ' The reserved name is compared in upper case, so it is refused in any casing.
        If txtnombre.Text.ToUpper() = "HUESPED ANONIMO" Then
            MsgBox("¡Debe puede crear un Huesped con este Nombre, es un nombre reservado!", vbExclamation, "Nombre de Huesped Reservado")
            Exit Sub
        End If
        ' Each empty destination field copies its origin counterpart before the SQL is built, so
        ' the state and city recording after the write uses the same values.
        If CmbCountryDestino.Text = "" Then
            CmbCountryDestino.Text = CmbCountryorigen.Text
        End If

        If CmbCiudadDestino.Text = "" Then
            CmbCiudadDestino.Text = CmbCiudadOrigen.Text
        End If


        If CmbEstadoDestino.Text = "" Then
            CmbEstadoDestino.Text = CmbEstadoOrigen.Text
        End If

        ' Text values lose their single quotes (in the name they become an acute accent) and then
        ' pass through EscaparTexto. Coded values go in as numbers from the lookup helper, and the
        ' birth date goes into hage as year-month-day text. A new guest starts with hstatus,
        ' hhospedado and hcuentaid at 0.
        If Toacc = 0 Then
            If CrearVarios("insert into huespedes(hnombre,htipoident,hidentifica,hnacionalidad,hecivil,hage,htelef,hcorreo,hprofesion,htipovisa,hpaisprocede,hcityprocede,hestateprocede,haddressprocede,hpaisdestino,hcitydestino,hestatedestino,hgenero,hstatus,hbloqueo,hmotivobloq,hhospedado,hcuentaid) values('" & EscaparTexto(Replace(txtnombre.Text.ToUpper(), "'", "´")) & "'," & Amor.TiposIdentificaINT(cmbidentifica.Text) & ",'" & EscaparTexto(Replace(txtci.Text, "'", "")) & "'," & Amor.PaisNameINT(cmbnacional.Text) & "," & Amor.EstadoCivilINT(cmbcivilstatus.Text) & ",'" & FechaFormatedYMD(date1.Value) & "','" & EscaparTexto(Replace(txttel.Text.ToLower(), "'", "")) & "','" & EscaparTexto(Replace(txtemail.Text.ToLower(), "'", "")) & "','" & EscaparTexto(Replace(cmbprofesion.Text, "'", "")) & "'," & Amor.TipodeVisaINT(cmbtipovisa.Text) & "," & Amor.PaisNameINT(CmbCountryorigen.Text) & ",'" & EscaparTexto(Replace(CmbCiudadOrigen.Text.ToUpper, "'", "")) & "','" & EscaparTexto(Replace(CmbEstadoOrigen.Text.ToUpper, "'", "")) & "','" & EscaparTexto(Replace(TxtAddress.Text, "'", "")) & "'," & Amor.PaisNameINT(CmbCountryDestino.Text) & ",'" & EscaparTexto(Replace(CmbCiudadDestino.Text.ToUpper(), "'", "")) & "','" & EscaparTexto(Replace(CmbEstadoDestino.Text.ToUpper, "'", "")) & "'," & Amor.TipoGeneroINT(cmbgenero.Text) & ",0," & chkbloqueo.CheckState & ",'" & EscaparTexto(Replace(txtmotivo.Text, "'", "")) & "',0,0);", 0) = True Then
                MsgBox("¡Huesped Creado Satisfactoriamente!", vbInformation, "Huespedes")
                ' The new id is taken as the highest hid in the table, and it is used below to
                ' reload the guest.
                lblidhuesped.Text = ObtenerUltimoIDCreado()
            Else
                Exit Sub
            End If
        ElseIf Toacc = 1 Then

            ' The update leaves hstatus, hhospedado, hcuentaid and the registration and exit dates
            ' as they are stored.
            If CrearVarios("Update huespedes Set hnombre='" & EscaparTexto(Replace(txtnombre.Text.ToUpper(), "'", "´")) & "',htipoident=" & Amor.TiposIdentificaINT(cmbidentifica.Text) & ",hidentifica='" & EscaparTexto(Replace(txtci.Text, "'", "")) & "',hnacionalidad=" & Amor.PaisNameINT(cmbnacional.Text) & ",hecivil=" & Amor.EstadoCivilINT(cmbcivilstatus.Text) & ",hage='" & FechaFormatedYMD(date1.Value) & "',htelef='" & EscaparTexto(Replace(txttel.Text.ToLower(), "'", "")) & "',hcorreo='" & EscaparTexto(Replace(txtemail.Text.ToLower(), "'", "")) & "',hprofesion='" & EscaparTexto(Replace(cmbprofesion.Text, "'", "")) & "',htipovisa=" & Amor.TipodeVisaINT(cmbtipovisa.Text) & ",hpaisprocede=" & Amor.PaisNameINT(CmbCountryorigen.Text) & ",hcityprocede='" & EscaparTexto(Replace(CmbCiudadOrigen.Text.ToUpper, "'", "")) & "',hestateprocede='" & EscaparTexto(Replace(CmbEstadoOrigen.Text.ToUpper, "'", "")) & "',haddressprocede='" & EscaparTexto(Replace(TxtAddress.Text, "'", "")) & "',hpaisdestino=" & Amor.PaisNameINT(CmbCountryDestino.Text) & ",hcitydestino='" & EscaparTexto(Replace(CmbCiudadDestino.Text.ToUpper(), "'", "")) & "',hestatedestino='" & EscaparTexto(Replace(CmbEstadoDestino.Text.ToUpper, "'", "")) & "',hgenero=" & Amor.TipoGeneroINT(cmbgenero.Text) & ",hbloqueo=" & Val(chkbloqueo.CheckState) & ",hmotivobloq='" & EscaparTexto(Replace(txtmotivo.Text, "'", "")) & "' where hid=" & Val(lblidhuesped.Text) & ";", 0) = True Then
                MsgBox("¡Datos del Huesped Modificado Satisfactoriamente!", vbInformation, "Huespedes")
            Else
                Exit Sub
            End If
        End If

        ' This runs after either kind of write. It passes each trimmed state and city, with its
        ' country's code, to IncluirEstadosyCiudades.
        Amor.IncluirEstadosyCiudades(Amor.PaisNameINT(CmbCountryorigen.Text), Trim(CmbEstadoOrigen.Text), Trim(CmbCiudadOrigen.Text))
        Amor.IncluirEstadosyCiudades(Amor.PaisNameINT(CmbCountryDestino.Text), Trim(CmbEstadoDestino.Text), Trim(CmbCiudadDestino.Text))

        ' Reloading from the table shows the values as stored and re-enables edit and delete. The
        ' list is then refreshed with an empty term in the current mode.
        FindHuesped(Val(lblidhuesped.Text))
        Ctrls_block(True)
        cmdnew.Enabled = True
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        ListarHuespedes("")
        Toacc = 0
    End Sub

    ''' <summary>
    ''' Returns max(hid) as the id of the last guest created, or 0 on a failed connection or an
    ''' error. On an empty table, max gives one row holding null, whose text is empty, and Val of it
    ''' yields 0.
    ''' </summary>
    Friend Function ObtenerUltimoIDCreado() As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Dim cadena As String
        MyData = New DataTable
        MyCommand.Connection = CoN
        cadena = "select max(hid) as id from huespedes;"

        MyCommand.CommandText = cadena
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim kp As Integer

            If MyData.Rows.Count > 0 Then
                kp = Val(MyData.Rows(0).Item(0).ToString)
            Else
                kp = 0
            End If
            CN_Close(CoN)
            Return kp
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

    Private Shared Function EscaparTexto(ByVal valor As String) As String
        ' Runs after the quote replacement done by callers, so every text value passes through
        ' both steps. Replace gives Nothing for an empty field, which is written as empty.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(valor, ""))
    End Function

    ''' <summary>
    ''' Relocks the panel. In edit mode it reloads the guest from the table, discarding the changes
    ''' and re-enabling edit and delete through FindHuesped. In insert mode it clears the panel and
    ''' the id.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Ctrls_block(True)
        cmdnew.Enabled = True
        cmdedit.Enabled = False
        cmdkill.Enabled = False
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        If Toacc = 1 Then
            If lblidhuesped.Text <> "" Then
                FindHuesped(Val(lblidhuesped.Text))
            End If
        Else
            lblidhuesped.Text = ""
            Mi_carga(False)
        End If

        Toacc = 0
    End Sub

    ''' <summary>
    ''' Refuses while a save is pending or no guest is loaded, asks for confirmation, then requires
    ''' Seguro with code 5 to leave HRespA True. HRespA is reset first, so an earlier True cannot
    ''' carry over.
    ''' </summary>
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidhuesped.Text) = 0 Then Exit Sub
        Dim remr As Integer = MsgBox("¿Desea Modificar los datos del Huesped " & lblidhuesped.Text & " " & txtnombre.Text & "?", vbQuestion + vbYesNo, "Editar datos del Huesped")
        If remr = vbNo Then Exit Sub
        HRespA = False
        Seguro(5, "Modificar los datos del Huesped " & lblidhuesped.Text & " - " & txtnombre.Text)
        If HRespA = False Then Exit Sub

        Ctrls_block(False)
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        cmdedit.Enabled = False
        cmdkill.Enabled = False
        ' The city calls pass the state combo's text, so each state list is filled for the stored
        ' country before its city list.
        Amor.ListarEstadosCiudades(CmbEstadoOrigen, Amor.PaisNameINT(CmbCountryorigen.Text), "", 0)
        Amor.ListarEstadosCiudades(CmbCiudadOrigen, Amor.PaisNameINT(CmbCountryorigen.Text), CmbEstadoOrigen.Text, 1)

        Amor.ListarEstadosCiudades(CmbEstadoDestino, Amor.PaisNameINT(CmbCountryDestino.Text), "", 0)
        Amor.ListarEstadosCiudades(CmbCiudadDestino, Amor.PaisNameINT(CmbCountryDestino.Text), CmbEstadoDestino.Text, 1)
        Toacc = 1
        txtnombre.Focus()
    End Sub

    ''' <summary>
    ''' A guest with hstatus 1 cannot be deleted. Otherwise Seguro with code 47 must leave HRespA
    ''' True before the row is deleted by id, and on success the panel is cleared and the list
    ''' refreshed.
    ''' </summary>
    Private Sub cmdkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdkill.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidhuesped.Text) = 0 Then Exit Sub
        ' The name is cut to 50 characters in this question and in the success message.
        Dim remr As String = MsgBox("¿Desea Eliminar este Huesped (" & Microsoft.VisualBasic.Left(txtnombre.Text, 50) & "...?", vbQuestion + vbYesNo, "Eliminar Huesped")
        If remr = vbNo Then Exit Sub
        If Val(lblstatus.Text) = 1 Then
            MsgBox("¡Este plan no puede eliminarse porque esta actualmente vinculado!", vbExclamation, "Huesped registrado actualmente en Habitación")
            Exit Sub
        Else
            Seguro(47, "Eliminar Huesped " & lblidhuesped.Text & " - " & txtnombre.Text)
            If HRespA = True Then
                If CrearVarios("DELETE FROM huespedes where hid=" & Val(lblidhuesped.Text) & "", 0) = True Then
                    MsgBox("¡" & Microsoft.VisualBasic.Left("Huesped " & txtnombre.Text, 50) & "... Eliminado Satisfactoriamente!", vbInformation, "Eliminado Huesped")
                    Mi_carga(False)
                    ListarHuespedes("")
                    cmdedit.Enabled = False
                    cmdkill.Enabled = False
                Else
                    MsgBox("¡Petición no realizada!", vbInformation, "Error al Eliminar")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The exit button goes through the menu item's click, so both ways out share one path.
    ''' </summary>
    Private Sub cmdexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub cmbnacional_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbnacional.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbidentifica.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Focused check ignores changes made by code, such as Mi_carga setting the text. Picking
    ''' the [Incluir País] entry opens the country window modally with Tag set to Huespedes.
    ''' </summary>
    Private Sub cmbnacional_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbnacional.SelectedIndexChanged
        If cmbnacional.Focused = False Then Exit Sub
        If cmbnacional.Text = "[Incluir País]" Then
            CountryListFrm.Tag = "Huespedes"
            CountryListFrm.ShowDialog()
        End If
    End Sub

    Private Sub cmbcountryorigen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbCountryorigen.KeyPress
        If e.KeyChar = Chr(13) Then
            CmbEstadoOrigen.Focus()
        End If
    End Sub

    Private Sub CmbCountryDestino_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbCountryDestino.KeyPress
        If e.KeyChar = Chr(13) Then
            CmbEstadoDestino.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Picking a country refills its states, then its cities for whatever text the state combo
    ''' holds after that refill.
    ''' </summary>
    Private Sub cmbcountryorigen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbCountryorigen.SelectedIndexChanged
        If CmbCountryorigen.Focused = False Then Exit Sub
        If CmbCountryorigen.Text = "[Incluir País]" Then
            CountryListFrm.Tag = "Huespedes"
            CountryListFrm.ShowDialog()

        Else
            Amor.ListarEstadosCiudades(CmbEstadoOrigen, Amor.PaisNameINT(CmbCountryorigen.Text), "", 0)

            Amor.ListarEstadosCiudades(CmbCiudadOrigen, Amor.PaisNameINT(CmbCountryorigen.Text), CmbEstadoOrigen.Text, 1)

        End If
    End Sub

    Private Sub CmbCountryDestino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbCountryDestino.SelectedIndexChanged
        If CmbCountryDestino.Focused = False Then Exit Sub
        If CmbCountryDestino.Text = "[Incluir País]" Then
            CountryListFrm.Tag = "Huespedes"
            CountryListFrm.ShowDialog()
        Else
            ' Empty destination text stops here, before either list is refilled.
            If CmbCountryDestino.Text = "" Then Exit Sub
            Amor.ListarEstadosCiudades(CmbEstadoDestino, Amor.PaisNameINT(CmbCountryDestino.Text), "", 0)
            Amor.ListarEstadosCiudades(CmbCiudadDestino, Amor.PaisNameINT(CmbCountryDestino.Text), CmbEstadoDestino.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' Refills all three country combos; being Friend, it can be called from elsewhere in the
    ''' program.
    ''' </summary>
    Friend Sub ReCargarPaises()
        Amor.ListarPaisesComunes(cmbnacional)
        Amor.ListarPaisesComunes(CmbCountryorigen)
        Amor.ListarPaisesComunes(CmbCountryDestino)
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbprofesion.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only user changes recompute the age here; Mi_carga computes it itself after loading a guest.
    ''' </summary>
    Private Sub date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        If date1.Focused = False Then Exit Sub
        lbllaedad.Text = ObtieneEdad(date1.Value, Hotel.Main.lblfecaja.Text)
    End Sub

    Private Sub txtci_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtci.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbcivilstatus.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus through the panel in entry order: name, nationality, identification type,
    ''' number, civil status, birth date, profession, gender, visa, phone, email, origin country,
    ''' state, city and address. Destination country, state and city also lead to the address. The
    ''' block check leads to its reason, and the reason leads to the toolbar.
    ''' </summary>
    Private Sub txtnombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombre.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbnacional.Focus()
        End If
    End Sub

    Private Sub cmbidentifica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbidentifica.KeyPress
        If e.KeyChar = Chr(13) Then
            txtci.Focus()
        End If
    End Sub

    Private Sub cmbcivilstatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcivilstatus.KeyPress
        If e.KeyChar = Chr(13) Then
            date1.Focus()
        End If
    End Sub

    Private Sub cmbprofesion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbprofesion.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbgenero.Focus()
        End If
    End Sub

    Private Sub cmbgenero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbgenero.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbtipovisa.Focus()
        End If
    End Sub

    Private Sub cmbtipovisa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipovisa.KeyPress
        If e.KeyChar = Chr(13) Then
            txttel.Focus()
        End If
    End Sub

    Private Sub txttel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then
            txtemail.Focus()
        End If
    End Sub

    Private Sub txtemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemail.KeyPress
        If e.KeyChar = Chr(13) Then
            CmbCountryorigen.Focus()
        End If
    End Sub

    Private Sub cmbcityorigen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbCiudadOrigen.KeyPress
        If e.KeyChar = Chr(13) Then
            TxtAddress.Focus()
        End If
    End Sub

    Private Sub CmbCiudadDestino_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbCiudadDestino.KeyPress
        If e.KeyChar = Chr(13) Then
            TxtAddress.Focus()
        End If
    End Sub

    Private Sub chkbloqueo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkbloqueo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmotivo.Focus()
        End If
    End Sub

    Private Sub txtmotivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmotivo.KeyPress
        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()
        End If
    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Showhelp1("huespedes", "")
    End Sub

    Private Sub CmBEstadoOrigen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbEstadoOrigen.KeyPress
        If e.KeyChar = Chr(13) Then
            CmbCiudadOrigen.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Changing a state refills only the city list, and only when both country and state have text
    ''' and the user made the change.
    ''' </summary>
    Private Sub CmbEstadoOrigen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbEstadoOrigen.SelectedIndexChanged
        If CmbEstadoOrigen.Focused = False Then Exit Sub
        If CmbCountryorigen.Text = "" Then Exit Sub
        If CmbEstadoOrigen.Text = "" Then Exit Sub
        Amor.ListarEstadosCiudades(CmbCiudadOrigen, Amor.PaisNameINT(CmbCountryorigen.Text), CmbEstadoOrigen.Text, 1)
    End Sub

    Private Sub CmbEstadoDestino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbEstadoDestino.SelectedIndexChanged
        If CmbEstadoDestino.Focused = False Then Exit Sub
        If CmbCountryDestino.Text = "" Then Exit Sub
        If CmbEstadoDestino.Text = "" Then Exit Sub
        Amor.ListarEstadosCiudades(CmbCiudadDestino, Amor.PaisNameINT(CmbCountryDestino.Text), CmbEstadoDestino.Text, 1)
    End Sub

    ''' <summary>
    ''' Mode 6 lists guests not lodged, the same mode Load picks when the form is opened for
    ''' check-in.
    ''' </summary>
    Private Sub NoHospedadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoHospedadosToolStripMenuItem.Click
        Colorletra(6)
    End Sub

    Private Sub txtsearch_Click(sender As Object, e As EventArgs) Handles txtsearch.Click

    End Sub

    Private Sub CmbEstadoDestino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbEstadoDestino.KeyPress
        If e.KeyChar = Chr(13) Then
            CmbCiudadDestino.Focus()
        End If

    End Sub
End Class
