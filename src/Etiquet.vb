Imports System.Drawing.Printing

''' <summary>
''' Barcode labels of products: each line is a product and how many labels of it to print; the
''' labels go three across a page with the description, the Code 128 barcode of the code
''' (CodigosBarraAll), the code and, when chosen, price 1 with its tax in the main currency.
''' The product search (lblllamada "Etiquetas") hands a code to BuscaEnProductos.
''' </summary>
Public Class Etiquet
    ''' <summary>
    ''' Holds the product from the last successful lookup. Agregar will not add a line while it is
    ''' Nothing and clears it after adding, so each lookup adds at most one line.
    ''' </summary>
    Private Producto As DataRow = Nothing
    ''' <summary>
    ''' Holds one entry per printed label, each a code, description and formatted price array. It is
    ''' rebuilt from the grid on every print click.
    ''' </summary>
    Private Etiquetas As New List(Of String())
    ''' <summary>
    ''' Index of the next label to draw. It persists between PrintPage calls so each page resumes
    ''' where the last one stopped, and BeginPrint resets it to 0 so every rendering starts at the
    ''' first label.
    ''' </summary>
    Private Siguiente As Integer = 0

    Private Sub Etiquet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Column names come from the count before each add (c0 to c3). The price header uses Mone
        ' as it is at load time.
        DbEtiquetas.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Precio " & Mone.ToString, "Etiquetas"}
            DbEtiquetas.Columns.Add("c" & DbEtiquetas.Columns.Count, t)
        Next
        DbEtiquetas.Columns(1).Width = 320
        ' Only column 3, the label count, stays editable.
        For i As Integer = 0 To 2
            DbEtiquetas.Columns(i).ReadOnly = True
        Next
    End Sub

    ''' <summary>
    ''' Takes the product of the code as the one to add.
    ''' </summary>
    Friend Sub BuscaEnProductos(ByVal bfind As String)
        Producto = ProductoLeer(bfind)
        If Producto Is Nothing Then
            LblProducto.Text = ""
            MsgBox("¡No existe el producto " & bfind & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        txtcode.Text = Producto("pcode").ToString
        LblProducto.Text = Producto("pdescribe").ToString.ToUpper & "   " & My_Formati(PrecioConImpuesto(Producto), decTot, 1) & " " & Mone.ToString
        txtcant.Focus()
    End Sub

    ''' <summary>
    ''' Price 1 in the main currency. When YesIva is True it is returned unchanged; otherwise the
    ''' tax rate of piva is added as a percentage, so 100 with a rate of 16 gives 116.
    ''' </summary>
    Private Shared Function PrecioConImpuesto(ByVal p As DataRow) As Double
        Dim precio As Double = ValorEnMonedaPrincipal(p, "pventa1")
        If YesIva Then Return precio
        Return precio * (1 + DevTaxNowValorDbl(DevTaxNameSTR(CInt(Val(p("piva").ToString)))) / 100)
    End Function

    Private Sub Agregar()
        If Producto Is Nothing Then txtcode.Focus() : Exit Sub
        ' Val then CInt: "3.6" becomes 4, and blank or non-numeric text becomes 0, which the next
        ' line rejects.
        Dim cantidad As Integer = CInt(Val(txtcant.Text))
        If cantidad <= 0 Then txtcant.Focus() : Exit Sub
        ' The price is stored as formatted text, so labels show the price at the time the line was
        ' added, not at print time.
        DbEtiquetas.Rows.Add(Producto("pcode").ToString, Producto("pdescribe").ToString, My_Formati(PrecioConImpuesto(Producto), decTot, 1), cantidad)
        Producto = Nothing
        LblProducto.Text = "" : txtcode.Text = "" : txtcant.Text = "1"
        txtcode.Focus()
    End Sub

    Private Sub txtcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcode.KeyPress
        ' Enter on a blank code is ignored and the key passes through.
        If e.KeyChar = ChrW(Keys.Enter) AndAlso Trim(txtcode.Text) <> "" Then e.Handled = True : BuscaEnProductos(Trim(txtcode.Text))
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : Agregar()
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Agregar()
    End Sub

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        BusquedaParaLlamada("Etiquetas", Modal)
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbEtiquetas.CurrentRow IsNot Nothing Then DbEtiquetas.Rows.Remove(DbEtiquetas.CurrentRow)
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Etiquetas.Clear()
        For i As Integer = 0 To DbEtiquetas.Rows.Count - 1
            ' Each grid line expands into as many entries as its count. For example, a count of 4
            ' yields four identical entries. The count is read with Val, so blank, zero or
            ' negative counts add none.
            For n As Integer = 1 To CInt(Val(DbEtiquetas.Item(3, i).Value))
                Etiquetas.Add({CStr(DbEtiquetas.Item(0, i).Value), CStr(DbEtiquetas.Item(1, i).Value), CStr(DbEtiquetas.Item(2, i).Value)})
            Next
        Next
        ' With no labels there is no preview.
        If Etiquetas.Count = 0 Then Exit Sub
        Dim doc As New PrintDocument
        doc.DocumentName = Text
        AddHandler doc.BeginPrint, Sub(s, ev) Siguiente = 0
        AddHandler doc.PrintPage, AddressOf PaginaEtiquetas
        Try
            Dim vista As New PrintPreviewDialog
            vista.Document = doc
            vista.Text = Text
            vista.WindowState = FormWindowState.Maximized
            ' The preview is shown without blocking. It renders pages through PaginaEtiquetas,
            ' with BeginPrint resetting Siguiente first.
            vista.Show()
        Catch ex As Exception
            MsgBox("¡No se pudieron imprimir las etiquetas!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub PaginaEtiquetas(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim columnas As Integer = 3
        ' Each label gets a third of the margin width; for a 650-unit margin that is about 216.7.
        Dim ancho As Single = e.MarginBounds.Width / columnas
        Dim alto As Single = 110
        Dim f As New Font("Arial", 7)
        Dim fb As New Font("Arial", 9, FontStyle.Bold)
        Dim barras As New CodigosBarraAll
        Dim x As Single = e.MarginBounds.Left, y As Single = e.MarginBounds.Top
        Dim col As Integer = 0
        While Siguiente < Etiquetas.Count
            ' The check runs for every label, but y only grows when a row completes, so a row is
            ' never split across pages. With a 900-unit margin height, rows at offsets 0 to 770
            ' fit, giving 8 rows or 24 labels per page.
            If y + alto > e.MarginBounds.Bottom Then
                e.HasMorePages = True
                Exit Sub
            End If
            Dim et() As String = Etiquetas(Siguiente)
            Dim cx As Single = x + col * ancho
            ' The description is cut to 40 characters and clipped to the label width minus 8.
            e.Graphics.DrawString(Strings.Left(et(1), 40), f, Brushes.Black, New RectangleF(cx + 4, y + 2, ancho - 8, 14))
            ' The Code 128 image is stretched to the label width minus 20 and a height of 50.
            e.Graphics.DrawImage(barras.ReturnCodeBarCode128(et(0), False), cx + 10, y + 18, ancho - 20, 50)
            e.Graphics.DrawString(et(0), f, Brushes.Black, cx + 10, y + 70)
            ' The price line depends on ChkPrecio at drawing time, not when the line was added.
            If ChkPrecio.Checked Then e.Graphics.DrawString(et(2) & " " & Mone.ToString, fb, Brushes.Black, cx + 10, y + 84)
            Siguiente += 1
            col += 1
            ' After the third label, drawing wraps to the first column of the next row.
            If col = columnas Then col = 0 : y += alto
        End While
        e.HasMorePages = False
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Etiquet_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
