' Shows the Notificaciones table in the grid db1, newest first, with each row coloured by its ndes
' state, and lets the user open a row, mark it dispatched or pending, or delete it. The field
' alumal filters the grid by norden; 0 shows every row. On load the form builds the grid columns,
' restores column widths and alumal from CM2S2LI.DAT, and fills the grid. Timer1 refills it on
' each tick. On closing it writes the widths and alumal back to the same file. Selecting a row
' copies its key fields into the labels and txt1.Tag, and the action buttons build their WHERE
' clause from those.
Imports MySql.Data.MySqlClient

Public Class ComandasPantalla


    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds db1 from scratch and returns True only when the query returned rows, even if the
    ''' filter then showed none; it returns False on connection failure, an empty table or any
    ''' exception. With alumal = 2, a row whose norden is "2" is shown and one with "0" or "3" is
    ''' skipped. ncmd is read but not placed in the grid.
    ''' </summary>
    Friend Function Find_noticias() As Boolean
        'no carge pulsaciones, carga de tabla normal



        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select nfechaa, ntime, nmesa, ncuenta, norden, nchisme, notros, nfrom, ndes, ncmd FROM Notificaciones order by nfechaa desc, ntime desc;"
        Try
            MyAdapter.Fill(MyData)
            ' Clearing here, before the loop, drops the rows of the previous refresh. Every timer
            ' tick and button action lands here.
            db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim bandera As Boolean
                For i As Integer = 0 To (MyData.Rows.Count - 1)

                    If Val(MyData.Rows(i).Item("norden").ToString) > 0 And Val(MyData.Rows(i).Item("norden").ToString) = alumal Then bandera = True Else bandera = False

                    If alumal = 0 Or bandera = True Then
                        ' Nine values are added in the same order as the nine columns created in
                        ' the Load handler, so the indexes used in proceder line up with these
                        ' fields.
                        db1.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i)("nfechaa").ToString), MyData.Rows(i)("ntime").ToString, MyData.Rows(i)("nmesa").ToString, MyData.Rows(i)("ncuenta").ToString, MyData.Rows(i)("norden").ToString, MyData.Rows(i)("nchisme").ToString.ToUpper, MyData.Rows(i)("notros").ToString.ToUpper, MyData.Rows(i)("nfrom").ToString.ToUpper, MyData.Rows(i)("ndes").ToString.ToUpper)
                        ' The colour goes on the row just added, the last one. ndes = 1 gives
                        ' green and any other value gives yellow.
                        If Val(MyData.Rows(i)("ndes").ToString) = 1 Then ColorearUnaLinea(db1, db1.Rows.Count - 1, Color.LightGreen) Else ColorearUnaLinea(db1, db1.Rows.Count - 1, Color.LightYellow)


                    End If
                Next
                CN_Close(CoN)
                Return True
            End If
            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Timer1 is stopped first so no refresh runs while the form closes. The current layout and
    ''' filter are then saved.
    ''' </summary>
    Private Sub ultimosd_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Timer1.Enabled = False
        Local_Cierra()
        Me.Dispose()
    End Sub

    Private Sub ultimosd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The columns must exist before Local_inicia runs, because it sets widths by walking
        ' db1.Columns.
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Hora")
        db1.Columns.Add(2, "Ubicación")
        db1.Columns.Add(3, "Cuenta")
        db1.Columns.Add(4, "CMD")
        db1.Columns.Add(5, "Detalle")
        db1.Columns.Add(6, "Area")
        db1.Columns.Add(7, "Desde")
        db1.Columns.Add(8, "Estado")
        Timer1.Enabled = True
        Local_inicia()
        Find_noticias()
        clearlog()
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count < 1 Then Return
        ' Remembers the clicked row so that Enter in the KeyPress handler reopens the same row.
        slrow = db1.CurrentRow.Index
        proceder()
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then Return

        If e.KeyChar = Chr(13) Then
            ' After a refresh the grid may hold fewer rows than before, so a stale index is
            ' rejected here.
            If slrow >= db1.Rows.Count Then Return
            proceder()
        End If
    End Sub
    ''' <summary>
    ''' Row index last chosen by a click. It is not reset when the grid is refilled.
    ''' </summary>
    Private slrow As Integer
    ''' <summary>
    ''' Filter value: 0 shows all rows, and any other value shows only rows whose norden equals it.
    ''' </summary>
    Private alumal As Integer
    ''' <summary>
    ''' Copies the selected row's date (column 0), time (1), location (2) and account (3) into
    ''' txt1.Tag and the labels. Those four values later become the key in the UPDATE and DELETE
    ''' statements. Column 8 (ndes) decides the Despachada or Pendiente text.
    ''' </summary>
    Private Sub proceder()
        If db1.Rows.Count < 1 Then Return
        If db1.Item(0, slrow).Value <> "" Then

            txt1.Tag = db1.Item(0, slrow).Value
            lblcontrol.Text = db1.Item(1, slrow).Value
            lblubica.Text = db1.Item(2, slrow).Value
            LblCuenta.Text = db1.Item(3, slrow).Value
            If db1.Item(8, slrow).Value = 1 Then
                txt1.Text = "Despachada " & db1.Item(0, slrow).Value & " " & db1.Item(1, slrow).Value & " " & db1.Item(2, slrow).Value & " " & db1.Item(3, slrow).Value
                lblestado.Text = "Despachada"
            Else
                txt1.Text = "Pendiente " & db1.Item(0, slrow).Value & " " & db1.Item(1, slrow).Value & " " & db1.Item(2, slrow).Value & " " & db1.Item(3, slrow).Value
                lblestado.Text = "Pendiente"
            End If
            txt1.Text = txt1.Text & vbNewLine & "Area: " & db1.Item(6, slrow).Value & "   Equipo:  " & db1.Item(7, slrow).Value & vbNewLine

            txt1.Text = txt1.Text & db1.Item(5, slrow).Value & vbNewLine


        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Find_noticias()
    End Sub

    Private Sub Local_Cierra()
        Try

            ' File layout: one line per grid column holding its width, then a final line of "Yi"
            ' followed by alumal. Any error is ignored, so the file may be left partly written.
            FileOpen(1, RutaLocal.ToString & "CM2S2LI.DAT", OpenMode.Output)
            For i As Integer = 0 To db1.Columns.Count - 1
                PrintLine(1, db1.Columns(i).Width)
            Next
            PrintLine(1, "Yi" & alumal)
            FileClose(1)
        Catch ex As Exception
            'ok
        Finally
            FileClose(1)
        End Try

    End Sub
    Private Sub Local_inicia()

        ' lee el archivo de las apci´pmes para ordenar

        If My.Computer.FileSystem.FileExists(RutaLocal.ToString & "CM2S2LI.DAT") = False Then Exit Sub


        '  MODULO PARA LEER ARCHIVO
        Dim Reg(20) As String    ' variable para registrar los datos a leer 
        Dim i As Integer
        Try


            FileOpen(1, RutaLocal.ToString & "CM2S2LI.DAT", OpenMode.Input)
            ' Loads every line of the file into Reg, in order.
            Do While Not EOF(1)
                Reg(i) = LineInput(1)
                i = i + 1
            Loop
            i = 0
            ' After this loop, i equals the column count, so Reg(i) is the line after the widths.
            ' For example, with 9 columns and file content of nine widths then "Yi3", Reg(9) is
            ' "Yi3", Mid from position 3 gives "3", and alumal becomes 3.
            For i = 0 To db1.Columns.Count - 1
                db1.Columns(i).Width = Val(Reg(i))
            Next
            If Strings.Left(Reg(i), 2) = "Yi" Then
                alumal = Val(Mid(Reg(i), 3))
            Else
                alumal = 0
            End If

            MarcarAqui()

            FileClose(1)
        Catch ex As Exception
            'en caso te error - establece a visible-
            For i = 0 To db1.Columns.Count - 1
                db1.Columns(i).Width = 100
            Next
            alumal = 0
        Finally
            FileClose(1)

        End Try

    End Sub

    ''' <summary>
    ''' Unchecks all six menu items, then checks exactly one. alumal 1–5 map to items A–E, and 0 or
    ''' any other value checks TodasLasComandas.
    ''' </summary>
    Private Sub MarcarAqui()
        SoloComandaAToolStripMenuItem.Checked = False
        SoloComandaBToolStripMenuItem.Checked = False
        SoloComandaCToolStripMenuItem.Checked = False
        SoloComandaDToolStripMenuItem.Checked = False
        SoloComandaEToolStripMenuItem.Checked = False
        TodasLasComandasToolStripMenuItem.Checked = False

        If alumal = 1 Then
            SoloComandaAToolStripMenuItem.Checked = True
        ElseIf alumal = 2 Then
            SoloComandaBToolStripMenuItem.Checked = True
        ElseIf alumal = 3 Then
            SoloComandaCToolStripMenuItem.Checked = True
        ElseIf alumal = 4 Then
            SoloComandaDToolStripMenuItem.Checked = True
        ElseIf alumal = 5 Then
            SoloComandaEToolStripMenuItem.Checked = True
        Else
            TodasLasComandasToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes the notification matching the four key fields of the opened row. The guards stop the
    ''' delete when nothing has been opened. On success the detail panel is cleared and the grid
    ''' reloaded.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If txt1.Tag = "" Then Return
        If lblcontrol.Text = "" Then Return
        If lblubica.Text = "" Then Return

        If CrearVarios("delete from Notificaciones where nfechaa='" & FechaFormatedYMD(txt1.Tag) & "' and ntime ='" & MySqlHelper.EscapeString(lblcontrol.Text) & "'and ncuenta ='" & MySqlHelper.EscapeString(LblCuenta.Text) & "' and nmesa='" & MySqlHelper.EscapeString(lblubica.Text) & "'", 0) Then
            'eliminaro haber
            clearlog()
            Find_noticias()
        Else
            MsgBox("¡No se pudo ejecutar la Orden!", MsgBoxStyle.Exclamation, "Marcar como Despachado")

        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SalirToolStripMenuItem.PerformClick()

    End Sub

    ''' <summary>
    ''' The label text set by proceder blocks re-marking a row already shown as dispatched.
    ''' Otherwise it sets ndes to 1 for the same four-field key used by the delete.
    ''' </summary>
    Private Sub bt1_Click(sender As Object, e As EventArgs) Handles bt1.Click
        If lblestado.Text = "Despachada" Then
            MsgBox("¡Ya está despachada esta orden!", MsgBoxStyle.Exclamation, "Orden Despachada")
            Exit Sub
        End If



        If txt1.Tag = "" Then Return
        If lblcontrol.Text = "" Then Return
        If lblubica.Text = "" Then Return

        If CrearVarios("UPDATE Notificaciones SET ndes='1' where nfechaa='" & FechaFormatedYMD(txt1.Tag) & "' and ntime='" & MySqlHelper.EscapeString(lblcontrol.Text) & "' and ncuenta='" & MySqlHelper.EscapeString(LblCuenta.Text) & "' and nmesa ='" & MySqlHelper.EscapeString(lblubica.Text) & "'", 0) Then
            clearlog()
            Find_noticias()
        Else
            MsgBox("¡No se pudo ejecutar la Orden!", MsgBoxStyle.Exclamation, "Marcar como Despachado")

        End If
    End Sub

    ''' <summary>
    ''' Empties the detail panel, including txt1.Tag. The empty Tag makes the action buttons do
    ''' nothing until another row is opened.
    ''' </summary>
    Private Sub clearlog()
        txt1.Text = ""

        txt1.Tag = ""
        lblcontrol.Text = ""
        lblubica.Text = ""
        LblCuenta.Text = ""
        lblestado.Text = ""
    End Sub

    ''' <summary>
    ''' Sets ndes back to 0 for the opened row, returning it to pending and yellow on the next fill.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If txt1.Tag = "" Then Return
        If lblcontrol.Text = "" Then Return
        If lblubica.Text = "" Then Return

        If CrearVarios("UPDATE Notificaciones SET ndes ='0' where nfechaa='" & FechaFormatedYMD(txt1.Tag) & "' and ntime='" & MySqlHelper.EscapeString(lblcontrol.Text) & "' and ncuenta ='" & MySqlHelper.EscapeString(LblCuenta.Text) & "' and nmesa='" & MySqlHelper.EscapeString(lblubica.Text) & "'", 0) Then
            clearlog()
            Find_noticias()
        Else
            MsgBox("¡No se pudo ejecutar la Orden!", MsgBoxStyle.Exclamation, "Marcar como Despachado")

        End If
    End Sub

    ''' <summary>
    ''' Each filter item sets alumal, updates the check marks, then refills the grid. The value is
    ''' saved to the file only when the form closes.
    ''' </summary>
    Private Sub SoloComandaAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloComandaAToolStripMenuItem.Click
        alumal = 1
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub SoloComandaBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloComandaBToolStripMenuItem.Click
        alumal = 2
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub TodasLasComandasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodasLasComandasToolStripMenuItem.Click
        alumal = 0
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub SoloComandaCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloComandaCToolStripMenuItem.Click
        alumal = 3
        MarcarAqui()
        Find_noticias()
    End Sub

    Private Sub SoloComandaDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloComandaDToolStripMenuItem.Click
        alumal = 4
        MarcarAqui()
        Find_noticias()
    End Sub
End Class
