Imports System.Text

''' <summary>
''' Writes the HTML pages that Espreports composes (notices, user exploration, statistics, mail
''' preview): StarHTM opens the page, each PrintHTM adds a piece, EndtHTM closes it and writes
''' the file, which the callers then show in the web viewer.
''' </summary>
Public Class HTM_print
    Private Archivo As String = ""
    Private ReadOnly Pagina As New StringBuilder

    ''' <summary>
    ''' Starts the page for the file narchivo. False when the file cannot be written there.
    ''' </summary>
    Friend Function StarHTM(ByVal narchivo As String) As Boolean
        Try
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(narchivo))
            IO.File.WriteAllText(narchivo, "", Encoding.UTF8)
        Catch ex As Exception
            Return False
        End Try
        Archivo = narchivo
        Pagina.Length = 0
        Pagina.AppendLine("<!DOCTYPE html>")
        Pagina.AppendLine("<html><head><meta charset=""utf-8"" />")
        Pagina.AppendLine("<title>" & Net.WebUtility.HtmlEncode(IO.Path.GetFileNameWithoutExtension(narchivo)) & "</title>")
        ' ftit4 and ftit5 are the header and cell classes that the report tables use.
        Pagina.AppendLine("<style>body{font-family:Arial,Helvetica,sans-serif;} .ftit4{font-size:13px;font-weight:bold;background-color:#CCCCCC;} .ftit5{font-size:12px;}</style>")
        Pagina.AppendLine("</head><body>")
        Return True
    End Function

    ''' <summary>
    ''' Adds ntexto (HTML) to the page. With an empty netiqueta the text goes in as it is; otherwise
    ''' it is wrapped in that tag ("span", "p", "h2", "tr", ...), with the font size of ntamaño
    ''' (1 largest to 5 smallest, 0 the tag's own) and in bold when nnegrita is True. nsufijo
    ''' follows the piece ("&lt;br /&gt;" and the like).
    ''' </summary>
    Friend Sub PrintHTM(ByVal ntexto As String, Optional ByVal netiqueta As String = "", Optional ByVal ntamaño As Integer = 0,
                        Optional ByVal nnegrita As Boolean = False, Optional ByVal nsufijo As String = "")
        Dim contenido As String = ntexto
        If nnegrita Then contenido = "<strong>" & contenido & "</strong>"
        If netiqueta <> "" Then
            Dim estilo As String = ""
            Select Case ntamaño
                Case 1 : estilo = " style=""font-size:20px"""
                Case 2 : estilo = " style=""font-size:16px"""
                Case 3 : estilo = " style=""font-size:14px"""
                Case 4 : estilo = " style=""font-size:12px"""
                Case 5 : estilo = " style=""font-size:10px"""
            End Select
            contenido = "<" & netiqueta & estilo & ">" & contenido & "</" & netiqueta & ">"
        End If
        Pagina.AppendLine(contenido & nsufijo)
    End Sub

    ''' <summary>
    ''' Closes the page and writes it to the file given to StarHTM. False when nothing was started
    ''' or the file cannot be written.
    ''' </summary>
    Friend Function EndtHTM() As Boolean
        If Archivo = "" Then Return False
        Pagina.AppendLine("</body></html>")
        Try
            IO.File.WriteAllText(Archivo, Pagina.ToString, Encoding.UTF8)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
