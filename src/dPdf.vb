Imports iTextSharp.text.pdf
Imports itx = iTextSharp.text

''' <summary>
''' Writes PDF files with iTextSharp: the virtual copy of a sale document (invoice, credit note,
''' debit note, delivery note) and a grid listed as a table.
''' </summary>
Public Class dPdf

    ''' <summary>
    ''' Payment category (DevCategoriaMedioPagoSTR) of each slot of the amounts paid, as the printed
    ''' documents name them; slots without one are not printed.
    ''' </summary>
    Private Shared ReadOnly CategoriaDePago() As Byte = {1, 2, 3, 4, 10, 6, 5, 7, 0, 4, 10}

    ''' <summary>
    ''' Every font in both PDFs is Helvetica; only the point size and the bold flag vary, and a new
    ''' Font object is built on each call.
    ''' </summary>
    Private Function Fuente(ByVal tamaño As Single, Optional ByVal negrita As Boolean = False) As itx.Font
        Return New itx.Font(itx.Font.HELVETICA, tamaño, If(negrita, itx.Font.BOLD, itx.Font.NORMAL))
    End Function

    ''' <summary>
    ''' Builds a cell holding one phrase, left-aligned and with the table's normal border by
    ''' default; the header and totals tables pass borde False to draw it without lines.
    ''' </summary>
    Private Function CeldaTexto(ByVal texto As String, ByVal fuenteCelda As itx.Font, Optional ByVal alineacion As Integer = itx.Element.ALIGN_LEFT,
                                Optional ByVal borde As Boolean = True) As PdfPCell
        Dim c As New PdfPCell(New itx.Phrase(texto, fuenteCelda))
        c.HorizontalAlignment = alineacion
        If Not borde Then c.Border = itx.Rectangle.NO_BORDER
        Return c
    End Function

    ''' <summary>
    ''' Adds a label and amount line to the totals table when the amount is not zero.
    ''' </summary>
    Private Sub LineaTotal(ByVal tabla As PdfPTable, ByVal etiqueta As String, ByVal monto As Double, Optional ByVal negrita As Boolean = False)
        ' Skipping zero keeps unused tax rates, discounts, withholdings and IGTF out of the totals
        ' block; only exactly zero is dropped, so a negative amount still prints.
        If monto = 0 Then Exit Sub
        tabla.AddCell(CeldaTexto(etiqueta, Fuente(9, negrita), itx.Element.ALIGN_RIGHT, False))
        tabla.AddCell(CeldaTexto(My_Formati(monto, decTot, 1), Fuente(9, negrita), itx.Element.ALIGN_RIGHT, False))
    End Sub

    ''' <summary>
    ''' Tolerates a missing or short array: Monto(Nothing, 3) and Monto({5, 6}, 3) both give 0, so
    ''' callers can ask for slots 3 and 4 without checking lengths, and LineaTotal then leaves those
    ''' lines out.
    ''' </summary>
    Private Function Monto(ByVal arreglo() As Double, ByVal i As Integer) As Double
        If arreglo Is Nothing OrElse i > UBound(arreglo) Then Return 0
        Return arreglo(i)
    End Function

    ''' <summary>
    ''' Adds the base and the tax of each of the three tax rates (Iva1, Iva2, Iva3), their labels
    ''' after prefijo.
    ''' </summary>
    Private Sub LineasPorTasa(ByVal tabla As PdfPTable, ByVal prefijo As String, ByVal bases() As Double, ByVal impuestos() As Double,
                              ByVal cambio As Func(Of Double, Double))
        ' Slot i of bases and impuestos pairs with rate i here, so both arrays must follow the
        ' order Iva1, Iva2, Iva3; with Iva1 at 16 the first label reads "Base Imponible al 16 %".
        Dim tasas() As Double = {Iva1, Iva2, Iva3}
        For i As Integer = 0 To 2
            ' The amount goes through cambio before the zero test in LineaTotal, so a base that
            ' converts to zero is skipped as well.
            LineaTotal(tabla, prefijo & "Base Imponible al " & tasas(i) & " %", cambio(Monto(bases, i)))
            LineaTotal(tabla, prefijo & IVApais.ToString & " " & tasas(i) & " %", cambio(Monto(impuestos, i)))
        Next
    End Sub

    ''' <summary>
    ''' Writes the document to narchivo. ntipo is 0 invoice, 1 credit note, 2 debit note, 3 delivery
    ''' note; Obji is the grid of its lines (0 quantity, 1 code, 2 description, 3 unit price, 4 line
    ''' total, 5 tax). Amounts are shown in nmoneda at rate ntasa, as the printed documents do.
    ''' True when the file was written.
    ''' </summary>
    Friend Function PDFDocFiscal(ByVal narchivo As String, ByVal ndoc As String, ByVal nctrl As String, ByVal ntipo As Integer, ByVal Obji As Object,
                                 ByVal SubTotal As Double, ByVal MontoTotal As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double,
                                 ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                                 ByVal FechaVence As String, ByVal Vendedor As String, ByVal Transporte As String, ByVal Bultos As String,
                                 ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensaje As String,
                                 ByVal PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double,
                                 ByVal TaxAmountThirds() As Double, ByVal nmoneda As String, ByVal ntasa As Double, ByVal RetenIva As Double,
                                 ByVal RetenIslr As Double, ByVal NdocAfectado As String, ByVal FechaAfectado As String, ByVal NmontoIGTF As Double) As Boolean
        ' Every amount in the header, lines and totals goes through this one converter; the
        ' payments block prints MontosPagados and Mipago in Mone without it.
        Dim cambio As Func(Of Double, Double) = Function(v) LTmonedaCH(ntasa, v, nmoneda)
        Dim titulo As String
        ' Types 1 to 3 have fixed titles; any other value, 0 included, takes DocSTR in capitals
        ' and falls back to "FACTURA" when that is empty.
        Select Case ntipo
            Case 1 : titulo = "NOTA DE CRÉDITO"
            Case 2 : titulo = "NOTA DE DÉBITO"
            Case 3 : titulo = "NOTA DE ENTREGA"
            Case Else
                titulo = DocSTR.ToString.ToUpper
                If titulo = "" Then titulo = "FACTURA"
        End Select

        ' Letter page with 36-point margins on every side.
        Dim documento As New itx.Document(itx.PageSize.LETTER, 36, 36, 36, 36)
        Try
            ' FileMode.Create replaces an existing file of the same name, and Using disposes the
            ' stream even when an exception jumps to the Catch.
            Using salida As New IO.FileStream(narchivo, IO.FileMode.Create)
                ' The writer has to be attached before Open so the document has a stream to write
                ' into.
                PdfWriter.GetInstance(documento, salida)
                documento.Open()

                ' Issuer.
                documento.Add(New itx.Paragraph(NombreEmpresa.ToString, Fuente(12, True)))
                documento.Add(New itx.Paragraph(IDpais.ToString & ": " & RifEmpresa.ToString, Fuente(9)))
                documento.Add(New itx.Paragraph(DirEmpresa.ToString, Fuente(9)))
                documento.Add(New itx.Paragraph(TelEmpresa.ToString, Fuente(9)))

                ' Document data.
                Dim cabecera As New PdfPTable(2)
                cabecera.WidthPercentage = 100
                cabecera.SpacingBefore = 8
                ' The two borderless columns give title and number on the left and the control
                ' number on the right, then dates on the left and condition and order number on
                ' the right.
                cabecera.AddCell(CeldaTexto(titulo & " N° " & ndoc, Fuente(11, True), itx.Element.ALIGN_LEFT, False))
                cabecera.AddCell(CeldaTexto("N° de Control " & nctrl, Fuente(9), itx.Element.ALIGN_RIGHT, False))
                cabecera.AddCell(CeldaTexto("Emisión: " & FechaEmite & "   Vence: " & FechaVence, Fuente(9), itx.Element.ALIGN_LEFT, False))
                cabecera.AddCell(CeldaTexto("Condición: " & If(Cond_pago, "Crédito", "Contado") & "   Pedido: " & PedNum, Fuente(9), itx.Element.ALIGN_RIGHT, False))
                ' Only credit and debit notes name the document they affect, and only when one is
                ' given; the cell spans both columns so the row stays complete.
                If (ntipo = 1 Or ntipo = 2) And NdocAfectado <> "" Then
                    Dim afectado As PdfPCell = CeldaTexto("Documento afectado: " & NdocAfectado & " del " & FechaAfectado, Fuente(9), itx.Element.ALIGN_LEFT, False)
                    afectado.Colspan = 2
                    cabecera.AddCell(afectado)
                End If
                documento.Add(cabecera)

                ' Customer.
                Dim cliente As New PdfPTable(New Single() {1, 3})
                cliente.WidthPercentage = 100
                cliente.SpacingBefore = 6
                ' Label and value pairs; a pair whose value is empty is left out whole, so the
                ' customer table has only rows with data.
                For Each par As String() In {New String() {"Cliente", clinti}, New String() {IDpais.ToString, cii}, New String() {"Dirección", diri},
                                              New String() {"Teléfono", tili}, New String() {"Vendedor", Vendedor}, New String() {"Transporte", Transporte},
                                              New String() {"Bultos", Bultos}}
                    If par(1) <> "" Then
                        cliente.AddCell(CeldaTexto(par(0), Fuente(9, True)))
                        cliente.AddCell(CeldaTexto(par(1), Fuente(9)))
                    End If
                Next
                documento.Add(cliente)

                ' Lines.
                Dim lineas As New PdfPTable(New Single() {1, 1.5F, 5, 1.6F, 0.8F, 1.8F})
                lineas.WidthPercentage = 100
                lineas.SpacingBefore = 8
                ' Repeats the header row on each page when the lines run over.
                lineas.HeaderRows = 1
                For Each encabezado As String In {"Cant.", "Código", "Descripción", "Precio", "Imp.", "Total"}
                    lineas.AddCell(CeldaTexto(encabezado, Fuente(9, True), itx.Element.ALIGN_CENTER))
                Next
                ' Obji is typed Object; anything that is not a DataGridView leaves the table with
                ' just its header row.
                Dim grilla As DataGridView = TryCast(Obji, DataGridView)
                If grilla IsNot Nothing Then
                    For Each fila As DataGridViewRow In grilla.Rows
                        ' Skips the grid's blank row for new entries.
                        If fila.IsNewRow Then Continue For
                        ' Gives "" for a missing column or an empty cell, so a grid with fewer
                        ' than six columns still fills six cells per row and keeps the table
                        ' aligned.
                        Dim celda = Function(i As Integer) If(i < fila.Cells.Count AndAlso fila.Cells(i).Value IsNot Nothing, fila.Cells(i).Value.ToString, "")
                        Dim precio As String = celda(3)
                        Dim total As String = celda(4)
                        ' Only numeric price and total text is converted and reformatted; other
                        ' text, and the quantity and tax columns, print as they are in the grid.
                        If IsNumeric(precio) Then precio = My_Formati(cambio(CDbl(precio)), decTot, 1)
                        If IsNumeric(total) Then total = My_Formati(cambio(CDbl(total)), decTot, 1)
                        lineas.AddCell(CeldaTexto(celda(0), Fuente(8), itx.Element.ALIGN_RIGHT))
                        lineas.AddCell(CeldaTexto(celda(1), Fuente(8)))
                        lineas.AddCell(CeldaTexto(celda(2), Fuente(8)))
                        lineas.AddCell(CeldaTexto(precio, Fuente(8), itx.Element.ALIGN_RIGHT))
                        lineas.AddCell(CeldaTexto(celda(5), Fuente(8), itx.Element.ALIGN_CENTER))
                        lineas.AddCell(CeldaTexto(total, Fuente(8), itx.Element.ALIGN_RIGHT))
                    Next
                End If
                documento.Add(lineas)

                ' Totals.
                Dim totales As New PdfPTable(New Single() {4, 1.5F})
                totales.WidthPercentage = 100
                totales.SpacingBefore = 6
                LineaTotal(totales, "Sub Total " & nmoneda, cambio(SubTotal))
                LineaTotal(totales, "Descuento " & prdes & " %", cambio(Tot_Desc))
                LineaTotal(totales, "Recargo " & prRec & " %", cambio(Tot_Recargo))
                LineasPorTasa(totales, "", BasesImpo, TaxAmount, cambio)
                ' After the three rated bases in slots 0 to 2, slot 3 is labelled with
                ' DevTaxNameSTR(4) and slot 4 is the exempt amount.
                LineaTotal(totales, DevTaxNameSTR(4), cambio(Monto(BasesImpo, 3)))
                LineaTotal(totales, "Exento", cambio(Monto(BasesImpo, 4)))
                ' The third-party block appears only when there is a third-party total, and its
                ' own lines still follow the skip-on-zero rule.
                If MontoTotalThirds <> 0 Then
                    LineasPorTasa(totales, "Por cuenta de terceros: ", BasesImpoThrids, TaxAmountThirds, cambio)
                    LineaTotal(totales, "Por cuenta de terceros: Exento", cambio(Monto(BasesImpoThrids, 4)))
                    LineaTotal(totales, "Total por cuenta de terceros " & nmoneda, cambio(MontoTotalThirds), True)
                End If
                LineaTotal(totales, "IGTF", cambio(NmontoIGTF))
                LineaTotal(totales, "Retención " & IVApais.ToString, cambio(RetenIva))
                LineaTotal(totales, "Retención ISLR", cambio(RetenIslr))
                LineaTotal(totales, "TOTAL " & nmoneda, cambio(MontoTotal), True)
                documento.Add(totales)
                ' The note on the rate appears only when a currency other than Mone was asked for
                ' with a positive rate.
                If nmoneda <> "" And nmoneda <> Mone.ToString And ntasa > 0 Then
                    documento.Add(New itx.Paragraph("Montos en " & nmoneda & " a la tasa de cambio " & My_Formati(ntasa, decTot, 1) & " " & Mone.ToString, Fuente(8)))
                End If

                ' Payments.
                Dim pagos As New Text.StringBuilder
                ' Instantiated only to reach DevCategoriaMedioPagoSTR.
                Dim categorias As New Prod_listados
                ' Runs to the shorter of the category table and MontosPagados; a Nothing
                ' MontosPagados makes the upper bound -1, so the loop does not run.
                For i As Integer = 0 To Math.Min(UBound(CategoriaDePago), If(MontosPagados Is Nothing, -1, UBound(MontosPagados)))
                    ' Slots mapped to category 0, and slots with no positive amount, are left out.
                    If CategoriaDePago(i) > 0 AndAlso MontosPagados(i) > 0 Then
                        pagos.Append(categorias.DevCategoriaMedioPagoSTR(CategoriaDePago(i)) & " " & Mone.ToString & " " & My_Formati(MontosPagados(i), decTot, 1))
                        ' The detail is added only when MontosPagadosDet reaches this slot and its
                        ' text is longer than one character.
                        If MontosPagadosDet IsNot Nothing AndAlso i <= UBound(MontosPagadosDet) AndAlso Len(MontosPagadosDet(i)) > 1 Then pagos.Append(" (" & MontosPagadosDet(i) & ")")
                        ' Each payment ends in " / ", so the text ends with that separator when no
                        ' received amount follows.
                        pagos.Append(" / ")
                    End If
                Next
                If Mipago > 0 Then pagos.Append("Recibido " & Mone.ToString & " " & My_Formati(Mipago, decTot, 1))
                If pagos.Length > 0 Then documento.Add(New itx.Paragraph("Pagado en: " & pagos.ToString, Fuente(8)))
                If mensaje <> "" Then documento.Add(New itx.Paragraph(mensaje, Fuente(8)))

                ' Closing the document writes the rest of the PDF into the stream before Using
                ' disposes it.
                documento.Close()
            End Using
            Return True
        Catch ex As Exception
            ' On any error an open document is closed, the message is shown and the caller gets
            ' False.
            If documento.IsOpen Then documento.Close()
            MsgBox("No se pudo crear el documento PDF: " & ex.Message, MsgBoxStyle.Critical, "Documento PDF")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the rows of ngrilla to narchivo as a table: ncolumnas lists the grid columns in order;
    ''' for each, nmaxCaracteres cuts its text, njustifica is 1 for right-aligned (numbers) or 0
    ''' for left, and nanchos is its width in points. ntamTitulos and ntamDetalle are the point
    ''' sizes of headers and rows; nhorizontal turns the page to landscape. True when the file was
    ''' written.
    ''' </summary>
    Friend Function PDFListadosFiles(ByVal nhorizontal As Boolean, ByVal narchivo As String, ByVal ngrilla As DataGridView, ByVal ntitulo As String,
                                     ByVal nsubtitulo As String, ByVal ntamTitulos As Single, ByVal ntamDetalle As Single, ByVal ncolumnas() As Integer,
                                     ByVal nmaxCaracteres() As Integer, ByVal njustifica() As Integer, ByVal nanchos() As Integer) As Boolean
        ' Rotate swaps the Letter width and height for landscape.
        Dim pagina As itx.Rectangle = itx.PageSize.LETTER
        If nhorizontal Then pagina = pagina.Rotate()
        ' 30-point margins; the 60 taken off the page width below is these two side margins.
        Dim documento As New itx.Document(pagina, 30, 30, 30, 30)
        Try
            Using salida As New IO.FileStream(narchivo, IO.FileMode.Create)
                PdfWriter.GetInstance(documento, salida)
                documento.Open()
                documento.Add(New itx.Paragraph(NombreEmpresa.ToString, Fuente(ntamTitulos + 2, True)))
                documento.Add(New itx.Paragraph(ntitulo, Fuente(ntamTitulos + 4, True)))
                If nsubtitulo <> "" Then documento.Add(New itx.Paragraph(nsubtitulo, Fuente(ntamTitulos)))
                documento.Add(New itx.Paragraph(Now.ToString("dd/MM/yyyy HH:mm"), Fuente(ntamDetalle)))

                ' One width per listed column; a missing, short or non-positive nanchos entry
                ' falls back to 50 points.
                Dim anchos(ncolumnas.Length - 1) As Single
                For i As Integer = 0 To ncolumnas.Length - 1
                    anchos(i) = If(nanchos IsNot Nothing AndAlso i <= UBound(nanchos) AndAlso nanchos(i) > 0, nanchos(i), 50)
                Next
                Dim tabla As New PdfPTable(anchos)
                ' The table takes the sum of the widths but never more than the printable width:
                ' ten columns of 80 points add up to 800, and on portrait Letter (612 wide) it is
                ' held to 552, each column shrinking in proportion.
                tabla.TotalWidth = Math.Min(anchos.Sum(), documento.PageSize.Width - 60)
                ' Makes TotalWidth the real width instead of a percentage of the page.
                tabla.LockedWidth = True
                tabla.SpacingBefore = 8
                tabla.HeaderRows = 1
                ' Alignment goes by position in ncolumnas, not by grid column index: njustifica(i)
                ' = 1 aligns right, any other or missing value aligns left.
                Dim alinear = Function(i As Integer) If(njustifica IsNot Nothing AndAlso i <= UBound(njustifica) AndAlso njustifica(i) = 1, itx.Element.ALIGN_RIGHT, itx.Element.ALIGN_LEFT)
                For i As Integer = 0 To ncolumnas.Length - 1
                    ' An index beyond the grid's columns gives an empty header here and an empty
                    ' cell in each row, so the table keeps its shape.
                    Dim encabezado As String = If(ncolumnas(i) < ngrilla.Columns.Count, ngrilla.Columns(ncolumnas(i)).HeaderText, "")
                    tabla.AddCell(CeldaTexto(encabezado, Fuente(ntamTitulos, True), alinear(i)))
                Next
                For Each fila As DataGridViewRow In ngrilla.Rows
                    If fila.IsNewRow Then Continue For
                    For i As Integer = 0 To ncolumnas.Length - 1
                        Dim texto As String = ""
                        ' FormattedValue gives the text as the grid shows it, with its formatting
                        ' applied, rather than the raw value.
                        If ncolumnas(i) < fila.Cells.Count AndAlso fila.Cells(ncolumnas(i)).FormattedValue IsNot Nothing Then texto = fila.Cells(ncolumnas(i)).FormattedValue.ToString
                        ' Cuts by character count; a zero, negative or missing limit leaves the
                        ' text whole.
                        If nmaxCaracteres IsNot Nothing AndAlso i <= UBound(nmaxCaracteres) AndAlso nmaxCaracteres(i) > 0 Then texto = Strings.Left(texto, nmaxCaracteres(i))
                        tabla.AddCell(CeldaTexto(texto, Fuente(ntamDetalle), alinear(i)))
                    Next
                Next
                documento.Add(tabla)
                documento.Close()
            End Using
            Return True
        Catch ex As Exception
            If documento.IsOpen Then documento.Close()
            MsgBox("No se pudo crear el documento PDF: " & ex.Message, MsgBoxStyle.Critical, "Documento PDF")
            Return False
        End Try
    End Function
End Class
