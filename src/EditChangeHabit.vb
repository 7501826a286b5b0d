''' <summary>
''' Lets the user give the rooms of one reservation, whose id comes from lblidcta, new room numbers.
''' Loading fills the grid dbreser with the reserved rooms from reservlstin and leaves the
''' replacement columns 4 to 6 blank. Picking a row stores its index in Slrow1 and enables the
''' buttons that fill or clear that row's replacement. SumarReservacion recounts after each change
''' and enables cancel and apply only when a replacement exists. Apply writes the replacements back
''' and calls SetBloquearHabitacion for the old and new rooms, while cancel reloads from the
''' database.
''' </summary>
Public Class EditChangeHabit
    Dim Dondevoy As Short = 0
    ''' <summary>
    ''' Row index set by the last click or key-up on the grid; the remove and change buttons act on
    ''' this row.
    ''' </summary>
    Dim Slrow1 As Integer
    Dim amor As New Funcioncitas_Htl
    Private Sub EditTables_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MyBase.Dispose()
    End Sub

    Private Sub EditTables_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.BackColor = MyColorDordaBex
        LlenarReservasHabit(Val(lblidcta.Text))
    End Sub
    ''' <summary>
    ''' Counts the non-empty cells in column 0 (rooms) and column 4 (replacements). For example,
    ''' three rows with one replacement show 3 and 1 and enable cancel and apply, while zero
    ''' replacements keep both buttons disabled.
    ''' </summary>
    Sub SumarReservacion()
        Dim Suma(2) As Double
        Dim nr As Integer
        lblrequerida.Text = 0
        lblareemplazar.Text = 0
        tlcancel.Enabled = False
        tlaplicar.Enabled = False
        For nr = 0 To dbreser.Rows.Count() - 1
            If dbreser(0, nr).Value <> "" Then Suma(0) += 1
            If dbreser(4, nr).Value <> "" Then Suma(1) += 1
        Next
        lblrequerida.Text = (Suma(0))
        lblareemplazar.Text = (Suma(1))
        If Val(lblareemplazar.Text) > 0 Then
            tlcancel.Enabled = True
            tlaplicar.Enabled = True
        End If
    End Sub
    Private Sub LlenarReservasHabit(ByVal dinu As Integer)
        Dim n0 As Integer
        dbreser.Columns.Clear()
        ' Every other method reads cells by these column indexes, so changing their order breaks
        ' the counts and the update.
        dbreser.Columns.Add(0, "Nro. Habit Actual")
        dbreser.Columns.Add(1, "Tipo") : dbreser.Columns.Add(2, "Categoria")
        dbreser.Columns.Add(3, "-")
        dbreser.Columns.Add(4, "Nro. Habit Reemplazo")
        dbreser.Columns.Add(5, "Tipo") : dbreser.Columns.Add(6, "Categoria")

        dbreser.Columns(0).Width = 150
        dbreser.Columns(1).Width = 150
        dbreser.Columns(2).Width = 100
        dbreser.Columns(3).Width = 50
        dbreser.Columns(4).Width = 150
        dbreser.Columns(5).Width = 150
        dbreser.Columns(6).Width = 100
        SumarReservacion()
        dbreser.Rows.Clear()
        ' An id of 0 leaves an empty grid without touching the database, while a negative id skips
        ' the where clause below and lists every row of reservlstin.
        If dinu = 0 Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim tx01 As String = ""
            If dinu > 0 Then tx01 = " where pidpresereva=" & dinu
            MyCommand.CommandText = "select ptnrohab,ptipo,pcate from reservlstin" & tx01 & " order by ptnrohab desc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For n0 = 0 To MyData.Rows.Count - 1
                    ' amor turns the type and category codes into display text, and the four empty
                    ' strings leave the spacer and replacement columns blank, which counts as no
                    ' replacement.
                    dbreser.Rows.Add({MyData.Rows(n0).Item("ptnrohab").ToString, amor.TiposHabitacionesSTR(Val(MyData.Rows(n0).Item("ptipo").ToString)),
                                     amor.CategoriasHabitacionesSTR(Val(MyData.Rows(n0).Item("pcate").ToString)), "", "", "", ""})
                Next
            End If
            CN_Close(CoN)
            SumarReservacion()
        Catch ex As Exception
            CN_Close(CoN)
            ' On any failure the grid is emptied and the totals are reset, so apply stays
            ' disabled.
            dbreser.Rows.Clear()
            SumarReservacion()
            MsgBox("No se pudieron cargar las habitaciones reservadas: " & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub dbreser_Click(sender As Object, e As EventArgs) Handles dbreser.Click
        If dbreser.Rows.Count() = 0 Then Exit Sub
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)


    End Sub
    Private Sub dbreser_KeyUp(sender As Object, e As KeyEventArgs) Handles dbreser.KeyUp
        If dbreser.Rows.Count() = 0 Then Exit Sub
        Slrow1 = dbreser.CurrentRow.Index
        TlLooks(True)
    End Sub
    Private Sub TlLooks(truep As Boolean)
        tlquitar1.Enabled = truep : tlchhab.Enabled = truep
    End Sub

    Private Sub tlquitar1_Click(sender As Object, e As EventArgs) Handles tlquitar1.Click
        If Val(lblidcta.Text) = 0 Then Exit Sub
        ' Clears only the replacement cells of the stored row and keeps its current room.
        dbreser.Item(4, Slrow1).Value = ""
        dbreser.Item(5, Slrow1).Value = ""
        dbreser.Item(6, Slrow1).Value = ""
        SumarReservacion()
        TlLooks(False)
    End Sub

    Private Sub tlchhab_Click(sender As Object, e As EventArgs) Handles tlchhab.Click
        If FormIsOpenYet("Habitaciones") Then
            Habitaciones.Close()
        End If
        ' These labels are cleared before the dialog opens, so a non-empty lblnrohab afterwards is
        ' taken as the chosen room, and an empty one leaves the row unchanged.
        lblnrohab.Text = "" : lblhabdescribe.Text = "" : lblubica.Text = ""
        Habitaciones.lblllamada.Text = "changehab"
        Habitaciones.ShowDialog()
        If lblnrohab.Text <> "" Then
            dbreser.Item(4, Slrow1).Value = (lblnrohab.Text)
            dbreser.Item(5, Slrow1).Value = (lblhabdescribe.Text)
            dbreser.Item(6, Slrow1).Value = (lblubica.Text)
        End If

        SumarReservacion()
        TlLooks(False)
    End Sub

    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        Me.Close()
    End Sub

    Private Sub tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        LlenarReservasHabit(Val(lblidcta.Text))
        TlLooks(False)
    End Sub

    Private Function SqlTexto(ByVal valor As Object) As String
        ' Doubles backslashes and single quotes so the value can sit inside a quoted SQL literal;
        ' for example, O'Neil becomes O''Neil.
        Return Replace(Replace(CStr(valor), "\", "\\"), "'", "''")
    End Function

    Private Sub tlpalicar_Click(sender As Object, e As EventArgs) Handles tlaplicar.Click
        Dim tasiento As Short
        Dim nr As Integer
        If Val(lblidcta.Text) = 0 Then Exit Sub
        If Val(lblareemplazar.Text) = 0 Then Exit Sub
        tasiento = MsgBox("¿Confirme que desea Aplicar los cambios de Habitaciones o Espacios?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Efectuar los cambios")
        ' 7 is the MsgBox result for No.
        If tasiento = 7 Then Exit Sub
        For nr = 0 To dbreser.Rows.Count() - 1
            If dbreser(4, nr).Value <> "" Then
                ' Each row with a replacement updates the reservlstin row that matches the
                ' reservation id and the current room number. The displayed type and category are
                ' converted back to codes through amor, and the two lock calls run only if the
                ' update succeeds.
                If CrearVarios("Update reservlstin Set ptnrohab='" & SqlTexto(dbreser(4, nr).Value) & "',ptipo=" & amor.TiposHabitacionesINT(dbreser(5, nr).Value) & ",pcate=" & amor.CategoriasHabitacionesINT(dbreser(6, nr).Value) & " where pidpresereva=" & Val(lblidcta.Text) & " and ptnrohab='" & SqlTexto(dbreser(0, nr).Value) & "';", 0) Then
                    SetBloquearHabitacion(dbreser(0, nr).Value, 0, 0, 1)
                    SetBloquearHabitacion(dbreser(4, nr).Value, 1, Val(lblidcta.Text), 0)
                End If
            End If
        Next
        ' The form closes after the loop whether or not each update succeeded.
        Me.Close()
        MyBase.Dispose()
    End Sub
End Class
