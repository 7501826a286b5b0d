Imports MySql.Data.MySqlClient

''' <summary>
''' Pieces shared by the hotel and restaurant windows: the list columns that show a stored code
''' by its text in a master-data grid, and the room schedule (which rooms are reserved or
''' occupied on which days) that the schedule windows show.
''' </summary>
Partial Module ModMain

    ''' <summary>
    ''' Shows the grid column bound to campo as a drop-down list of texts (texto of each code) and
    ''' keeps the code in the bound column, which is hidden. The codes offered are desde to hasta,
    ''' plus any other code the rows already hold. The list column is not bound: its text is drawn
    ''' from the code (FormatoDeCodigo) and a text chosen in it writes its code back
    ''' (CambioDeCodigo), which Mono's grid follows as the framework's does.
    ''' </summary>
    Friend Sub ColumnaDeCodigos(ByVal grid As DataGridView, ByVal campo As String, ByVal titulo As String, ByVal desde As Integer, ByVal hasta As Integer, ByVal texto As Func(Of Integer, String))
        Dim datos As DataTable = TryCast(grid.DataSource, DataTable)
        If datos Is Nothing OrElse Not datos.Columns.Contains(campo) Then Exit Sub
        ' Read again, the table's columns are new: the list column of the earlier read goes.
        If grid.Columns.Contains(campo & "_lista") Then grid.Columns.Remove(campo & "_lista")
        Dim vieja As DataGridViewColumn = Nothing
        For Each c As DataGridViewColumn In grid.Columns
            If String.Equals(c.DataPropertyName, campo, StringComparison.OrdinalIgnoreCase) Then vieja = c
        Next
        If vieja Is Nothing Then Exit Sub
        Dim codigos As New List(Of Integer)
        For i As Integer = desde To hasta
            codigos.Add(i)
        Next
        For Each r As DataRow In datos.Rows
            If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r(campo)) Then
                Dim n As Integer = CodigoDe(r(campo))
                If Not codigos.Contains(n) Then codigos.Add(n)
            End If
        Next
        Dim col As New DataGridViewComboBoxColumn
        Dim info As New ColumnaCodigo With {.Campo = vieja.Name, .Tipo = datos.Columns(campo).DataType}
        For Each n As Integer In codigos
            Dim t As String = texto(n)
            If t = "" Then t = CStr(n)
            If Not col.Items.Contains(t) Then
                info.Mapa(n) = t
                col.Items.Add(t)
            End If
        Next
        col.Name = campo & "_lista"
        col.HeaderText = titulo
        col.ValueType = GetType(String)
        col.Tag = info
        col.DisplayStyleForCurrentCellOnly = True
        col.FlatStyle = FlatStyle.Flat
        grid.Columns.Insert(vieja.Index, col)
        vieja.Visible = False
        RemoveHandler grid.CellFormatting, AddressOf FormatoDeCodigo
        AddHandler grid.CellFormatting, AddressOf FormatoDeCodigo
        RemoveHandler grid.CellValueChanged, AddressOf CambioDeCodigo
        AddHandler grid.CellValueChanged, AddressOf CambioDeCodigo
    End Sub

    Private Class ColumnaCodigo
        Friend Campo As String
        Friend Tipo As Type
        Friend Mapa As New Dictionary(Of Integer, String)
    End Class

    Private Function CodigoDe(ByVal valor As Object) As Integer
        If TypeOf valor Is Boolean Then Return If(CBool(valor), 1, 0)
        Return CInt(Val(Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)))
    End Function

    Private Sub FormatoDeCodigo(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        Dim grid As DataGridView = DirectCast(sender, DataGridView)
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= grid.Rows.Count Then Exit Sub
        Dim info As ColumnaCodigo = TryCast(grid.Columns(e.ColumnIndex).Tag, ColumnaCodigo)
        If info Is Nothing OrElse Not grid.Columns.Contains(info.Campo) Then Exit Sub
        Dim v As Object = grid.Rows(e.RowIndex).Cells(info.Campo).Value
        If v Is Nothing OrElse IsDBNull(v) Then Exit Sub
        Dim n As Integer = CodigoDe(v)
        If info.Mapa.ContainsKey(n) Then
            e.Value = info.Mapa(n)
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub CambioDeCodigo(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim grid As DataGridView = DirectCast(sender, DataGridView)
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim info As ColumnaCodigo = TryCast(grid.Columns(e.ColumnIndex).Tag, ColumnaCodigo)
        If info Is Nothing OrElse Not grid.Columns.Contains(info.Campo) Then Exit Sub
        Dim t As Object = grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        If t Is Nothing Then Exit Sub
        For Each par As KeyValuePair(Of Integer, String) In info.Mapa
            If par.Value = t.ToString Then
                If info.Tipo Is GetType(Boolean) Then
                    grid.Rows(e.RowIndex).Cells(info.Campo).Value = (par.Key <> 0)
                Else
                    grid.Rows(e.RowIndex).Cells(info.Campo).Value = Convert.ChangeType(par.Key, info.Tipo)
                End If
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives the grid columns bound to the named fields the titles that follow each field:
    ''' TitulosDeColumnas(grid, "pdes", "Descripción", "pt1", "Precio 1").
    ''' </summary>
    Friend Sub TitulosDeColumnas(ByVal grid As DataGridView, ByVal ParamArray pares() As String)
        For i As Integer = 0 To pares.Length - 2 Step 2
            For Each c As DataGridViewColumn In grid.Columns
                If String.Equals(c.DataPropertyName, pares(i), StringComparison.OrdinalIgnoreCase) Then c.HeaderText = pares(i + 1)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Every stay of a room that overlaps desde..hasta: the room locks of habitalockin (hstatcta
    ''' 1 occupied, 0 reserved; hidreserva is the account or reservation) and the rooms assigned in
    ''' the reservations of reservlstin (reserved). Columns: hab, entra, sale, cuenta, estado.
    ''' </summary>
    Friend Function LeerCronogramaHab(ByVal desde As Date, ByVal hasta As Date) As DataTable
        Return ConsultaParam("SELECT hnrohab AS hab, hfechain AS entra, hfechaout AS sale, hidreserva AS cuenta, hstatcta AS estado FROM habitalockin" &
                             " WHERE hfechaout>=@d1 AND hfechain<=@d2" &
                             " UNION ALL SELECT ptnrohab, pdatestart, pdatefinish, pidpresereva, 0 FROM reservlstin" &
                             " WHERE ptnrohab<>'' AND pdatefinish>=@d1 AND pdatestart<=@d2",
                             "@d1", desde.Date, "@d2", hasta.Date.AddDays(1).AddSeconds(-1))
    End Function

    ''' <summary>
    ''' Fills the grid with the room schedule: one row per room of habitas (only the type ntipo
    ''' when above 0, only the room nhabita when given), one column per day from desde for dias
    ''' days. A day a stay holds (from its check-in day up to the day before its check-out, as
    ''' FindReservaTimes counts it) shows "R" on a reserved colour or "O" on an occupied colour, with
    ''' the account number in its tooltip and tag. Returns False when no stay falls in those days.
    ''' </summary>
    Friend Function MostrarCronogramaHab(ByVal grid As DataGridView, ByVal desde As Date, ByVal dias As Integer, ByVal ntipo As Integer, ByVal nhabita As String) As Boolean
        desde = desde.Date
        If dias < 1 Then dias = 1
        grid.Rows.Clear()
        grid.Columns.Clear()
        grid.AllowUserToAddRows = False
        grid.AllowUserToDeleteRows = False
        grid.ReadOnly = True
        grid.RowHeadersVisible = False
        grid.Columns.Add("hab", "Habitación")
        grid.Columns.Add("tipo", "Tipo / Categoría")
        grid.Columns(0).Frozen = True
        grid.Columns(1).Frozen = True
        grid.Columns(0).Width = 90
        grid.Columns(1).Width = 150
        For d As Integer = 0 To dias - 1
            Dim dia As Date = desde.AddDays(d)
            Dim n As Integer = grid.Columns.Add("d" & d, dia.ToString("dd") & vbCrLf & dia.ToString("ddd"))
            grid.Columns(n).Width = 34
            grid.Columns(n).SortMode = DataGridViewColumnSortMode.NotSortable
            grid.Columns(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grid.Columns(n).ToolTipText = dia.ToString("dddd dd/MM/yyyy")
            If dia.DayOfWeek = DayOfWeek.Saturday Or dia.DayOfWeek = DayOfWeek.Sunday Then grid.Columns(n).DefaultCellStyle.BackColor = Color.WhiteSmoke
        Next
        grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

        Dim sql As String = "SELECT hcode,htipo,hcat FROM habitas WHERE 1=1"
        Dim pares As New List(Of Object)
        If ntipo > 0 Then sql &= " AND htipo=@t" : pares.Add("@t") : pares.Add(ntipo)
        If nhabita <> "" Then sql &= " AND hcode=@h" : pares.Add("@h") : pares.Add(nhabita)
        Dim habs As DataTable = ConsultaParam(sql & " ORDER BY hcat,hcode", pares.ToArray)
        Dim fila As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For Each r As DataRow In habs.Rows
            Dim n As Integer = grid.Rows.Add(r("hcode").ToString, TiposHabitacionesSTR(CInt(Val(r("htipo").ToString))) & " " & CategoriasHabitacionesSTR(CInt(Val(r("hcat").ToString))))
            fila(r("hcode").ToString) = n
        Next

        Dim hay As Boolean = False
        Dim estancias As DataTable = LeerCronogramaHab(desde, desde.AddDays(dias - 1))
        For Each r As DataRow In estancias.Rows
            Dim hab As String = r("hab").ToString
            If Not fila.ContainsKey(hab) Then Continue For
            If Not IsDate(r("entra").ToString) Or Not IsDate(r("sale").ToString) Then Continue For
            Dim entra As Date = CDate(r("entra").ToString).Date
            Dim sale As Date = CDate(r("sale").ToString).Date
            Dim ocupada As Boolean = Val(r("estado").ToString) = 1
            Dim ultimo As Date = If(sale > entra, sale.AddDays(-1), entra)
            For d As Integer = 0 To dias - 1
                Dim dia As Date = desde.AddDays(d)
                If dia < entra Or dia > ultimo Then Continue For
                Dim celda As DataGridViewCell = grid.Rows(fila(hab)).Cells(d + 2)
                ' An occupied stay wins over a reservation of the same day.
                If celda.Value IsNot Nothing AndAlso celda.Value.ToString = "O" And Not ocupada Then Continue For
                celda.Value = If(ocupada, "O", "R")
                celda.Style.BackColor = If(ocupada, Color.IndianRed, Color.LightSkyBlue)
                celda.ToolTipText = If(ocupada, "Ocupada", "Reservada") & " - Cuenta/Reserva Nro. " & r("cuenta").ToString & vbCrLf &
                                    CDate(r("entra").ToString).ToString("dd/MM/yyyy HH:mm") & " - " & CDate(r("sale").ToString).ToString("dd/MM/yyyy HH:mm")
                celda.Tag = r("cuenta").ToString
                hay = True
            Next
        Next
        Return hay
    End Function

    ''' <summary>
    ''' The cash date the program works on (Main's date), or today when it holds no date.
    ''' </summary>
    Friend Function FechaDeTrabajo() As Date
        If IsDate(Main.lblfecaja.Text) Then Return CDate(Main.lblfecaja.Text).Date
        Return Today
    End Function

End Module
