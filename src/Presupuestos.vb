''' <summary>
''' Quotes (presupuestos / cotizaciones): products of table productos with quantity and price
''' with tax, for a customer. A quote is kept as a file "P&lt;number&gt;.txt" in the company's
''' Presupuestos folder (one "code|description|quantity|price|tax%" line per product after the
''' customer line), opened again, printed or exported. The product search (F2) calls
''' BuscarPorProductos.
''' </summary>
Public Class Presupuestos
    ''' <summary>
    ''' CodigoPendiente, PrecioPendiente and TaxPendiente hold the product last found by
    ''' BuscarPorProductos until Enter in txtcant adds it. An empty code means nothing is pending,
    ''' and then Enter in txtcant adds nothing.
    ''' </summary>
    Private CodigoPendiente As String = ""
    Private PrecioPendiente As Double
    Private TaxPendiente As Double

    Public Sub New()
        InitializeComponent()
        ' Each column is named after its header with the spaces removed. The rest of the class
        ' reads and writes the columns by position: 0 code, 1 description, 2 quantity, 3 price, 4
        ' tax %, 5 line total.
        For Each c As String In {"Código", "Descripción", "Cantidad", "Precio", "% Imp.", "Total"}
            Db1.Columns.Add(c.Replace(" ", ""), c)
        Next
        Db1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    ''' <summary>
    ''' Creates the company's Presupuestos folder on first use, so the numbering, saving and the
    ''' open dialog can all rely on it.
    ''' </summary>
    Private Function Carpeta() As String
        Dim f As String = RutaMain.ToString & EmpFolder & "Presupuestos\"
        If Not My.Computer.FileSystem.DirectoryExists(f) Then My.Computer.FileSystem.CreateDirectory(f)
        Return f
    End Function

    Private Sub Presupuestos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A form opened without a number gets the next free one, as if Nuevo had been chosen.
        If Val(LblNumero.Text) = 0 Then NuevoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Finds the product by its code and leaves it ready to add with the quantity typed in
    ''' txtcant. False when there is no such product.
    ''' </summary>
    Friend Function BuscarPorProductos(ByVal abuscar As String) As Boolean
        CodigoPendiente = ""
        LblDescribe.Text = ""
        ' Only an exact code match is accepted, so a partial code finds nothing.
        Dim t As DataTable = ConsultaParam("select pcode,pdescribe,pventa1,piva from productos where pcode=@c", "@c", abuscar.Trim)
        If t.Rows.Count = 0 Then
            LblDescribe.Text = "Producto no encontrado"
            Return False
        End If
        CodigoPendiente = t.Rows(0)("pcode").ToString
        LblDescribe.Text = t.Rows(0)("pdescribe").ToString
        PrecioPendiente = NumeroDe(t.Rows(0)("pventa1"))
        ' piva holds a tax index, which is turned into its name and then into its current
        ' percentage. With YesIva the same percentage takes the tax out of the price below: 116 at
        ' 16 % becomes 116 / 1.16 = 100, rounded to decTot decimals.
        TaxPendiente = DevTaxNowValorDbl(DevTaxNameSTR(Val(t.Rows(0)("piva").ToString)))
        ' Sale prices that include the tax (YesIva) are quoted net of it, as the sale screen does.
        If YesIva Then PrecioPendiente = CDbl(My_Formati(PrecioPendiente / (1 + TaxPendiente / 100), decTot, 0))
        Return True
    End Function

    Private Sub AgregarLinea(ByVal codigo As String, ByVal describe As String, ByVal cant As Double, ByVal precio As Double, ByVal tax As Double)
        ' The price column is shown formatted, but the line total is computed from the unformatted
        ' values: 2 units at 50 with 16 % give 2 × 50 × 1.16 = 116.
        Db1.Rows.Add(codigo, describe, cant, My_Formati(precio, decTot, 1), tax, My_Formati(cant * precio * (1 + tax / 100), decTot, 1))
        SumarTotal()
    End Sub

    Private Sub SumarTotal()
        Dim total As Double = 0
        ' The total is rebuilt from column 5 of every row rather than kept as a running sum, so
        ' adding, removing or loading lines only has to call this.
        For i As Integer = 0 To Db1.Rows.Count - 1
            total += NumeroDe(Db1.Item(5, i).Value)
        Next
        LblTotal.Text = My_Formati(total, decTot, 1)
    End Sub

    Private Sub txtsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is swallowed whether or not the product is found. Focus moves to the quantity
            ' only when a product was found.
            If BuscarPorProductos(txtsearch.Text) Then txtcant.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.F2 Then
            ' lblllamada tells the search window which form should receive the chosen product.
            Busqueda.lblllamada.Text = "Presupuestos"
            Busqueda.MdiParent = Main
            Busqueda.Show()
        End If
    End Sub

    Private Sub txtcant_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcant.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        Dim cant As Double = NumeroDe(txtcant.Text)
        ' Nothing is added without a pending product or with a quantity of zero or less. The typed
        ' quantity stays so it can be corrected.
        If CodigoPendiente = "" Or cant <= 0 Then Exit Sub
        AgregarLinea(CodigoPendiente, LblDescribe.Text, cant, PrecioPendiente, TaxPendiente)
        ' Clearing the pending code after adding stops a second Enter in txtcant from adding the
        ' same product again. The quantity goes back to 1.
        CodigoPendiente = "" : LblDescribe.Text = "" : txtsearch.Text = "" : txtcant.Text = "1"
        txtsearch.Focus()
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevoToolStripMenuItem.Click
        Dim mayor As Integer = 0
        ' The new number is one above the highest number among the P*.txt names. With P3.txt and
        ' P12.txt present, the new quote is 13. Mid from position 2 drops the leading P, and a
        ' name whose rest is not a number counts as 0.
        For Each f As String In My.Computer.FileSystem.GetFiles(Carpeta, FileIO.SearchOption.SearchTopLevelOnly, "P*.txt")
            Dim n As Integer = Val(Mid(IO.Path.GetFileNameWithoutExtension(f), 2))
            If n > mayor Then mayor = n
        Next
        ' No file is written here. The number is only taken when Guardar writes P<number>.txt.
        LblNumero.Text = mayor + 1
        Db1.Rows.Clear()
        TxtCliente.Text = "" : TxtRif.Text = ""
        LblTotal.Text = My_Formati(0, decTot, 1)
    End Sub

    Private Sub GuardarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuardarToolStripMenuItem.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim sb As New System.Text.StringBuilder
        ' The first line holds the customer, the tax id and the date from Main.lblfecaja. Pipes in
        ' the free text become spaces, so the fields split back correctly when the quote is
        ' opened.
        sb.AppendLine(TxtCliente.Text.Replace("|", " ") & "|" & TxtRif.Text.Replace("|", " ") & "|" & Main.lblfecaja.Text)
        For i As Integer = 0 To Db1.Rows.Count - 1
            ' Quantity, price and tax are written through PrepararMontosDBLparaDB and read back
            ' with Val when the quote is opened. The line total is not stored; AgregarLinea
            ' recomputes it on load.
            sb.AppendLine(Db1.Item(0, i).Value & "|" & CStr(Db1.Item(1, i).Value).Replace("|", " ") & "|" & PrepararMontosDBLparaDB(NumeroDe(Db1.Item(2, i).Value)) & "|" &
                          PrepararMontosDBLparaDB(NumeroDe(Db1.Item(3, i).Value)) & "|" & PrepararMontosDBLparaDB(NumeroDe(Db1.Item(4, i).Value)))
        Next
        Try
            ' Saving under an existing number overwrites that file.
            My.Computer.FileSystem.WriteAllText(Carpeta() & "P" & LblNumero.Text & ".txt", sb.ToString, False)
            MsgBox("¡Presupuesto " & LblNumero.Text & " guardado!", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            MsgBox("¡No se pudo guardar el presupuesto!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub AbrirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirToolStripMenuItem.Click
        Dim ofd As New OpenFileDialog
        ofd.InitialDirectory = Carpeta()
        ofd.Filter = "Presupuestos (P*.txt)|P*.txt"
        If ofd.ShowDialog <> DialogResult.OK Then Exit Sub
        Try
            ' Both CRLF and LF line ends are accepted and blank lines are dropped, so a trailing
            ' newline does not add an empty product.
            Dim lineas() As String = My.Computer.FileSystem.ReadAllText(ofd.FileName).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Db1.Rows.Clear()
            ' The appended "||" makes sure cab(1) exists even when the header line has no
            ' separator. The four pipes appended below do the same for d(0) to d(4).
            Dim cab() As String = Split(lineas(0) & "||", "|")
            TxtCliente.Text = cab(0) : TxtRif.Text = cab(1)
            ' The number comes from the file name, not from the file's content, so a later save
            ' writes back to the same file.
            LblNumero.Text = Val(Mid(IO.Path.GetFileNameWithoutExtension(ofd.FileName), 2))
            For i As Integer = 1 To lineas.Length - 1
                Dim d() As String = Split(lineas(i) & "||||", "|")
                ' Each line goes through AgregarLinea, which recomputes the line total and the
                ' grand total from quantity, price and tax.
                AgregarLinea(d(0), d(1), Val(d(2)), Val(d(3)), Val(d(4)))
            Next
        Catch ex As Exception
            MsgBox("¡No se pudo abrir el presupuesto!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub QuitarLineaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitarLineaToolStripMenuItem.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Db1.Rows.Remove(Db1.CurrentRow)
        SumarTotal()
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim t As DataTable = TablaDeGrid(Db1)
        ' The total row goes into the printed table only, not into the grid. Its label sits in the
        ' description column and LblTotal in the total column.
        Dim total As DataRow = t.NewRow
        total(1) = "TOTAL " & Mone.ToString : total(5) = LblTotal.Text
        t.Rows.Add(total)
        ImprimirListado("Presupuesto Nro. " & LblNumero.Text & " - " & TxtCliente.Text & " " & TxtRif.Text, t)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Close()
    End Sub
End Class
