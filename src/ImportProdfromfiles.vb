''' <summary>
''' Import of products from a text file, one product a line: code; description; department;
''' cost; price 1; price 2; unit; tax (code or name); stock, separated by tab or semicolon. A new
''' code is created with its stock at the local location (its department too, when it does not
''' exist); an existing one takes the file's description, cost and prices when so chosen.
''' </summary>
Public Class ImportProdfromfiles

    Private Sub ImportProdfromfiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Columns are named c0 to c9 in this order. BtnImportar reads cells by these indexes, so
        ' the order must stay as it is.
        DbImportar.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Departamento", "Costo", "Precio 1", "Precio 2", "Medida", "Impuesto", "Existencia", "Estado"}
            DbImportar.Columns.Add("c" & DbImportar.Columns.Count, t)
        Next
        DbImportar.Columns(1).Width = 240
    End Sub

    Private Sub BtnAbrir_Click(sender As Object, e As EventArgs) Handles BtnAbrir.Click
        Dim ofd As New OpenFileDialog
        ofd.Title = Text
        ofd.Filter = "Archivos de texto (*.txt;*.csv)|*.txt;*.csv|Todos los archivos (*.*)|*.*"
        If ofd.ShowDialog <> DialogResult.OK Then Exit Sub
        DbImportar.Rows.Clear()
        Try
            For Each linea As String In IO.File.ReadAllLines(ofd.FileName)
                ' Tab is tried first. For example, "A1;Lápiz;OFI;2,5" gives one tab field, so it
                ' is split again on semicolons into four fields.
                Dim c() As String = linea.Split(ControlChars.Tab)
                If c.Length < 4 Then c = linea.Split(";"c)
                ' A line without a code or a numeric cost (a heading, a blank line) is left out.
                If c.Length < 4 OrElse Trim(c(0)) = "" OrElse Not IsNumeric(Reemplazardecimales(Trim(c(3)))) Then Continue For
                ' Widening to nine fields turns missing trailing fields into Nothing, which the
                ' next loop makes empty. Fields past the ninth are dropped.
                ReDim Preserve c(8)
                For i As Integer = 0 To 8
                    c(i) = Trim(If(c(i), ""))
                Next
                ' This check only fills the Estado column. BtnImportar looks the code up again
                ' when it imports.
                Dim existe As Boolean = ProductoLeer(c(0)) IsNot Nothing
                ' Code is cut to 15 characters and description to 100. An empty unit takes
                ' DevUniMedidaStr(0).
                DbImportar.Rows.Add(Strings.Left(c(0), 15), Strings.Left(c(1), 100), c(2), NumeroDe(c(3)), NumeroDe(c(4)), NumeroDe(c(5)),
                                    If(c(6) = "", DevUniMedidaStr(0), c(6).ToUpper), ImpuestoDe(c(7)), NumeroDe(c(8)), If(existe, "Existe", "Nuevo"))
            Next
        Catch ex As Exception
            ' Rows added before the error stay in the grid, and the labels below still count them.
            MsgBox("¡No se pudo leer el archivo!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
        LblArchivo.Text = ofd.FileName
        LblTotales.Text = DbImportar.Rows.Count & " productos leídos"
    End Sub

    ''' <summary>
    ''' Tax name of a tax given by code or by name.
    ''' </summary>
    Private Shared Function ImpuestoDe(ByVal texto As String) As String
        ' Numeric text is taken as a tax code. A name is turned into its code and back, so the
        ' grid holds the name as DevTaxNameSTR returns it.
        If IsNumeric(texto) Then Return DevTaxNameSTR(CInt(Val(texto)))
        Return DevTaxNameSTR(DevTaxNameINT(texto))
    End Function

    Private Shared Function Margen(ByVal costo As Double, ByVal precio As Double) As Double
        ' A zero or negative cost or price gives a margin of 0 and avoids dividing by zero.
        If costo <= 0 Or precio <= 0 Then Return 0
        ' Margin is taken over cost: cost 80 and price 100 give (100-80)/80*100 = 25.
        Return Math.Round((precio - costo) / costo * 100, 2)
    End Function

    Private Sub BtnImportar_Click(sender As Object, e As EventArgs) Handles BtnImportar.Click
        If DbImportar.Rows.Count = 0 Then Exit Sub
        If MsgBox("¿Importar " & DbImportar.Rows.Count & " productos?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim nuevos As Integer = 0, actualizados As Integer = 0, fallos As Integer = 0
        For i As Integer = 0 To DbImportar.Rows.Count - 1
            Dim codigo As String = CStr(DbImportar.Item(0, i).Value)
            Dim costo As Double = NumeroDe(DbImportar.Item(3, i).Value)
            Dim p1 As Double = NumeroDe(DbImportar.Item(4, i).Value)
            Dim p2 As Double = NumeroDe(DbImportar.Item(5, i).Value)
            Dim hecho As Boolean
            ' Looked up again here, so a code repeated in the file is inserted by its first row.
            ' Later rows with that code go the existing-product way.
            Dim actual As DataRow = ProductoLeer(codigo)
            If actual Is Nothing Then
                Dim depto As String = CStr(DbImportar.Item(2, i).Value).ToUpper
                Dim iddepto As Integer = 0
                If depto <> "" Then
                    ' An unknown department name gives 0. Its new id is then one above what
                    ' VerificarEstabilidadNumberDeparta(0) returns, and the department is created
                    ' with that id.
                    iddepto = DevolverDepartayMarcaINT(0, depto)
                    If iddepto = 0 Then
                        iddepto = VerificarEstabilidadNumberDeparta(0) + 1
                        CrearLineasyMarcas(0, iddepto, depto, 0)
                    End If
                End If
                ' A new product gets the file cost as both pcosto and pcostoreal. The tax is
                ' stored as a code through DevTaxNameINT, and the stock comes from the Existencia
                ' column.
                hecho = EjecutaParam("INSERT INTO productos(pcode,pdescribe,pdepaid,pdepartamento,pden,pcosto,pcostoreal,pventa1,pporc1,pventa2,pporc2,pmedida,piva,pexiste,pmoneydif) " &
                                     "VALUES(@c,@d,@di,@dn,0,@k,@k,@p1,@r1,@p2,@r2,@m,@i,@e,0)",
                                     "@c", codigo, "@d", CStr(DbImportar.Item(1, i).Value), "@di", iddepto, "@dn", depto, "@k", costo, "@p1", p1, "@r1", Margen(costo, p1),
                                     "@p2", p2, "@r2", Margen(costo, p2), "@m", CStr(DbImportar.Item(6, i).Value), "@i", DevTaxNameINT(CStr(DbImportar.Item(7, i).Value)),
                                     "@e", NumeroDe(DbImportar.Item(8, i).Value))
                If hecho Then nuevos += 1
            ElseIf ChkActualizar.Checked Then
                ' The file's amounts are in the main currency; the product keeps its own.
                Dim tasa As Double = TasaMonedaProducto(actual)
                ' Margins below are worked out from these converted amounts.
                costo = PriceInDifMoneyDownS(costo, tasa) : p1 = PriceInDifMoneyDownS(p1, tasa) : p2 = PriceInDifMoneyDownS(p2, tasa)
                ' MySQL assigns left to right, so pchistoric takes the old pcosto before pcosto is
                ' recomputed. With cost 100, pgastos 10 and pdesc1 5, pcosto becomes 115.
                ' Department, unit, tax and stock are left as they are.
                hecho = EjecutaParam("UPDATE productos SET pdescribe=@d, pchistoric=pcosto, pcostoreal=@k, pcosto=@k*(1+(pgastos+pdesc1)/100), pventa1=@p1, pporc1=@r1, pventa2=@p2, pporc2=@r2 WHERE pcode=@c",
                                     "@d", CStr(DbImportar.Item(1, i).Value), "@k", costo, "@p1", p1, "@r1", Margen(costo, p1), "@p2", p2, "@r2", Margen(costo, p2), "@c", codigo)
                If hecho Then actualizados += 1
            Else
                ' With updating off, an existing product is skipped. Its row keeps "Existe" and is
                ' counted in no total.
                Continue For
            End If
            DbImportar.Item(9, i).Value = If(hecho, "Importado", "Error")
            ' Both the failure count and the salmon colour belong to the Then part; only the green
            ' colour is the Else.
            If Not hecho Then fallos += 1 : ColorearUnaLinea(DbImportar, i, Color.LightSalmon) Else ColorearUnaLinea(DbImportar, i, Color.LightGreen)
        Next
        LblTotales.Text = nuevos & " productos nuevos, " & actualizados & " actualizados, " & fallos & " con error"
        MsgBox("¡Importación terminada!" & vbCrLf & LblTotales.Text, MsgBoxStyle.Information, Text)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub ImportProdfromfiles_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
