Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The description of the product with this code, or "" when no product has it: the check
    ''' each line of an adjustment passes before its stock is verified.
    ''' </summary>
    Private Function RellenarDatosProducto(ByVal ncodigo As Object) As String
        Dim codigo As String = If(ncodigo Is Nothing OrElse IsDBNull(ncodigo), "", ncodigo.ToString.Trim)
        Dim p As DataRow = ProductoLeer(codigo)
        If p Is Nothing Then Return ""
        Dim descripcion As String = p("pdescribe").ToString
        Return If(descripcion = "", codigo, descripcion)
    End Function

    ''' <summary>
    ''' Writes the lines of an applied adjustment to its file (Cuentas\Ar + number + .dat), one
    ''' line per row with the cells separated by tabs, as AbrirlosAutofiles reads them back.
    ''' </summary>
    Private Sub GuardarDatosGrid(ByVal grid As DataGridView, ByVal archivo As String)
        Try
            Using sw As New IO.StreamWriter(archivo, False)
                For r As Integer = 0 To grid.Rows.Count - 1
                    If grid.Rows(r).IsNewRow Then Continue For
                    Dim celdas As New List(Of String)
                    For c As Integer = 0 To grid.ColumnCount - 1
                        Dim v As Object = grid.Item(c, r).Value
                        celdas.Add(If(v Is Nothing OrElse IsDBNull(v), "", v.ToString.Replace(vbTab, " ")))
                    Next
                    sw.WriteLine(String.Join(vbTab, celdas))
                Next
            End Using
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando el acta de ajuste " & archivo)
        End Try
    End Sub

End Class
