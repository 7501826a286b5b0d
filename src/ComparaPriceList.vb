''' <summary>
''' Comparison of suppliers' price lists: up to three lists, each a text file with one product a
''' line (code and price, separated by tab, semicolon or comma), side by side with each
''' product's present invoice cost; the lowest price of each product is marked. Printed or
''' exported.
''' </summary>
Public Class ComparaPriceList
    Private Const MaxListas As Integer = 3
    Private Listas As New List(Of String)
    Private Filas As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

    Private Sub ComparaPriceList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Limpiar()
    End Sub

    Private Sub Limpiar()
        Listas.Clear()
        Filas.Clear()
        DbComparar.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Costo actual " & Mone.ToString}
            DbComparar.Columns.Add("c" & DbComparar.Columns.Count, t)
        Next
        DbComparar.Columns(1).Width = 260
        DbComparar.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbComparar.Rows.Clear()
        LblListas.Text = "Cargue hasta " & MaxListas & " listas de precios"
        LblTotales.Text = ""
    End Sub

    Private Sub BtnCargar_Click(sender As Object, e As EventArgs) Handles BtnCargar.Click
        If Listas.Count >= MaxListas Then
            MsgBox("¡Ya están cargadas " & MaxListas & " listas!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        Dim ofd As New OpenFileDialog
        ofd.Title = "Lista de precios del proveedor"
        ofd.Filter = "Listas de precios (*.txt;*.csv)|*.txt;*.csv|Todos los archivos (*.*)|*.*"
        If ofd.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim nombre As String = IO.Path.GetFileNameWithoutExtension(ofd.FileName)
        Dim col As Integer = DbComparar.Columns.Add("l" & Listas.Count, nombre)
        DbComparar.Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Listas.Add(nombre)
        Dim leidos As Integer = 0
        Try
            For Each linea As String In IO.File.ReadAllLines(ofd.FileName)
                ' Tab first, then semicolon, then comma, so a decimal comma survives in the first two.
                Dim campos() As String = linea.Split(ControlChars.Tab)
                If campos.Length < 2 Then campos = linea.Split(";"c)
                If campos.Length < 2 Then campos = linea.Split(","c)
                If campos.Length < 2 OrElse Trim(campos(0)) = "" OrElse Not IsNumeric(Reemplazardecimales(Trim(campos(campos.Length - 1)))) Then Continue For
                Dim codigo As String = Trim(campos(0))
                Dim fila As Integer
                If Not Filas.TryGetValue(codigo, fila) Then
                    Dim p As DataRow = ProductoLeer(codigo)
                    fila = DbComparar.Rows.Add()
                    DbComparar.Item(0, fila).Value = codigo
                    DbComparar.Item(1, fila).Value = If(p Is Nothing, "(no está en el inventario)", p("pdescribe").ToString)
                    DbComparar.Item(2, fila).Value = If(p Is Nothing, "", My_Formati(ValorEnMonedaPrincipal(p, "pcostoreal"), decTot, 1))
                    Filas.Add(codigo, fila)
                End If
                DbComparar.Item(col, fila).Value = My_Formati(NumeroDe(Trim(campos(campos.Length - 1))), decTot, 1)
                leidos += 1
            Next
        Catch ex As Exception
            MsgBox("¡No se pudo leer la lista!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
        LblListas.Text = "Listas: " & String.Join(", ", Listas) & "   (" & nombre & ": " & leidos & " precios)"
        Marcar()
    End Sub

    ''' <summary>
    ''' Marks in each row the lowest price of the lists and counts which list is lowest most often.
    ''' </summary>
    Private Sub Marcar()
        Dim ganadas(Listas.Count - 1) As Integer
        For i As Integer = 0 To DbComparar.Rows.Count - 1
            Dim mejor As Integer = -1
            For k As Integer = 0 To Listas.Count - 1
                Dim c As Integer = 3 + k
                DbComparar.Item(c, i).Style.BackColor = Color.White
                If CStr(If(DbComparar.Item(c, i).Value, "")) = "" Then Continue For
                If mejor < 0 OrElse NumeroDe(DbComparar.Item(c, i).Value) < NumeroDe(DbComparar.Item(3 + mejor, i).Value) Then mejor = k
            Next
            If mejor >= 0 Then DbComparar.Item(3 + mejor, i).Style.BackColor = Color.LightGreen : ganadas(mejor) += 1
        Next
        Dim partes As New List(Of String)
        For k As Integer = 0 To Listas.Count - 1
            partes.Add(Listas(k) & " más barata en " & ganadas(k))
        Next
        LblTotales.Text = DbComparar.Rows.Count & " productos.  " & String.Join(",  ", partes)
    End Sub

    Private Sub BtnLimpiar_Click(sender As Object, e As EventArgs) Handles BtnLimpiar.Click
        Limpiar()
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If DbComparar.Rows.Count > 0 Then ImprimirListado(Text & "  " & Main.lblfecaja.Text, TablaDeGrid(DbComparar))
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ExportarListado(DbComparar, Text)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub ComparaPriceList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
