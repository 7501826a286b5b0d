''' <summary>
''' Data collection on this station: the codes read (scanned or typed) with their quantity at one
''' location are saved as a collection file (Servicios\DTColect\Pro*.csa, one line
''' "code;product;quantity;department id;sub-department id;location;extras" per product), the
''' files the collected-data administration (scanpalm) processes.
''' </summary>
Public Class SelfdataColect

    Private Sub SelfdataColect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UbicacionesLlenar(CmbUbica)
        DbRecolecta.Columns.Clear()
        For Each t As String In {"Código", "Producto", "Recolectado", "ID Dep.", "ID S-Dep.", "Extras"}
            DbRecolecta.Columns.Add("c" & DbRecolecta.Columns.Count, t)
        Next
        DbRecolecta.Columns(1).Width = 280
        DbRecolecta.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Shows the empty totals line before the first reading.
        Sumar()
    End Sub

    Private Sub Sumar()
        Dim total As Double = 0
        For i As Integer = 0 To DbRecolecta.Rows.Count - 1
            total += NumeroDe(DbRecolecta.Item(2, i).Value)
        Next
        LblTotal.Text = DbRecolecta.Rows.Count & " productos, " & total & " unidades"
    End Sub

    Private Sub TxtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCodigo.KeyPress
        ' Only Enter with a non-empty code starts a lookup. Handled stops the key from reaching
        ' the text box.
        If e.KeyChar <> ChrW(Keys.Enter) OrElse Trim(TxtCodigo.Text) = "" Then Exit Sub
        e.Handled = True
        Dim p As DataRow = ProductoLeer(TxtCodigo.Text)
        If p Is Nothing Then
            LblProducto.Text = "¡NO EXISTE " & TxtCodigo.Text & "!"
            TxtCodigo.SelectAll()
            Exit Sub
        End If
        Dim cantidad As Double = NumeroDe(TxtCantidad.Text)
        ' A quantity of zero or less, or one that is not a number, counts as 1.
        If cantidad <= 0 Then cantidad = 1
        LblProducto.Text = p("pdescribe").ToString.ToUpper
        Dim hecho As Boolean = False
        For i As Integer = 0 To DbRecolecta.Rows.Count - 1
            ' A code already in the grid, compared without case, adds the quantity to that row
            ' instead of adding a second row. For example, reading the same code twice with
            ' quantity 1 gives one row with 2.
            If String.Equals(CStr(DbRecolecta.Item(0, i).Value), p("pcode").ToString, StringComparison.OrdinalIgnoreCase) Then
                DbRecolecta.Item(2, i).Value = NumeroDe(DbRecolecta.Item(2, i).Value) + cantidad
                hecho = True
            End If
        Next
        If Not hecho Then DbRecolecta.Rows.Add(p("pcode").ToString, p("pdescribe").ToString, cantidad, p("pdepaid").ToString, p("plinid").ToString, p("pextras").ToString)
        ' One file holds a single location for every line, so the location is locked once a
        ' product is in the grid. It is unlocked only after a successful save.
        CmbUbica.Enabled = False
        TxtCodigo.Text = "" : TxtCantidad.Text = "1"
        Sumar()
        TxtCodigo.Focus()
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbRecolecta.CurrentRow IsNot Nothing Then DbRecolecta.Rows.Remove(DbRecolecta.CurrentRow)
        Sumar()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If DbRecolecta.Rows.Count = 0 Then Exit Sub
        Dim carpeta As String = RutaMain.ToString & EmpFolder & "Servicios\DTColect\"
        ' The file name joins "Pro", the station name without spaces and the time to the second.
        ' Two saves in the same second from one station would give the same name.
        Dim archivo As String = carpeta & "Pro" & YoSoy.Replace(" ", "") & Format(Now, "yyyyMMddHHmmss") & ".csa"
        Try
            If Not My.Computer.FileSystem.DirectoryExists(carpeta) Then My.Computer.FileSystem.CreateDirectory(carpeta)
            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To DbRecolecta.Rows.Count - 1
                Dim campos As New List(Of String)
                For Each c As Integer In {0, 1, 2, 3, 4}
                    ' Semicolons in the values become commas, so each line keeps its seven fields
                    ' when it is split on ";".
                    campos.Add(Replace(CStr(If(DbRecolecta.Item(c, i).Value, "")), ";", ","))
                Next
                ' The location is written as its index in CmbUbica, not its text. With nothing
                ' selected, it is -1.
                campos.Add(CStr(CmbUbica.SelectedIndex))
                campos.Add(Replace(CStr(If(DbRecolecta.Item(5, i).Value, "")), ";", ","))
                sb.AppendLine(String.Join(";", campos))
            Next
            ' False means an existing file of that name is replaced, not appended to.
            My.Computer.FileSystem.WriteAllText(archivo, sb.ToString, False)
            MsgBox("¡Recolección guardada en " & IO.Path.GetFileName(archivo) & "!", MsgBoxStyle.Information, Text)
            ' The grid is cleared only after the file was written. On an error the rows stay, so
            ' the save can be tried again.
            DbRecolecta.Rows.Clear()
            CmbUbica.Enabled = True
            Sumar()
        Catch ex As Exception
            MsgBox("¡No se pudo guardar la recolección!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub SelfdataColect_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed on close, so each opening starts with an empty grid.
        Dispose()
    End Sub
End Class
