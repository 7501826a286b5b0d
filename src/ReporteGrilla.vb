''' <summary>
''' Shared by the report windows (Lreports, Rfinanciero, BalanceEmpresa, RepCempresas, listasimple):
''' print, preview and export whatever grid the window shows, as the program's other reports do,
''' through OpcionPrint.MadeReportPrinted and ExportarReporteS.
''' </summary>
Partial Module ModMain

    ''' <summary>
    ''' Prints (iNorma True) or previews (False) the visible columns of the grid. The layout arrays
    ''' are built from the grid itself: the columns in display order, their widths, each width
    ''' shifted one place right (the offsets the other reports pass), and right alignment for the
    ''' columns whose cells are numbers.
    ''' </summary>
    Friend Function ImprimirGrillaReporte(ByVal grilla As DataGridView, ByVal titulo As String, ByVal subtitulo As String, ByVal iNorma As Boolean) As Boolean
        If grilla Is Nothing OrElse grilla.RowCount = 0 Then Return False
        Dim columnas As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In grilla.Columns
            If c.Visible Then columnas.Add(c)
        Next
        columnas.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        If columnas.Count = 0 Then Return False
        Dim n As Integer = columnas.Count - 1
        Dim lista(n), anchos(n), previos(n), alinea(n), totales(n) As Integer
        Dim textos(n) As String
        For i As Integer = 0 To n
            lista(i) = columnas(i).Index
            anchos(i) = Math.Max(40, Math.Min(250, columnas(i).Width))
            previos(i) = If(i = 0, 0, anchos(i - 1))
            alinea(i) = If(ColumnaNumerica(grilla, columnas(i).Index), 1, 0)
            textos(i) = ""
        Next
        Dim imprime As New OpcionPrint
        Return imprime.MadeReportPrinted(iNorma, grilla, grilla.RowCount - 1, titulo, subtitulo, 7, 8, False, lista, anchos, previos, alinea, textos, totales, 0, True)
    End Function

    ''' <summary>
    ''' A column counts as numeric when every non-empty cell of it is a number.
    ''' </summary>
    Private Function ColumnaNumerica(ByVal grilla As DataGridView, ByVal col As Integer) As Boolean
        Dim alguno As Boolean = False
        For r As Integer = 0 To grilla.RowCount - 1
            Dim v As Object = grilla.Item(col, r).Value
            If v Is Nothing OrElse IsDBNull(v) OrElse CStr(v) = "" Then Continue For
            If Not IsNumeric(v) Then Return False
            alguno = True
        Next
        Return alguno
    End Function

    ''' <summary>
    ''' Asks for a file and writes the grid there with ExportarReporteS (CSV with ";" or text with
    ''' tabs). Returns True when the file was written.
    ''' </summary>
    Friend Function ExportarGrillaReporte(ByVal grilla As DataGridView, ByVal titulo As String, Optional ByVal lineaFinal As String = "") As Boolean
        If grilla Is Nothing OrElse grilla.RowCount = 0 Then Return False
        Dim sfd As New SaveFileDialog
        sfd.Title = "Exportar " & titulo
        sfd.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If sfd.ShowDialog() <> DialogResult.OK Then Return False
        If ExportarReporteS(grilla, titulo, sfd.FileName, lineaFinal, vbTab, False) Then
            MsgBox("¡Reporte exportado en " & sfd.FileName & "!", MsgBoxStyle.Information, titulo)
            Return True
        End If
        MsgBox("¡No se pudo exportar el reporte!", MsgBoxStyle.Exclamation, titulo)
        Return False
    End Function

    ''' <summary>
    ''' Fills a DataTable with a query on the program's database; the parameters are name/value
    ''' pairs ("@x", v). Returns Nothing, with the reason shown, when the query fails.
    ''' </summary>
    Friend Function ConsultaTabla(ByVal sql As String, ParamArray parametros() As Object) As DataTable
        Try
            Using cn As New MySql.Data.MySqlClient.MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, cn)
                    For i As Integer = 0 To parametros.Length - 2 Step 2
                        cmd.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
                    Next
                    Dim t As New DataTable
                    Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                        da.Fill(t)
                    End Using
                    Return t
                End Using
            End Using
        Catch ex As Exception
            MsgBox("¡Imposible conectarse con la Base de Datos!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Consulta")
            Return Nothing
        End Try
    End Function
End Module
