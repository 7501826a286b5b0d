''' <summary>
''' Picks a side dish: the products of type "Contorno" (pden 3 in productos), searched by code or
''' description, with the product's picture. The choice is answered in DFactureAnswerSTR as
''' "code|department|description|picture path"; a cancelled dialog leaves it empty.
''' </summary>
Public Class ContornosI
    Dim Modo As Integer = 0

    ''' <summary>
    ''' Sets the dialog up before it is shown and clears the previous answer. nmodo 0 lists every
    ''' side dish.
    ''' </summary>
    Friend Sub PreparaEntorno(ByVal nmodo As Integer)
        Modo = nmodo
        ' Clearing the shared answer here leaves it empty if the window is closed without a
        ' choice, since only Aceptar writes to it.
        DFactureAnswerSTR.Clear()
        txtbuscar.Text = ""
    End Sub

    ''' <summary>
    ''' The picture path is the company's Data folder, the product code and ".jpg". For example,
    ''' code C12 gives ...Data\C12.jpg; Aceptar returns this path whether or not the file exists.
    ''' </summary>
    Private Function RutaImagen(ByVal code As String) As String
        Return RutaMain.ToString & EmpFolder & "Data\" & code & ".jpg"
    End Function

    Private Sub ContornosI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub ContornosI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.BackColor = MyColorDordaBex
        db1.Columns.Clear()
        For Each titulo As String In New String() {"Código", "Descripción", "Departamento"}
            db1.Columns.Add(titulo, titulo)
        Next
        db1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Listar()
        txtbuscar.Focus()
    End Sub

    Private Sub Listar()
        db1.Rows.Clear()
        Dim sql As String = "SELECT pcode,pdescribe,pdepartamento FROM productos WHERE pden=3"
        Dim busca As String = txtbuscar.Text.Trim
        Dim t As DataTable
        If busca <> "" Then
            ' The same @b pattern is tested against both columns, so "papa" becomes "%papa%" and
            ' matches anywhere in the code or the description.
            t = ConsultaParam(sql & " AND (pcode LIKE @b OR pdescribe LIKE @b) ORDER BY pdescribe", "@b", "%" & busca & "%")
        Else
            t = ConsultaParam(sql & " ORDER BY pdescribe")
        End If
        For Each r As DataRow In t.Rows
            db1.Rows.Add(r("pcode").ToString, r("pdescribe").ToString, r("pdepartamento").ToString)
        Next
        ' Called after the rows are refilled, so the picture follows the row the grid made
        ' current, or is cleared when nothing matched.
        MostrarImagen()
    End Sub

    Private Sub MostrarImagen()
        pbimagen.Image = Nothing
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim code As String = If(db1.CurrentRow.Cells(0).Value, "").ToString
        If code = "" Then Exit Sub
        ' The file is checked first so that a product without a picture leaves the box empty.
        If My.Computer.FileSystem.FileExists(RutaImagen(code)) Then pbimagen.Image = Returnimage(code, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
    End Sub

    Private Sub txtbuscar_TextChanged(sender As Object, e As EventArgs) Handles txtbuscar.TextChanged
        ' Only typing by the user re-lists; PreparaEntorno's clearing of the text, done while the
        ' box has no focus, sends no query.
        If txtbuscar.Focused Then Listar()
    End Sub

    Private Sub txtbuscar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbuscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' When the search leaves exactly one row, Enter takes it at once; otherwise focus
            ' moves to the grid to choose one.
            If db1.RowCount = 1 Then Aceptar() Else db1.Focus()
        ElseIf e.KeyCode = Keys.Down And db1.RowCount > 0 Then
            db1.Focus()
        End If
    End Sub

    Private Sub db1_SelectionChanged(sender As Object, e As EventArgs) Handles db1.SelectionChanged
        MostrarImagen()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        Aceptar()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Aceptar()
        End If
    End Sub

    Private Sub Aceptar()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataGridViewRow = db1.CurrentRow
        DFactureAnswerSTR.Clear()
        ' The cells are taken in the order 0, 2, 1 to give code|department|description|path. For
        ' example, C12|Cocina|Papas fritas|...Data\C12.jpg.
        DFactureAnswerSTR.Append(r.Cells(0).Value.ToString & "|" & r.Cells(2).Value.ToString & "|" & r.Cells(1).Value.ToString & "|" & RutaImagen(r.Cells(0).Value.ToString))
        Me.Close()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Aceptar()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        DFactureAnswerSTR.Clear()
        Me.Close()
    End Sub
End Class
