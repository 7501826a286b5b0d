Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

''' <summary>
''' Pieces shared by the sales and payment windows: parameterised reads and writes on a
''' connection of their own, and the printing of a plain listing (title, columns, rows) that the
''' report windows send to the printer with a preview.
''' </summary>
Partial Module ModMain

    ''' <summary>
    ''' Runs a query whose values go as parameters, given in pairs: name, value, name, value...
    ''' Returns the rows read, or an empty table when the database cannot be reached.
    ''' </summary>
    Friend Function ConsultaParam(ByVal sql As String, ByVal ParamArray pares() As Object) As DataTable
        Dim tabla As New DataTable
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
                Using cmd As New MySqlCommand(sql, cn)
                    For i As Integer = 0 To pares.Length - 2 Step 2
                        cmd.Parameters.AddWithValue(CStr(pares(i)), pares(i + 1))
                    Next
                    Using da As New MySqlDataAdapter(cmd)
                        da.Fill(tabla)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Consulta " & Left(sql, 60))
        End Try
        Return tabla
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows, with its values as parameter pairs. True when it ran.
    ''' </summary>
    Friend Function EjecutaParam(ByVal sql As String, ByVal ParamArray pares() As Object) As Boolean
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
                Using cmd As New MySqlCommand(sql, cn)
                    For i As Integer = 0 To pares.Length - 2 Step 2
                        cmd.Parameters.AddWithValue(CStr(pares(i)), pares(i + 1))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Ejecutando " & Left(sql, 60))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Number held in a text (formatted amounts included); text that is not a number gives 0.
    ''' </summary>
    Friend Function NumeroDe(ByVal valor As Object) As Double
        If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
        Dim s As String = Reemplazardecimales(valor.ToString)
        If IsNumeric(s) Then Return CDbl(s)
        Return 0
    End Function

    ''' <summary>
    ''' Copies the visible columns and rows of a grid into a table, for ImprimirListado.
    ''' </summary>
    Friend Function TablaDeGrid(ByVal grid As DataGridView) As DataTable
        Dim t As New DataTable
        Dim cols As New List(Of Integer)
        For c As Integer = 0 To grid.Columns.Count - 1
            If grid.Columns(c).Visible Then
                t.Columns.Add(grid.Columns(c).HeaderText & "_" & c)
                t.Columns(t.Columns.Count - 1).Caption = grid.Columns(c).HeaderText
                cols.Add(c)
            End If
        Next
        For r As Integer = 0 To grid.Rows.Count - 1
            If grid.Rows(r).IsNewRow Then Continue For
            Dim fila As DataRow = t.NewRow
            For k As Integer = 0 To cols.Count - 1
                fila(k) = If(grid.Item(cols(k), r).Value, "").ToString
            Next
            t.Rows.Add(fila)
        Next
        Return t
    End Function

    ''' <summary>
    ''' Prints a listing: company, title and the table's columns and rows, on as many pages as it
    ''' needs. The print preview opens first (modeless, so it stays after its caller closes); a
    ''' machine without a printer gets the message of the failure.
    ''' </summary>
    Friend Sub ImprimirListado(ByVal titulo As String, ByVal tabla As DataTable)
        Dim doc As New ListadoImpreso(titulo, tabla)
        Try
            Dim vista As New PrintPreviewDialog
            vista.Document = doc.Documento
            vista.Text = titulo
            vista.WindowState = FormWindowState.Maximized
            vista.Show()
        Catch ex As Exception
            MsgBox("¡No se pudo imprimir el reporte!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, titulo)
        End Try
    End Sub

    Private Class ListadoImpreso
        Friend Documento As New PrintDocument
        Private ReadOnly titulo As String
        Private ReadOnly tabla As DataTable
        Private fila As Integer = 0

        Friend Sub New(ByVal ntitulo As String, ByVal ntabla As DataTable)
            titulo = ntitulo
            tabla = ntabla
            Documento.DocumentName = ntitulo
            AddHandler Documento.BeginPrint, Sub(s, e) fila = 0
            AddHandler Documento.PrintPage, AddressOf Pagina
        End Sub

        Private Sub Pagina(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim f As New Font("Arial", 8)
            Dim fb As New Font("Arial", 10, FontStyle.Bold)
            Dim x As Single = e.MarginBounds.Left
            Dim y As Single = e.MarginBounds.Top
            Dim ancho As Single = e.MarginBounds.Width
            e.Graphics.DrawString(NombreEmpresa.ToString & "  " & RifEmpresa.ToString, fb, Brushes.Black, x, y) : y += fb.GetHeight(e.Graphics)
            e.Graphics.DrawString(titulo, fb, Brushes.Black, x, y) : y += fb.GetHeight(e.Graphics) * 1.5F
            Dim ncol As Integer = Math.Max(1, tabla.Columns.Count)
            Dim colAncho As Single = ancho / ncol
            For c As Integer = 0 To tabla.Columns.Count - 1
                e.Graphics.DrawString(tabla.Columns(c).Caption, fb, Brushes.Black, New RectangleF(x + c * colAncho, y, colAncho, fb.GetHeight(e.Graphics)))
            Next
            y += fb.GetHeight(e.Graphics) * 1.2F
            Dim alto As Single = f.GetHeight(e.Graphics)
            While fila < tabla.Rows.Count
                If y + alto > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Exit Sub
                End If
                For c As Integer = 0 To tabla.Columns.Count - 1
                    e.Graphics.DrawString(tabla.Rows(fila)(c).ToString, f, Brushes.Black, New RectangleF(x + c * colAncho, y, colAncho, alto))
                Next
                y += alto
                fila += 1
            End While
            e.HasMorePages = False
        End Sub
    End Class

    ''' <summary>
    ''' Address of an outside service (card gateway, web store) that a window talks to: a setting
    ''' kept in the file "name.url" beside the local settings. Empty when none was set.
    ''' </summary>
    Friend Function ServicioUrlLeer(ByVal nombre As String) As String
        Dim f As String = RutaLocal.ToString & nombre & ".url"
        Try
            If My.Computer.FileSystem.FileExists(f) Then Return My.Computer.FileSystem.ReadAllText(f).Trim
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Friend Function ServicioUrlGuardar(ByVal nombre As String, ByVal url As String) As Boolean
        Try
            My.Computer.FileSystem.WriteAllText(RutaLocal.ToString & nombre & ".url", url.Trim, False)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends text to an outside service and returns its answer; Nothing when the address is empty
    ''' or the service does not answer (the reason goes to ndetalle).
    ''' </summary>
    Friend Function ServicioEnviar(ByVal url As String, ByVal cuerpo As String, ByVal tipo As String, ByRef ndetalle As String) As String
        ndetalle = ""
        If url = "" Then
            ndetalle = "No está configurada la dirección del servicio"
            Return Nothing
        End If
        Try
            Using wc As New System.Net.WebClient
                wc.Encoding = System.Text.Encoding.UTF8
                wc.Headers(System.Net.HttpRequestHeader.ContentType) = tipo
                Return wc.UploadString(url, cuerpo)
            End Using
        Catch ex As Exception
            ndetalle = ex.Message
            Return Nothing
        End Try
    End Function

End Module
