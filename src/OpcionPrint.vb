Imports System.Drawing.Printing

''' <summary>
''' Prints the rows of a grid as a report: company, title and subtitle on top, the chosen columns
''' with their headers, a totals row at the end and the page number at the foot.
''' </summary>
Public Class OpcionPrint
    Private Grilla As DataGridView
    Private UltimaFila As Integer
    Private FilaActual As Integer
    Private Pagina As Integer
    Private Titulo As String
    Private Subtitulo As String
    Private FuenteDetalle As Font
    Private FuenteTitulos As Font
    Private Columnas() As Integer
    Private Anchos() As Integer
    Private Avances() As Integer
    Private Alineacion() As Integer
    Private Totales() As String
    Private AnchosTotales() As Integer
    Private Ajustar As Boolean

    ''' <summary>
    ''' Prints rows nfilaInicio to nultimaFila of ngrilla. ncolumnas lists the grid columns to print
    ''' in order; for each of them nanchos gives its width and navances the step from the previous
    ''' column's start (hundredths of an inch), nalineacion 1 for right-aligned (numbers) or 0 for
    ''' left, ntotales the text of the totals row and nanchosTotales its width (0 takes the
    ''' column's). ntamDetalle and ntamTitulos are the point sizes of rows and headers, nhorizontal
    ''' turns the page to landscape and najustar fits the columns to the page width. With iNorma
    ''' the printer dialog opens, otherwise the preview. True when the report went out or was
    ''' shown.
    ''' </summary>
    Friend Function MadeReportPrinted(ByVal iNorma As Boolean, ByVal ngrilla As DataGridView, ByVal nultimaFila As Integer,
                                      ByVal ntitulo As String, ByVal nsubtitulo As String, ByVal ntamDetalle As Integer, ByVal ntamTitulos As Integer,
                                      ByVal nhorizontal As Boolean, ByVal ncolumnas() As Integer, ByVal nanchos() As Integer, ByVal navances() As Integer,
                                      ByVal nalineacion() As Integer, ByVal ntotales() As String, ByVal nanchosTotales() As Integer,
                                      ByVal nfilaInicio As Integer, ByVal najustar As Boolean) As Boolean
        If ngrilla Is Nothing OrElse ncolumnas Is Nothing Then Return False
        Grilla = ngrilla
        UltimaFila = Math.Min(nultimaFila, ngrilla.Rows.Count - 1)
        FilaActual = nfilaInicio
        Pagina = 0
        Titulo = ntitulo
        Subtitulo = nsubtitulo
        FuenteDetalle = New Font("Arial", ntamDetalle, FontStyle.Regular)
        FuenteTitulos = New Font("Arial", ntamTitulos, FontStyle.Bold)
        Columnas = ncolumnas
        Anchos = nanchos
        Avances = navances
        Alineacion = nalineacion
        Totales = ntotales
        AnchosTotales = nanchosTotales
        Ajustar = najustar

        Dim documento As New PrintDocument
        documento.DocumentName = ntitulo
        documento.DefaultPageSettings.Landscape = nhorizontal
        AddHandler documento.BeginPrint, Sub(s, e)
                                             FilaActual = nfilaInicio
                                             Pagina = 0
                                         End Sub
        AddHandler documento.PrintPage, AddressOf ImprimirPagina
        Try
            If iNorma Then
                Dim dialogo As New PrintDialog
                dialogo.Document = documento
                dialogo.UseEXDialog = True
                If dialogo.ShowDialog() <> DialogResult.OK Then Return False
                documento.Print()
            Else
                Dim vista As New PrintPreviewDialog
                vista.Document = documento
                vista.WindowState = FormWindowState.Maximized
                vista.ShowDialog()
            End If
            Return True
        Catch ex As Exception
            MsgBox("No se puede imprimir, Error: " & ex.Message, MsgBoxStyle.Critical, "Error de impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Left edge of each printed column, from the steps, scaled to the page when asked.
    ''' </summary>
    Private Function Posiciones(ByVal ancho As Integer, ByRef escala As Double) As Double()
        Dim xs(Columnas.Length - 1) As Double
        Dim x As Double = 0
        For i As Integer = 0 To Columnas.Length - 1
            If i > 0 Then x += Valor(Avances, i)
            xs(i) = x
        Next
        Dim total As Double = xs(Columnas.Length - 1) + Valor(Anchos, Columnas.Length - 1)
        escala = 1
        If Ajustar AndAlso total > 0 Then escala = ancho / total
        For i As Integer = 0 To xs.Length - 1
            xs(i) *= escala
        Next
        Return xs
    End Function

    Private Function Valor(ByVal arreglo() As Integer, ByVal i As Integer) As Integer
        If arreglo Is Nothing OrElse i > UBound(arreglo) Then Return 0
        Return arreglo(i)
    End Function

    Private Sub Celda(ByVal g As Graphics, ByVal texto As String, ByVal fuente As Font, ByVal x As Single, ByVal y As Single,
                      ByVal ancho As Single, ByVal derecha As Boolean)
        If ancho <= 0 Then Exit Sub
        Dim formato As New StringFormat(StringFormatFlags.NoWrap)
        formato.Trimming = StringTrimming.Character
        If derecha Then formato.Alignment = StringAlignment.Far
        g.DrawString(texto, fuente, Brushes.Black, New RectangleF(x, y, ancho, fuente.GetHeight(g)), formato)
    End Sub

    Private Sub ImprimirPagina(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim g As Graphics = e.Graphics
        Dim izq As Single = e.MarginBounds.Left
        Dim y As Single = e.MarginBounds.Top
        Dim fondo As Single = e.MarginBounds.Bottom
        Dim escala As Double
        Dim xs() As Double = Posiciones(e.MarginBounds.Width, escala)
        Pagina += 1

        ' Company and date, then the title and subtitle.
        Dim fuenteCabecera As New Font("Arial", FuenteTitulos.Size + 3, FontStyle.Bold)
        g.DrawString(NombreEmpresa.ToString, FuenteTitulos, Brushes.Black, izq, y)
        Dim fecha As String = Now.ToString("dd/MM/yyyy HH:mm")
        g.DrawString(fecha, FuenteDetalle, Brushes.Black, e.MarginBounds.Right - g.MeasureString(fecha, FuenteDetalle).Width, y)
        y += FuenteTitulos.GetHeight(g)
        g.DrawString(Titulo, fuenteCabecera, Brushes.Black, izq, y)
        y += fuenteCabecera.GetHeight(g)
        If Subtitulo <> "" Then
            g.DrawString(Subtitulo, FuenteTitulos, Brushes.Black, izq, y)
            y += FuenteTitulos.GetHeight(g)
        End If
        y += FuenteDetalle.GetHeight(g) / 2

        ' Column headers.
        For i As Integer = 0 To Columnas.Length - 1
            Dim encabezado As String = ""
            If Columnas(i) < Grilla.Columns.Count Then encabezado = Grilla.Columns(Columnas(i)).HeaderText
            Celda(g, encabezado, FuenteTitulos, CSng(izq + xs(i)), y, CSng(Valor(Anchos, i) * escala), Valor(Alineacion, i) = 1)
        Next
        y += FuenteTitulos.GetHeight(g)
        g.DrawLine(Pens.Black, izq, y, e.MarginBounds.Right, y)
        y += 2

        ' Rows until the page is full.
        Dim alto As Single = FuenteDetalle.GetHeight(g)
        While FilaActual <= UltimaFila AndAlso y + alto <= fondo - alto * 2
            If Not Grilla.Rows(FilaActual).IsNewRow Then
                For i As Integer = 0 To Columnas.Length - 1
                    Dim texto As String = ""
                    If Columnas(i) < Grilla.Columns.Count Then
                        Dim v As Object = Grilla.Item(Columnas(i), FilaActual).FormattedValue
                        If v IsNot Nothing Then texto = v.ToString
                    End If
                    Celda(g, texto, FuenteDetalle, CSng(izq + xs(i)), y, CSng(Valor(Anchos, i) * escala), Valor(Alineacion, i) = 1)
                Next
                y += alto
            End If
            FilaActual += 1
        End While

        If FilaActual <= UltimaFila Then
            e.HasMorePages = True
        Else
            ' Totals row under the columns.
            If Totales IsNot Nothing AndAlso Totales.Any(Function(t) t <> "") Then
                g.DrawLine(Pens.Black, izq, y, e.MarginBounds.Right, y)
                y += 2
                For i As Integer = 0 To Math.Min(Columnas.Length, Totales.Length) - 1
                    Dim ancho As Integer = Valor(AnchosTotales, i)
                    If ancho <= 0 Then ancho = Valor(Anchos, i)
                    Celda(g, Totales(i), FuenteTitulos, CSng(izq + xs(i)), y, CSng(ancho * escala), Valor(Alineacion, i) = 1)
                Next
            End If
            e.HasMorePages = False
        End If
        Dim pie As String = "Página " & Pagina
        g.DrawString(pie, FuenteDetalle, Brushes.Black, e.MarginBounds.Right - g.MeasureString(pie, FuenteDetalle).Width, fondo - alto)
    End Sub
End Class
