' Draws one page of a quote ("Presupuesto") from the shape of a PrintDocument PrintPage handler,
' using the header routine TituloFactura, then a client block, column headings, item rows read
' from the grid objtt, and either a totals block or a continuation note. Positions, font sizes and
' on/off switches come from indexed Plt_Opciones entries. Paging depends on class fields that
' persist between calls: ItemsImpresos is the next grid row and survives page breaks,
' ItemsActuales counts lines used on the current page, and Cory is the vertical cursor. Amounts
' such as montoSub, b1–b4, i1–i3 and montoApagar1 must already be computed, because this method
' only formats and draws them.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Facturacion


    ''' <summary>
    ''' Called once per page; HasMorePages set at the end decides whether the printing system calls
    ''' it again for another page.
    ''' </summary>
    Private Sub ElpresuPuesto(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim columnFormat As StringFormat = New StringFormat()
        Dim VtaFont As New Font("Arial", 8, FontStyle.Bold)
        ' Line steps follow the font sizes: header lines use option 47 plus 8 and item rows use
        ' option 48 plus 7. For example, option 47 = 9 gives a 17-pixel step.
        Dim Lineah As Integer = Plt_Opciones(47) + 8
        Dim LineaX As Integer = Plt_Opciones(48) + 7
        Dim dCetroTxt As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        dCetroTxt.Alignment = StringAlignment.Near
        ' A Far-aligned format makes text end at the given x, so labels and amounts drawn with
        ' columnFormat are right-aligned on their column position; dCetroTxt draws left-aligned
        ' text that is not clipped to its rectangle.
        columnFormat.Alignment = StringAlignment.Far

        ' Cory is the shared vertical cursor; option 17 sets the top offset in 20-pixel steps, so
        ' 3 starts drawing at y = 60.
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, 5, 5, ev.MarginBounds.Width + 190, ev.MarginBounds.Bottom + 60)
        ' TituloFactura draws the heading and returns the y where the rest of the page continues.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        If Plt_Opciones(8) = 1 Then
            Cory += Lineah
            VtaFont = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString("Presupuesto " & PedNum1, VtaFont, Brushes.Black, Plt_Opciones(23), Cory, columnFormat)
        End If

        Cory += Lineah
        VtaFont = New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, VtaFont, Brushes.Black, Plt_Opciones(23), Cory, columnFormat)
        Cory += Lineah
        Dim su As Integer = Cory
        Dim sx As Integer = Cory
        Cory += 2
        ' Each client label is right-aligned at option 22 + 75 and its value is left-aligned at +
        ' 80, which leaves a 5-pixel gap between the two columns.
        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 75, Cory, columnFormat)
        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))) + 1, FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 80, Cory)
        Cory += 15
        ev.Graphics.DrawString(IDpais.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))) + 3, FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, columnFormat)
        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))) + 1, FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)

        ' In Visual Basic, comparing a String with Nothing treats Nothing as an empty string, so
        ' an empty seller name skips both seller strings.
        If Vendedor1.ToString <> Nothing Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 325, Cory, columnFormat)
            ev.Graphics.DrawString(Vendedor1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If

        Cory += 19
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CSng(Val(Plt_Opciones(47))) - 1, FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, columnFormat)
        ' The address box runs from the value column to the right edge in option 23 and is twice
        ' the font size high, so a long address wraps onto a second line instead of running off
        ' the page.
        Dim RectSaludo As New Rectangle(Plt_Opciones(22) + 80, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 80), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))) - 1, FontStyle.Regular), Brushes.Black, RectSaludo, dCetroTxt)
        Cory += 20
        ev.Graphics.DrawString("Teléfono:", New Font("Arial", CSng(Val(Plt_Opciones(47))) - 1, FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 75, Cory, columnFormat)
        ev.Graphics.DrawString(tili1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))) - 1, FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)
        Cory += 5
        ' Option 18 adds blank space before the headings, 16 + Lineah per unit: with 2 and Lineah
        ' 17, that is 66 pixels.
        Cory += 16 * Plt_Opciones(18)
        Cory += Lineah * Plt_Opciones(18)

        VtaFont = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
        ev.Graphics.DrawString("Cantidad", VtaFont, Brushes.Black, Plt_Opciones(33), Cory, columnFormat)
        If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", VtaFont, Brushes.Black, Plt_Opciones(34), Cory)
        ev.Graphics.DrawString("Descripción", VtaFont, Brushes.Black, Plt_Opciones(35), Cory)
        If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Precio " & MonedaSe.ToString, VtaFont, Brushes.Black, Plt_Opciones(37), Cory, columnFormat)
        If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Descuento", VtaFont, Brushes.Black, Plt_Opciones(51), Cory, columnFormat)

        ' The two extra currency columns (Monex1, Monex2) appear only when the document currency
        ' MonedaSe equals Mone; the row prices use the same test.
        If MonedaSe.ToString = Mone.ToString Then
            If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString("Precio " & Monex1.ToString, VtaFont, Brushes.Black, Plt_Opciones(14), Cory, columnFormat)
            If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString("Precio " & Monex2.ToString, VtaFont, Brushes.Black, Plt_Opciones(15), Cory, columnFormat)
        End If

        If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, VtaFont, Brushes.Black, Plt_Opciones(38), Cory, columnFormat)
        If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, VtaFont, Brushes.Black, Plt_Opciones(39), Cory, columnFormat)

        Cory += 15
        ' The gray notice is drawn at a fixed position before the items, so the item text prints
        ' over it.
        Dim rectMensaje As Rectangle = New Rectangle(70, 500, ev.MarginBounds.Width + 100, 50)
        ev.Graphics.DrawString("PRESUPUESTO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", New Font("Arial", 20, FontStyle.Bold), Brushes.LightGray, rectMensaje, dCetroTxt)

        ' ItemsActuales limits this page to maxItems lines, and ItemsImpresos walks the grid rows
        ' across pages; the loop also stops once the row index passes maximoTotal.
        Do Until ItemsActuales >= maxItems
            If ItemsImpresos > (maximoTotal) Then Exit Do
            VtaFont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
            ' Column 0 is the quantity; rows with zero or negative quantity print only code and
            ' description, without amounts or tax. CDbl raises an exception if the cell is not
            ' numeric.
            If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                Dim serIb As String = ""
                If Plt_Opciones(49) = 1 Then serIb = "  " & objtt.Item(7, ItemsImpresos).Value
                ev.Graphics.DrawString(objtt.Item(0, ItemsImpresos).Value & serIb, VtaFont, Brushes.Black, Plt_Opciones(33), Cory, columnFormat)
            End If
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString(Strings.Left(objtt.Item(1, ItemsImpresos).Value, 15), VtaFont, Brushes.Black, Plt_Opciones(34), Cory)
            Dim z1 As String = ""
            ' The demo prefix counts toward the description length, so it can push a description
            ' onto its second line.
            If Ltrue = False And LdemoX <> 2 Then z1 = "VERSIÓN DEMOSTRATIVA "
            Dim cade1 As String = z1 & objtt.Item(2, ItemsImpresos).Value

            ' Only the exact forms "total" and "TOTAL" are masked, on both lines.
            ev.Graphics.DrawString(Strings.Left(cade1.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), VtaFont, Brushes.Black, Plt_Opciones(35), Cory)
            ' A description longer than option 42 characters takes a second line with the next
            ' chunk, and any text past twice that width is not printed. With option 42 = 40 and 95
            ' characters, characters 1–40 and 41–80 are shown and 81–95 are dropped. The
            ' replacements keep the length, so the test on cade1 matches what is drawn, and the
            ' extra ItemsActuales increment charges the page for the second line.
            If cade1.Length > (Plt_Opciones(42)) Then
                ItemsActuales += 1
                Cory += LineaX
                ev.Graphics.DrawString(Mid(cade1.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), VtaFont, Brushes.Black, Plt_Opciones(35), Cory)
            End If

            ' Amounts are drawn at the current Cory, which after a wrap is the second description
            ' line, so they sit beside the row's last line.
            If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                ' Column 4 holds the unit price and column 5 the line subtotal; both are replaced
                ' below when a discount applies.
                Dim preX As Double = objtt.Item(4, ItemsImpresos).Value
                Dim preY As Double = preX
                Dim subtotL As Double = objtt.Item(5, ItemsImpresos).Value
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, preX, MonedaSe.ToString), decTot, 1), VtaFont, Brushes.Black, Plt_Opciones(37), Cory, columnFormat)

                ' Column 12 is a discount percent. When it is shown and positive, price and
                ' subtotal are recomputed and rounded: price 200 at 15% gives 30 off, 170 net, and
                ' quantity 3 gives subtotal 510. The discount text uses a smaller font (option 48
                ' of 10 gives 7), which the Monex columns below also use until the font is reset.
                If IsNumeric(objtt.Item(12, ItemsImpresos).Value) = True Then
                    Dim prDescue As Double = objtt.Item(12, ItemsImpresos).Value
                    If Plt_Opciones(50) = 1 And prDescue > 0 Then
                        Dim ddesY As Double = My_Formati(preX * prDescue / 100, decTot, 0)
                        preY = My_Formati(preX - ddesY, decTot, 0)
                        Dim txtDescuento As String = My_Formati(prDescue, decTot, 1) & "%   " & My_Formati(LTmonedaCH(LocalVmoneda1, preY, MonedaSe.ToString), decTot, 1)
                        subtotL = My_Formati(preY * CDbl(objtt.Item(0, ItemsImpresos).Value), decTot, 0)
                        VtaFont = New Font("Arial", CInt(Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(txtDescuento, VtaFont, Brushes.Black, Plt_Opciones(51), Cory, columnFormat)
                    End If
                End If
                If MonedaSe.ToString = Mone.ToString Then
                    ' Foreign-currency columns convert the net price preY, not the list price,
                    ' with the rate from DevMonedaValorcambioDeCobroDBL.
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), preY, Monex1.ToString), decTot, 1), VtaFont, Brushes.Black, Plt_Opciones(14), Cory, columnFormat)
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), preY, Monex2.ToString), decTot, 1), VtaFont, Brushes.Black, Plt_Opciones(15), Cory, columnFormat)
                End If
                VtaFont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, subtotL, MonedaSe.ToString), decTot, 1), VtaFont, Brushes.Black, Plt_Opciones(38), Cory, columnFormat)
            End If

            If Plt_Opciones(32) = 1 Then
                If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                    ' Column 6 is a tax code turned into a rate; a rate of zero or less prints
                    ' "(E)" instead of a number.
                    Dim pteM As Double = DevTaxNowValorDbl(objtt.Item(6, ItemsImpresos).Value)
                    Dim txtImpuesto As String = "(E)"
                    If pteM > 0 Then txtImpuesto = My_Formati(pteM, decTot, 0)
                    ev.Graphics.DrawString(txtImpuesto, VtaFont, Brushes.Black, Plt_Opciones(39), Cory, columnFormat)
                End If
            End If
            ' The grid row and the page line count both advance once per row, and a wrapped row
            ' has already added its extra line.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += LineaX
        Loop

        ' All rows are consumed, so this is the last page. The cursor skips the unused lines at 15
        ' pixels each: with maxItems 30 and 12 lines used, 270 pixels, so the totals sit near the
        ' same height on every last page.
        If ItemsImpresos > maximoTotal Then
            Cory += (maxItems - ItemsActuales) * 15
            Cory += 20
            If Plt_Opciones(4) = 1 Then
                ev.Graphics.DrawString("Total Items " & CStr(ItemsImpresos), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                Cory += 20
            End If
            ' lto is a second cursor for the retention lines in the left column (option 24), while
            ' the totals on the right use Cory; both start at the same y.
            Dim lto As Integer = Cory

            ' Option 55 controls the whole totals block, including the exchange-rate note.
            If Plt_Opciones(55) = 1 Then
                If retIva > 0 Then
                    ' retIva arrives already computed; the 75% in the label is text only and is
                    ' not applied here.
                    ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener (75%) " & MonedaSe.ToString & "   " & My_Formati(retIva, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), lto)
                    lto += 18
                End If

                If retIslr > 0 Then
                    ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & "   " & My_Formati(retIslr, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), lto)
                    lto += 18
                End If
                ev.Graphics.DrawString("SUB TOTAL ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(montoSub, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                Cory += 20

                If Tot_Desc1 > 0 Then
                    VtaFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % ", VtaFont, Brushes.Black, Plt_Opciones(54), Cory)
                    VtaFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), decTot, 1), VtaFont, Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                    Cory += 20
                End If

                If Tot_Recargo1 > 0 Then
                    VtaFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Regular)
                    ev.Graphics.DrawString("RECARGOS " & prRec1 & " % ", VtaFont, Brushes.Black, Plt_Opciones(54), Cory)
                    VtaFont = New Font("Arial", CSng(Val(Plt_Opciones(53))), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), decTot, 1), VtaFont, Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                    Cory += 20
                End If
                If be > 0 Then
                    ev.Graphics.DrawString("TOTAL EXENTO ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(be, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                    Cory += 20
                End If

                If b1 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(i1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                    Cory += 20
                End If

                If b2 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(i2, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                    Cory += 20
                End If
                If b3 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(My_Formati(i3, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                    Cory += 20
                End If
                If b4 > 0 Then
                    ev.Graphics.DrawString("TOTAL " & DevTaxNameSTR(4) & " " & My_Formati(b4, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += 20
                End If
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, columnFormat)
                Cory += 20
                ' Option 60 adds extra 20-pixel blank lines after the grand total.
                Cory += (20 * Plt_Opciones(60))

                ' Option 56 adds an exchange-rate note; when MonedaSe differs from Mone, total,
                ' taxable base, tax and exempt amount are multiplied by that currency's rate and
                ' rounded before ColetillaTasaCambio builds the text. My_Formati is called with 0
                ' where a number is kept and with 1 where text is drawn.
                If Plt_Opciones(56) = 1 Then
                    Dim mto As Double = montoApagar1
                    Dim Ibas As Double = b1
                    Dim miva As Double = i1
                    Dim mexe As Double = be
                    If MonedaSe.ToString <> Mone.ToString Then
                        Dim tasaDeCambio = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)
                        mto = My_Formati(mto * tasaDeCambio, decTot, 0)
                        Ibas = My_Formati(Ibas * tasaDeCambio, decTot, 0)
                        miva = My_Formati(miva * tasaDeCambio, decTot, 0)
                        mexe = My_Formati(mexe * tasaDeCambio, decTot, 0)
                    End If

                    Cory += 20
                    Dim rect1 As Rectangle = New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)
                    VtaFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaTasaCambio(mto, Ibas, miva, mexe, 0), VtaFont, Brushes.Black, rect1, dCetroTxt)
                    Cory += 20
                End If

            End If

            ' Option 2 prints the amount in words produced by Num2Text.
            If Plt_Opciones(2) = 1 Then
                Cory += 10
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(montoApagar1), New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' The quote message is cut at 200 characters: up to 100 on the first line and the next
            ' 100 on a second line.
            If mensajePre.ToString <> Nothing Then
                Cory = (Cory + 20)
                ev.Graphics.DrawString(Strings.Left(mensajePre.ToString, 100), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                If mensajePre.Length > 100 Then
                    Cory += 18
                    ev.Graphics.DrawString(Mid(mensajePre.ToString, 101, 100), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                End If
            End If
            If MensajeINAlldocs.ToString <> Nothing Then
                Dim lineaval As Integer = Lineah
                Cory += Lineah
                ' The common message is upper-cased and drawn in a 760-pixel-wide box, one line
                ' step high or two item lines high when over 100 characters.
                If MensajeINAlldocs.ToString.Length > 100 Then lineaval = LineaX * 2
                Dim r12 As Rectangle = New Rectangle(Plt_Opciones(24), Cory, 760, lineaval)
                Dim t1 As String = MensajeINAlldocs.ToString.ToUpper()
                ev.Graphics.DrawString(t1, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, r12, dCetroTxt)
                Cory += lineaval
            End If
            Cory += (Plt_Opciones(21) * (20))
            ' The shared counters and cursor are reset so the next print run starts again at the
            ' first grid row.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            ' On a page break ItemsImpresos is kept, so the next call resumes at the following
            ' row, while the page line count and cursor start over.
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Items Impresos " & CStr(ItemsActuales) & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            ItemsActuales = 0
            Cory = 20
            ev.HasMorePages = True
        End If

    End Sub

End Class
