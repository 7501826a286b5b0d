' Draws one page of a quote as a PrintPage handler: a header from TituloFactura, a client block,
' an item table read from the objtt grid and, on the last page only, the totals, the tax
' breakdown, the amount in words and a message. Positions, font sizes and on/off switches come
' from Plt_Opciones, where a value of 1 turns an element on. The shared field Cory carries the
' vertical pen position. ItemsImpresos holds the next grid row and survives between pages, while
' ItemsActuales counts the row slots used on the current page, up to maxItems. The handler either
' sets HasMorePages to True and keeps ItemsImpresos, or finishes the document and resets both
' counters.
Partial Public Class Facturacion

    Private Sub ElpresuPuestoB(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim printFont As Font
        Dim formato As New StringFormat
        Dim Blanco As Integer
        Dim anchoLinea As Integer
        printFont = New Font("Arial", 8, FontStyle.Bold)
        ' Blanco is the vertical gap for the header block and is tied to its font size,
        ' Plt_Opciones(47). anchoLinea is the row height of the item table, tied to its font size,
        ' Plt_Opciones(48). For example, a size of 9 gives a gap of 17 and a row height of 16.
        Blanco = Plt_Opciones(47) + 8
        anchoLinea = Plt_Opciones(48) + 7
        Dim FormatC2 As New StringFormat(StringFormatFlags.NoClip)
        FormatC2.Alignment = StringAlignment.Near
        ' formato right-aligns text at the given X, so numeric columns line up on their right
        ' edge. FormatC2 left-aligns text and does not clip it when the text is laid out in a
        ' rectangle.
        formato.Alignment = StringAlignment.Far

        ' Each page restarts from a top offset of Plt_Opciones(17) steps of 20 units. Resetting
        ' Cory after the previous page does not affect this start position.
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70

        ' Plt_Opciones(58) = 1 draws an outer border sized from the page margins.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(System.Drawing.Pens.Black, 5, 5, ev.MarginBounds.Width + 190, ev.MarginBounds.Bottom + 60)

        ' TituloFactura draws the letterhead and returns the Y position below it, so everything
        ' after it is placed relative to that position.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))

        If Plt_Opciones(8) = 1 Then  ''NUMERO FACTURA
            Cory = Cory + Blanco
            printFont = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Presupuesto " & PedNum1, printFont, System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, formato)
        End If

        Dim Col1 As Integer


        Cory = Cory + Blanco
        printFont = New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, printFont, System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, formato)
        Cory = Cory + Blanco
        ' Col1 records the top of the client block so the gray box drawn after it can start at
        ' that height.
        Col1 = Cory

        Cory = Cory + 2
        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(22) + 75, Cory)
        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47)) + 1), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 80, Cory)

        Cory = Cory + 15

        ' Labels in this block are right-aligned to X+75 and values start at X+80, which leaves a
        ' 5-unit gap between label and value.
        ev.Graphics.DrawString(IDpais.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47)) + 3), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 75, Cory, formato)
        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47)) + 1), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(22) + 80, Cory)

        ' The seller label and value are only drawn when Vendedor1 holds text.
        If Vendedor1.ToString <> "" And Vendedor1.ToString <> Nothing Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(22) + 325, Cory, formato)
            ev.Graphics.DrawString(Vendedor1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If

        Cory = Cory + 19
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CSng(Val(Plt_Opciones(47)) - 1), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 75, Cory, formato)
        ' The address is laid out in a rectangle that runs from the value column to the right edge
        ' used by the date, Plt_Opciones(23). Its height is twice the header font size, which
        ' allows the address to wrap onto a second line.
        Dim objrec As Rectangle = New Rectangle(Plt_Opciones(22) + 80, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 80), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47)) - 1), FontStyle.Regular), System.Drawing.Brushes.Black, objrec, FormatC2)

        Cory = Cory + 20
        ev.Graphics.DrawString("Teléfono:", New Font("Arial", CSng(Val(Plt_Opciones(47)) - 1), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 75, Cory, formato)
        ev.Graphics.DrawString(tili1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47)) - 1), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(22) + 80, Cory)

        Cory = Cory + 5

        Dim altRec As Integer = 70
        Dim penRec As New Pen(System.Drawing.Color.Gray, 1)
        ' The client box has a fixed height of 70 no matter how much text was drawn above it.
        ev.Graphics.DrawRectangle(penRec, CorX, Col1, ev.MarginBounds.Width + 160 - CorX, altRec)

        ' Plt_Opciones(18) sets how many blank gaps separate the client box from the item table.
        Cory = Cory + (Blanco * Plt_Opciones(18))

        Col1 = Cory
        Dim Col2 As Integer
        Col2 = 0

        printFont = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)

        ev.Graphics.DrawString("Cantidad", printFont, System.Drawing.Brushes.Black, Plt_Opciones(33), Cory, formato)
        If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", printFont, System.Drawing.Brushes.Black, Plt_Opciones(34), Cory)
        ev.Graphics.DrawString("Descripción", printFont, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)

        If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Precio " & MonedaSe.ToString, printFont, System.Drawing.Brushes.Black, Plt_Opciones(37), Cory, formato)
        If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Descuento", printFont, System.Drawing.Brushes.Black, Plt_Opciones(51), Cory, formato)

        ' The two extra currency price columns only appear when the document currency MonedaSe
        ' equals Mone. The same check guards their values in each row.
        If MonedaSe.ToString = Mone.ToString Then
            If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString("Precio " & Monex1.ToString, printFont, System.Drawing.Brushes.Black, Plt_Opciones(14), Cory, formato)
            If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString("Precio " & Monex2.ToString, printFont, System.Drawing.Brushes.Black, Plt_Opciones(15), Cory, formato)
        End If

        If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, printFont, System.Drawing.Brushes.Black, Plt_Opciones(38), Cory, formato)

        If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, printFont, System.Drawing.Brushes.Black, Plt_Opciones(39), Cory, formato)

        Col2 = Blanco + 5
        ' The heading band gets its own box, Blanco+5 high, drawn starting 5 units above the
        ' heading text.
        ev.Graphics.DrawRectangle(penRec, CorX, Col1 - 5, ev.MarginBounds.Width + 160 - CorX, Col2)

        Dim sombrea As New Pen(System.Drawing.Color.Gray, 2)
        Cory = Cory + 20
        Col1 = Cory
        Dim col3 As Integer
        col3 = 0
        ' Each pass prints one grid row. The loop stops when the page's slot count reaches
        ' maxItems, or when the row index passes maximoTotal, which is the last row to print. For
        ' example, with maxItems 20 and rows 0 to 24, page one prints rows 0 to 19, and page two
        ' prints rows 20 to 24 and then exits through the row test.
        While ItemsActuales < maxItems

            If ItemsImpresos > maximoTotal Then Exit While

            printFont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            ' Rows with a quantity of zero or less still show their code and description. Their
            ' quantity, prices, subtotal and tax cells are left blank.
            If objtt(0, ItemsImpresos).Value > 0 Then
                Dim buscaCEAN As String = ""
                ' With Plt_Opciones(49) = 1, the value in column 7 is appended after the quantity.
                If Plt_Opciones(49) = 1 Then buscaCEAN = "  " & objtt(7, ItemsImpresos).Value
                ev.Graphics.DrawString("" & objtt(0, ItemsImpresos).Value & buscaCEAN, printFont, System.Drawing.Brushes.Black, Plt_Opciones(33), Cory, formato)
            End If


            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString(Strings.Left(objtt(1, ItemsImpresos).Value, 15), printFont, System.Drawing.Brushes.Black, Plt_Opciones(34), Cory)

            Dim DemoStr As String = ""
            ' DemoStr is prefixed to every description unless Ltrue is True or LdemoX equals 2.
            If Ltrue = False And LdemoX <> 2 Then DemoStr = "VERSIÓN DEMOSTRATIVA "
            Dim Textoproducto As String = DemoStr & objtt(2, ItemsImpresos).Value


            ' The description is cut to Plt_Opciones(42) characters. Before drawing, "total" and
            ' "TOTAL" are rewritten with an asterisk, both here and on the continuation line.
            ev.Graphics.DrawString(Strings.Left(Textoproducto.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), printFont, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)

            ' A description longer than the cut gets one continuation line holding the next
            ' Plt_Opciones(42) characters. That line uses an extra slot of the page budget, so a
            ' wrapped row counts as two toward maxItems. Any text beyond twice the cut is not
            ' printed.
            If Textoproducto.Length > Plt_Opciones(42) Then
                ItemsActuales = ItemsActuales + 1
                Cory = Cory + anchoLinea
                ev.Graphics.DrawString(Mid(Textoproducto.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), printFont, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)
            End If

            Dim tunit As Double

            If objtt(0, ItemsImpresos).Value > 0 Then
                ' tunit is the unit price from column 4. tunitB is the price after any line
                ' discount and feeds the foreign currency columns. tunitD is the line amount,
                ' which is taken from column 5 unless a discount recomputes it.
                tunit = objtt(4, ItemsImpresos).Value
                Dim tunitB As Double = tunit
                Dim tunitD As Double = objtt(5, ItemsImpresos).Value

                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, tunit, MonedaSe.ToString), decTot, 1), printFont, System.Drawing.Brushes.Black, Plt_Opciones(37), Cory, formato)

                If IsNumeric(objtt(12, ItemsImpresos).Value) Then

                    Dim descLinea As Double = objtt(12, ItemsImpresos).Value
                    ' The line discount in column 12 is applied only when the discount column is
                    ' enabled and the percentage is above zero. For example, price 50 with 10%
                    ' gives a discount of 5, a net price of 45 and, for a quantity of 3, a line
                    ' amount of 135. Calls to My_Formati ending in 0 feed this arithmetic, and
                    ' calls ending in 1 produce the strings that get drawn.
                    If Plt_Opciones(50) = 1 And descLinea > 0 Then
                        Dim dectotal As Double = My_Formati(tunit * descLinea / 100, decTot, 0)
                        tunitB = My_Formati(tunit - dectotal, decTot, 0)
                        Dim TdescLineaStr As String = My_Formati(descLinea, decTot, 1) & "%   " & My_Formati(LTmonedaCH(LocalVmoneda1, tunitB, MonedaSe.ToString), decTot, 1)
                        tunitD = My_Formati(tunitB * objtt(0, ItemsImpresos).Value, decTot, 0)
                        ' The discount cell uses a smaller font, half the table size plus 2. That
                        ' font stays in effect for the two foreign currency prices drawn next and
                        ' is only restored before the subtotal.
                        printFont = New Font("Arial", CSng(Val(Plt_Opciones(48)) / 2 + 2), FontStyle.Regular)
                        ev.Graphics.DrawString("" & TdescLineaStr & "", printFont, System.Drawing.Brushes.Black, Plt_Opciones(51), Cory, formato)
                    End If

                End If

                If MonedaSe.ToString = Mone.ToString Then
                    ' Each foreign price converts the net price tunitB through LTmonedaCH, using
                    ' the value DevMonedaValorcambioDeCobroDBL returns for that currency code.
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), tunitB, Monex1.ToString), decTot, 1), printFont, System.Drawing.Brushes.Black, Plt_Opciones(14), Cory, formato)
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), tunitB, Monex2.ToString), decTot, 1), printFont, System.Drawing.Brushes.Black, Plt_Opciones(15), Cory, formato)
                End If

                printFont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, tunitD, MonedaSe.ToString), decTot, 1), printFont, System.Drawing.Brushes.Black, Plt_Opciones(38), Cory, formato)

            End If

            If Plt_Opciones(32) = 1 Then
                If objtt(0, ItemsImpresos).Value > 0 Then
                    ' The tax cell passes column 5 to DevTaxNowValorDbl. It prints "(E)" when the
                    ' result is zero or less, and the formatted value otherwise.
                    Dim txIva As Double = DevTaxNowValorDbl(objtt(5, ItemsImpresos).Value)
                    Dim ivaLine As String = "(E)"
                    If txIva > 0 Then ivaLine = My_Formati(txIva, decTot, 0)
                    ev.Graphics.DrawString(ivaLine, printFont, System.Drawing.Brushes.Black, Plt_Opciones(39), Cory, formato)
                End If
            End If

            ' The next row index and this page's slot count advance together. col3 accumulates the
            ' height used by the rows, which sizes the item box later.
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1
            Cory = Cory + anchoLinea

            col3 = col3 + anchoLinea

        End While

        ' The gray notice that the quote is not an invoice is drawn on every page at a fixed
        ' position, on top of whatever was printed there.
        Dim objrecSINFISCAL As Rectangle = New Rectangle(70, 500, ev.MarginBounds.Width + 100, 50)
        ev.Graphics.DrawString("PRESUPUESTO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", New Font("Arial", 20, FontStyle.Bold), Brushes.LightGray, objrecSINFISCAL, FormatC2)

        ' This branch is taken once every row up to maximoTotal has been printed, so it runs on
        ' the last page only.
        If ItemsImpresos > maximoTotal Then
            Dim ItemsFaltantes As Integer
            ' The unused slots on the page are added as empty height, so the item box on the last
            ' page is always maxItems rows tall. For example, 5 rows out of 20 pads the box by 15
            ' rows.
            ItemsFaltantes = maxItems - ItemsActuales
            Cory = Cory + ItemsFaltantes * anchoLinea
            col3 = col3 + ItemsFaltantes * anchoLinea
            ev.Graphics.DrawRectangle(penRec, CorX, Col1 - 5, ev.MarginBounds.Width + 160 - CorX, (col3 + 5))
            ev.Graphics.DrawLine(sombrea, CorX, Col1 - 5, ev.MarginBounds.Width + 160, Col1 - 5)

            ev.Graphics.DrawLine(sombrea, CorX, Cory, ev.MarginBounds.Width + 160, Cory)

            Cory = Cory + 20

            If Plt_Opciones(4) = 1 Then
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
                Cory = Cory + 20
            End If

            Col1 = Cory
            ' colI follows the retention notes in the left column, starting at the same height as
            ' the totals. The totals are drawn at Plt_Opciones(54) and Plt_Opciones(25), so the
            ' two columns sit side by side and do not push each other down.
            Dim colI As Integer = Cory
            ' Plt_Opciones(55) gates the whole totals block, including its box and the exchange
            ' rate footnote. The amount in words and the message below are controlled separately.
            If Plt_Opciones(55) = 1 Then

                If retIva > 0 Then
                    ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener (75%) " & MonedaSe.ToString & "   " & My_Formati(retIva, decTot, 1), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), colI)
                    colI = colI + 18
                End If

                If retIslr > 0 Then
                    ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & "   " & My_Formati(retIslr, decTot, 1), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), colI)
                    colI = colI + 18
                End If

                Cory = Cory + 5
                ev.Graphics.DrawString("SUB TOTAL ", New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(montoSub, decTot, 1), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                Cory = Cory + 20

                ' The discount and surcharge lines are printed only when their amounts are above
                ' zero. Their amounts pass through LTmonedaCH for the document currency, while the
                ' subtotal and tax amounts are printed as stored.
                If Tot_Desc1 > 0 Then

                    printFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % ", printFont, System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)

                    printFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), decTot, 1), printFont, System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                    Cory = Cory + 20

                End If

                If Tot_Recargo1 > 0 Then

                    printFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("RECARGOS " & prRec1 & " % ", printFont, System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)

                    printFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), decTot, 1), printFont, System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                    Cory = Cory + 20

                End If

                If be > 0 Then
                    ev.Graphics.DrawString("TOTAL EXENTO ", New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(be, decTot, 1), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                    Cory = Cory + 20
                End If

                ' Each of the three rate bands prints its base and its tax amount only when the
                ' base is above zero.
                If b1 > 0 Then
                    ev.Graphics.DrawString("" & IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1, decTot, 1), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(i1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                    Cory = Cory + 20
                End If

                If b2 > 0 Then
                    ev.Graphics.DrawString("" & IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2, decTot, 1), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(i2, decTot, 1), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                    Cory = Cory + 20
                End If

                If b3 > 0 Then
                    ev.Graphics.DrawString("" & IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3, decTot, 1), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(i3, decTot, 1), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                    Cory = Cory + 20
                End If

                ' The fourth band prints its base alone, as ElpresuPuesto does.
                If b4 > 0 Then
                    ev.Graphics.DrawString("Total " & DevTaxNameSTR(4) & " " & My_Formati(b4, decTot, 1), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                    Cory = Cory + 20
                End If


                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, New Font("Arial", 14, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)

                ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), New Font("Arial", 14, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, formato)
                Cory = Cory + 20

                ev.Graphics.DrawString("SIN DERECHO A CREDITO FISCAL", New Font("Arial", 14, FontStyle.Bold), System.Drawing.Brushes.Gray, Plt_Opciones(25), Cory, formato)
                Cory = Cory + 20

                ' The totals box height is measured from where the totals started to the current
                ' position, so it grows with the number of optional lines printed.
                col3 = Cory - Col1
                ev.Graphics.DrawRectangle(penRec, CorX, Col1, ev.MarginBounds.Width + 160 - CorX, (col3 + 5))
                Cory = Cory + 5
                ' Plt_Opciones(60) adds blank gaps of 20 before the footnote.
                Cory = Cory + (20 * Plt_Opciones(60))
                If Plt_Opciones(56) = 1 Then 'opcion para imprimir las tasas de cambio 
                    Dim TotalP = montoApagar1
                    Dim TotalIva = b1
                    Dim TotalIVA2 = b2

                    Dim TotalIVA3 = b3

                    Dim TotalE = be

                    ' When the document currency is not Mone, the total, the three taxable bases
                    ' and the exempt amount are multiplied by that currency's value before
                    ' ColetillaTasaCambio builds the footnote. For example, a total of 100 with a
                    ' value of 2 becomes 200.
                    If MonedaSe.ToString <> Mone.ToString Then
                        Dim llVal As Double = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)
                        TotalP = My_Formati(TotalP * llVal, decTot, 0)
                        TotalIva = My_Formati(TotalIva * llVal, decTot, 0)
                        TotalIVA2 = My_Formati(TotalIVA2 * llVal, decTot, 0)

                        TotalIVA3 = My_Formati(TotalIVA3 * llVal, decTot, 0)

                        TotalE = My_Formati(TotalE * llVal, decTot, 0)
                    End If

                    Cory = Cory + 20
                    Dim ObjrecX As Rectangle = New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)
                    printFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaTasaCambio(TotalP, TotalIva, TotalIVA2, TotalIVA3, TotalE), printFont, System.Drawing.Brushes.Black, ObjrecX, FormatC2)
                    Cory = Cory + 20
                End If

            End If

            Cory = Cory + 10
            If Plt_Opciones(2) = 1 Then
                Cory = Cory + 10
                ' Num2Text supplies the total in words, and it is printed only when
                ' Plt_Opciones(2) = 1.
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(montoApagar1), New Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' The quote message prints at most 200 characters, as two lines of 100.
            If mensajePre.ToString <> Nothing Then
                Cory = Cory + 20
                ev.Graphics.DrawString(Strings.Left(mensajePre.ToString, 100), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
                If mensajePre.Length > 100 Then
                    Cory = Cory + 18
                    ev.Graphics.DrawString(Mid(mensajePre.ToString, 101, 100), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
                End If

            End If


            Cory = Cory + (Val(Plt_Opciones(21)) * 20)

            ' Resetting the counters and setting HasMorePages to False ends the document, and the
            ' next print job starts again at row zero.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            ' On a page that is not the last, the item box covers only the rows printed, with
            ' shaded lines drawn above and below it.
            ev.Graphics.DrawRectangle(penRec, CorX, Col1 - 5, ev.MarginBounds.Width + 160 - CorX, (col3 + 5))

            ev.Graphics.DrawLine(sombrea, CorX, Col1 - 5, ev.MarginBounds.Width + 160, Col1 - 5)

            ev.Graphics.DrawLine(sombrea, CorX, Cory, ev.MarginBounds.Width + 160, Cory)

            Cory = Cory + 5
            If Plt_Opciones(4) = 1 Then
                ' The count shown here is ItemsActuales, the slots used on this page, so a wrapped
                ' description counts twice.
                ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' ItemsImpresos is kept so the next page resumes at the first unprinted row, while the
            ' page slot count starts over.
            ItemsActuales = 0
            Cory = 20
            ev.HasMorePages = True
        End If

    End Sub


End Class
