' Lists the rooms in the habitas table whose hclean value is 1 in the grid db1, ordered by
' category, and lets the user mark the selected room as clean. Selecting a row by click or key
' stores its index in slrow and enables tlchange. Clicking tlchange asks for confirmation, sets
' hclean to 0 for that row's hcode, and reloads the grid. The room then drops out of the list.
Imports MySql.Data.MySqlClient

Public Class Mantenimiento
    ''' <summary>
    ''' Index of the last selected grid row. The click and key handlers set it, and tlchange_Click
    ''' reads it.
    ''' </summary>
    Dim slrow As Integer
    Dim amor As New Funcioncitas_Htl
    Private Sub Mantenimiento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The option passed to IniciarHabitaciones is kept in this label and reset to 0 here and
        ' by ToolStripButton3.
        lblseto.Text = 0
        IniciarHabitaciones(Val(lblseto.Text))
        Me.Location = New Point(6, 6)
    End Sub

    Private Sub Mantenimiento_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Routes the toolbar exit through the menu item so both close the form the same way.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Friend Function IniciarHabitaciones(ByVal iopt As Integer) As Boolean
        Dim delme As New DataGridViewImageColumn
        Dim delme2 As New DataGridViewImageColumn
        ' Column names come from numbers. With the Add(name, header) calls below, each column's
        ' name equals its position, 0 through 7.
        delme.Name = 0
        delme.HeaderText = "."
        delme2.Name = 3
        delme2.HeaderText = "."
        db1.Columns.Clear()
        db1.Columns.Add(delme)
        db1.Columns.Add(1, "Número")
        db1.Columns.Add(2, "Tipo")
        db1.Columns.Add(delme2)
        db1.Columns.Add(4, "Status")
        db1.Columns.Add(5, "Categoría")
        db1.Columns.Add(6, "Descripción")
        db1.Columns.Add(7, "Ubicación")
        db1.Columns(0).Width = 40
        db1.Columns(1).Width = 80
        db1.Columns(2).Width = 100
        db1.Columns(3).Width = 40
        db1.Columns(4).Width = 100
        db1.Columns(5).Width = 100
        db1.Columns(6).Width = 100
        db1.Columns(7).Width = 200
        ' The columns were just cleared, which also drops the rows, so a failed connection leaves
        ' an empty grid and the function returns False.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim Sql2 = ""
            lbldigalo.Text = "Habitaciones que Requieren Mantenimiento"
            Label1.Text = "No definidas"
            If iopt = 0 Then
                Sql2 = ""
            Else
                Sql2 = ""
            End If
            ' Only rooms with hclean=1 are returned, so the clean-state icon below takes its first
            ' branch for every listed row.
            MyCommand.CommandText = "select hstatusbusy,hclean,hcode,htipo,hubica,hcat,hdes from habitas where hclean=1 order by hcat asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            Dim sdelme As Boolean = False
            If MyData.Rows.Count > 0 Then
                For j = 0 To MyData.Rows.Count - 1
                    Dim lhstatus As Integer = Val(MyData.Rows(j).Item("hstatusbusy").ToString)
                    Dim lhclean As Integer = Val(MyData.Rows(j).Item("hclean").ToString)
                    ' The row's values must follow the order of the eight columns added above.
                    ' Numeric codes for type, status, category and location are turned into text
                    ' by amor's lookups.
                    db1.Rows.Add(New Object() {Nothing, MyData.Rows(j).Item("hcode").ToString, amor.TiposHabitacionesSTR(Val(MyData.Rows(j).Item("htipo").ToString)), Nothing, amor.HabStatusSTR(lhstatus), amor.CategoriasHabitacionesSTR(Val(MyData.Rows(j).Item("hcat").ToString)), MyData.Rows(j).Item("hdes").ToString.ToUpper, amor.UbicaHabSTR(Val(MyData.Rows(j).Item("hubica").ToString))})
                    ' The row just added is taken as the last one, so its image cells can be
                    ' filled in.
                    Dim nrg As Integer = db1.RowCount - 1
                    If lhclean = 1 Then
                        db1.Rows(nrg).Cells(0).Value = My.Resources.bin
                    Else
                        db1.Rows(nrg).Cells(0).Value = My.Resources.bin_empty
                    End If
                    ' Statuses 2 and 3 share one icon. Any other value, including 0, shows the
                    ' green flag.
                    If lhstatus = 1 Then
                        db1.Rows(nrg).Cells(3).Value = My.Resources.flag_pink
                    ElseIf lhstatus = 2 Then
                        db1.Rows(nrg).Cells(3).Value = My.Resources.flast
                    ElseIf lhstatus = 3 Then
                        db1.Rows(nrg).Cells(3).Value = My.Resources.flast
                    Else
                        db1.Rows(nrg).Cells(3).Value = My.Resources.flag_green
                    End If
                    db1.Rows(nrg).Height = 40
                Next
                ' If no rooms come back, Label1 keeps its "No definidas" text.
                Label1.Text = "Habitaciones Encontradas " & db1.RowCount
            End If
            CN_Close(CoN)
        Catch ex As Exception
            Label1.Text = "¡Ha ocurrido un Error al listar las Habitaciones!"
            CN_Close(CoN)
        End Try
    End Function

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then
            Exit Sub
        End If
        ' All three grid handlers record the current row and enable tlchange the same way.
        slrow = db1.CurrentRow.Index
        laccion1()
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
        laccion1()
    End Sub

    Private Sub db1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
        laccion1()
    End Sub

    Private Sub laccion1()
        tlchange.Enabled = True
    End Sub


    Private Sub tlchange_Click(sender As Object, e As EventArgs) Handles tlchange.Click
        ' Disabled before the prompt, so answering No leaves it off until another row is selected.
        tlchange.Enabled = False
        Dim msgg = MsgBox("¿Desea cambiar el Status de la " & db1(2, slrow).Value & " " & db1(1, slrow).Value & " a Limpia?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Marcar como Limpia")
        If msgg = vbNo Then
            Exit Sub
        End If
        ' Column 1 holds hcode. Setting hclean to 0 means the reload, which selects only hclean=1,
        ' no longer lists this room.
        If ChangueStatusCleanHab(db1(1, slrow).Value, 0) = True Then
            IniciarHabitaciones(Val(lblseto.Text))
        Else
        End If
    End Sub

    Function ChangueStatusCleanHab(ByVal idreserv1 As String, ByVal lstatus As Int16) As Boolean
        ' The code is escaped before it is placed in quotes, and Nothing becomes an empty string.
        ' lstatus is numeric, so it is concatenated directly.
        Dim SqlCeck1 As String = "Update habitas Set hclean=" & lstatus & " where hcode='" & MySqlHelper.EscapeString(If(idreserv1, "")) & "';"
        If CrearVarios(SqlCeck1, 0) = True Then
            'Es exitoso
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Resets the option to 0 and reloads the list.
        lblseto.Text = 0
        IniciarHabitaciones(Val(lblseto.Text))
    End Sub

End Class
