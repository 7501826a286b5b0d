''' <summary>
''' Shows a searchable list of countries and records the one the user picks. On load,
''' CargarCountries fills the hidden dblist grid, and BuscarCountryAqui copies the rows that match a
''' name prefix into the visible db1 grid. Clicks and key releases keep slrow on the current db1
''' row. A double click, Enter or Button1 hands that row to Laccion1. When Tag is "Huespedes",
''' Laccion1 appends the country as "ID|Name" to a text file unless its ID is already there, asks
''' Huespedes to reload and closes the form.
''' </summary>
Public Class CountryListFrm
    Private Sub ContryList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        db1.Columns.Clear()
        db1.Columns.Add(0, "Country")
        db1.Columns.Add(1, "ID")
        ' The name column takes the form width less 90 pixels. The ID column stays hidden but
        ' holds the value Laccion1 writes out.
        db1.Columns(0).Width = Me.Width - 90
        db1.Columns(1).Visible = False
        db1.Rows.Clear()

        CargarCountries()
        BuscarCountryAqui("")
        txtnombre.Focus()

    End Sub
    Public Sub CargarCountries()
        dblist.Columns.Clear()
        dblist.Columns.Add(0, "Country")
        dblist.Columns.Add(1, "ID")
        dblist.Rows.Clear()

        Dim clispm As New Prod_listados
        ' Probes every code from 000 to 888, and Format pads n so that 7 becomes "007". Empty
        ' answers are skipped; otherwise fields 1 and 2 of the "|"-separated text become name and
        ' ID.
        For n = 0 To 888
            Dim lanac = clispm.CountryListCode(Format(n, "000"))
            If lanac <> "" Then
                Dim larr() As String = Split(lanac, "|")
                dblist.Rows.Add(larr(1), larr(2))
            End If
        Next
    End Sub
    Public Sub BuscarCountryAqui(licode As String)

        Dim lok As Boolean
        db1.Rows.Clear()
        ' The filtered grid is rebuilt, so the selection index goes back to its first row.
        slrow = 0
        For n = 0 To dblist.Rows.Count - 1
            lok = False
            If licode = "" Then
                lok = True
            Else
                ' Only a prefix of the uppercased country name is compared, so licode "AR" matches
                ' "ARGENTINA" but not "BARBADOS"; licode itself is used as typed.
                If licode = Strings.Left(CStr(dblist.Item(0, n).Value).ToUpper, licode.Length) Then
                    lok = True
                End If
            End If
            If lok Then
                db1.Rows.Add(dblist.Item(0, n).Value, dblist.Item(1, n).Value)

            End If
        Next
    End Sub
    Dim slrow As Integer
    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Laccion1()

    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then
                Exit Sub
            End If
            Laccion1()
        End If
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
    End Sub
    Private Sub Laccion1()
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim fac As New Funcioncitas_Htl
        Select Case Me.Tag
            Case "Huespedes"
                ' The line is built with the ID first because VerificarSiExistePaisesComunes
                ' checks duplicates on the first field only.
                IncluirPaisesComunes(db1.Item(1, slrow).Value & "|" & db1.Item(0, slrow).Value)
                Huespedes.ReCargarPaises()
        End Select
        Me.Close()
        Me.Dispose()
    End Sub

    Public Function IncluirPaisesComunes(ByVal paisname As String) As Boolean
        Dim lruta As String = RutaMain.ToString & EmpFolder & "Servicios" & "\HTLCountryC.dat"

        ' A country already in the file counts as success, so picking it again adds no second
        ' line.
        If VerificarSiExistePaisesComunes(lruta, paisname) Then
            Return True
        End If
        Try
            ' The check above also uses file number 1 and closes it in its Finally block before
            ' this open.
            FileOpen(1, lruta, OpenMode.Append)
            PrintLine(1, paisname)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    Public Function VerificarSiExistePaisesComunes(ByVal lruta As String, ByVal paisname As String) As Boolean
        ' An empty path or name exits with the default value False.
        If lruta = "" Then
            Exit Function
        End If
        If paisname = "" Then
            Exit Function
        End If
        If My.Computer.FileSystem.FileExists(lruta) = False Then
            Return False
        End If
        Dim lit() As Object = Split(paisname, "|")
        Try
            FileOpen(1, lruta, OpenMode.Input)
            Dim lexiste As Boolean = False
            Do Until EOF(1)
                Dim linea As String = LineInput(1)
                Dim lrg() As String = Split(linea, "|")
                If lrg(0) = lit(0) Then
                    lexiste = True
                    Exit Do
                End If
            Loop
            Return lexiste
        Catch ex As Exception
            ' A read failure counts as not found, so the caller goes on to append.
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Private Sub txtnombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnombre.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Blank text does not refilter, so the grid keeps its last result.
            If txtnombre.Text = "" Then
                Exit Sub
            End If
            BuscarCountryAqui(txtnombre.Text)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A filter may have left no rows.
        If slrow >= db1.Rows.Count Then
            Exit Sub
        End If
        Laccion1()
    End Sub
End Class
