' Prints one page of a purchase order each time the print document raises its PrintPage event for
' this handler, and the print job calls it again while it sets HasMorePages to True. Item rows are
' read from objtt starting at the shared counter ItemsImpresos, so the counters and page number
' persist between calls and carry the position from one page to the next. Layout positions, column
' X coordinates and on/off switches all come from the Plt_Opciones array. The last page adds a
' two-column totals block, optional currency conversion, the amount in words and a barcode, then
' resets the shared state for the next job.
Imports Hotel.ModMain
Imports System.Text
Imports System.Drawing.Printing

Partial Public Class Facturacion

    Private Sub OrdendeCompra_leg(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)

        ' format is right-aligned (Far), so text drawn with it ends at the given X; format3 is
        ' left-aligned and NoClip, so wrapped text inside a rectangle is not cut at the
        ' rectangle's bottom edge.
        Dim format As New StringFormat()
        Dim font As New Font("Arial", 8, FontStyle.Bold)
        Dim format3 As New StringFormat(StringFormatFlags.NoClip)
        format3.Alignment = StringAlignment.Near
        format.Alignment = StringAlignment.Far

        CorY = 20
        ' The working area extends 70 units past the left margin, and ancho below adds 140 to the
        ' width, so rules and boxes extend 70 beyond each margin; e.g. Left 100 and Width 650 give
        ' CorX 30, ancho 790 and a right edge of 820.
        CorX = ev.MarginBounds.Left - 70

        ' Cory and CorY are the same variable because Visual Basic ignores case; TituloFactura
        ' draws the heading block and returns the Y where the rest of the page continues.
        Cory = TituloFactura(ev, Plt_Opciones(3), CorY, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        Dim ancho As Single
        ancho = ev.MarginBounds.Width + 140
        font = CambiarFuente(font, New Font("Arial", 12, FontStyle.Bold))

        If Plt_Opciones(8) = 1 Then
            ' Plt_Opciones(23) is the right edge for these header lines, because format
            ' right-aligns them there.
            ev.Graphics.DrawString("Orden de Compra # " & PedNum1, font, Brushes.Black, Plt_Opciones(23), CorY, format)
            CorY += font.GetHeight(ev.Graphics) + 2
        End If
        font = CambiarFuente(font, New Font("Arial", 9, FontStyle.Regular))
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, font, Brushes.Black, Plt_Opciones(23), CorY, format)
        CorY += font.GetHeight(ev.Graphics) + 1

        font = CambiarFuente(font, New Font("Arial", 7, FontStyle.Bold))
        ' page1 is incremented on each continued page and reset to 1 after the last page.
        ev.Graphics.DrawString("Página: " & page1, font, Brushes.Black, Plt_Opciones(23), CorY, format)
        CorY += (font.GetHeight(ev.Graphics) + 2)
        CorY += 2

        'DATOS DEL PROVEEDOR
        CorX = Plt_Opciones(22)

        font = CambiarFuente(font, New Font("Arial", 7, FontStyle.Regular))
        ev.Graphics.DrawString("Proveedor", font, Brushes.Black, CorX, CorY)
        CorY += font.GetHeight(ev.Graphics)

        font = CambiarFuente(font, New Font("Arial", 10, FontStyle.Bold))
        ev.Graphics.DrawString(IDpais.ToString & ": " & cii1.ToString & " - " & clinti1.ToString, font, Brushes.Black, CorX, CorY)
        CorY += font.GetHeight(ev.Graphics) + 2

        CorX = Plt_Opciones(71)
        font = CambiarFuente(font, New Font("Arial", 7, FontStyle.Regular))
        ev.Graphics.DrawString("Dirección", font, Brushes.Black, CorX, CorY)
        CorY += font.GetHeight(ev.Graphics)
        font = CambiarFuente(font, New Font("Arial", 8, FontStyle.Bold))
        Dim rectCli As Rectangle
        Dim alt_c As Single

        ' The address box is two lines high, so a long address wraps once inside a rectangle whose
        ' width runs from CorX to 120 past the margin width.
        alt_c = Val(font.GetHeight(ev.Graphics)) * 2
        rectCli = New Rectangle(CorX, CorY, ev.MarginBounds.Width + 120 - CorX, alt_c)
        ev.Graphics.DrawString(diri1.ToString.ToUpper, font, Brushes.Black, rectCli, format3)
        CorY += alt_c + 2

        CorX = Plt_Opciones(72)
        font = CambiarFuente(font, New Font("Arial", 7, FontStyle.Regular))
        ev.Graphics.DrawString("Teléfonos y Correos", font, Brushes.Black, CorX, CorY)
        CorY += font.GetHeight(ev.Graphics)
        font = CambiarFuente(font, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString(tili1.ToString & "    " & Vendedor1.ToString, font, Brushes.Black, CorX, CorY)
        CorY += font.GetHeight(ev.Graphics) + 3

        If Plt_Opciones(1) = 1 Then
            'ACUERDOS Y METODOS DE PAGO
            CorX = Plt_Opciones(22)
            font = CambiarFuente(font, New Font("Arial", 8, FontStyle.Regular))
            ev.Graphics.DrawString("Acuerdos y/o Metodos de Pago", font, Brushes.Black, CorX, CorY)
            CorY += font.GetHeight(ev.Graphics)


            font = CambiarFuente(font, New Font("Arial", 10, FontStyle.Bold))
            ev.Graphics.DrawString(Transportes1.ToString & "    " & cajasbulticos1.ToString & "    " & NdetallesExtras.ToString, font, Brushes.Black, CorX, CorY)
            CorY += font.GetHeight(ev.Graphics) + 8

        End If

        CorX = ev.MarginBounds.Left - 70

        ' Adds a configurable gap of Plt_Opciones(18) line heights before the item table.
        Cory += font.GetHeight(ev.Graphics) * Plt_Opciones(18)

        If Plt_Opciones(58) = 1 Then

            ' The header box is one line plus 2 high, measured with the font still active from the
            ' block above.
            ev.Graphics.DrawRectangle(Pens.Black, CorX, CorY, ancho, font.GetHeight(ev.Graphics) + 2)

        End If

        ' When Plt_Opciones(69) is not 0 the column titles are skipped and this configured size
        ' stays active until the row loop changes the font.
        font = CambiarFuente(font, New Font("Arial", Plt_Opciones(48), FontStyle.Bold))
        If Plt_Opciones(69) = 0 Then
            CorY += 2
            font = CambiarFuente(font, New Font("Arial", 7, FontStyle.Bold))

            ev.Graphics.DrawString("Cantidad", font, Brushes.Black, Plt_Opciones(33), CorY, format)

            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString("Código", font, Brushes.Black, Plt_Opciones(34), CorY)
            End If
            ev.Graphics.DrawString("Descripción", font, Brushes.Black, Plt_Opciones(35), CorY)

            If Plt_Opciones(32) = 1 Then
                ev.Graphics.DrawString(IVApais.ToString, font, Brushes.Black, Plt_Opciones(39), CorY, format)
            End If

            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString("Prts", font, Brushes.Black, Plt_Opciones(36), CorY)
            End If
            If Plt_Opciones(30) = 1 Then
                ev.Graphics.DrawString("Costo " & MonedaSe.ToString, font, Brushes.Black, Plt_Opciones(37), CorY, format)
            End If

            If Plt_Opciones(31) = 1 Then
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, font, Brushes.Black, Plt_Opciones(38), CorY, format)
            End If

            If Plt_Opciones(45) = 1 Then
                ev.Graphics.DrawString("Tipo", font, Brushes.Black, Plt_Opciones(46), CorY)
            End If
            Cory += font.GetHeight(ev.Graphics) + 7
        End If

        ' Do ... Loop While runs the body before testing, so at least one row is drawn per page.
        ' Rows are printed until the index passes maximoTotal or the page fills up.
        Do

            font = CambiarFuente(font, New Font("Arial", 7, FontStyle.Regular))

            Cory += 2

            font = CambiarFuente(font, New Font("Arial", 7, FontStyle.Bold))
            ' Cells are read by column index, then by row ItemsImpresos: 0 quantity, 1 code, 2
            ' description, 4, 5 cost, 6 subtotal, 7 type and 10 the tax percentage.
            ev.Graphics.DrawString(objtt.Item(0, ItemsImpresos).Value, font, Brushes.Black, Plt_Opciones(33), CorY, format)

            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(objtt.Item(1, ItemsImpresos).Value, font, Brushes.Black, Plt_Opciones(34), CorY) 'codigo
            End If

            Dim cortapalabra As String
            Dim alt_Item As Single
            Dim ret_item As Integer

            alt_Item = font.GetHeight(ev.Graphics)
            ' A description longer than Plt_Opciones(42) characters gets a two-line row. For
            ' example, with a limit of 30 and a 45-character text, alt_Item doubles and the next
            ' row starts two lines lower.
            ret_item = Len(objtt.Item(2, ItemsImpresos).Value)
            If ret_item > Plt_Opciones(42) Then
                alt_Item = font.GetHeight(ev.Graphics) * 2
            End If
            ' The description column width is the measured width of Plt_Opciones(42) capital E's
            ' in the current font, a wide letter used as a fixed width for that many characters.
            cortapalabra = StrDup(Plt_Opciones(42), "E")
            Dim cortavariable As SizeF
            cortavariable = ev.Graphics.MeasureString(cortapalabra, font)
            rectCli = New Rectangle(Plt_Opciones(35), CorY, Math.Round(cortavariable.Width), alt_Item)
            ev.Graphics.DrawString(objtt.Item(2, ItemsImpresos).Value, font, Brushes.Black, rectCli, format3)
            'descripcion
            If Plt_Opciones(32) = 1 Then
                ev.Graphics.DrawString(My_Formati(objtt.Item(10, ItemsImpresos).Value, decTot, 1) & " %", font, Brushes.Black, Plt_Opciones(39), CorY, format)
            End If

            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(objtt.Item(4, ItemsImpresos).Value, font, Brushes.Black, Plt_Opciones(36), CorY)
            End If

            If Plt_Opciones(30) = 1 Then
                ev.Graphics.DrawString(My_Formati(objtt.Item(5, ItemsImpresos).Value, decTot, 1), font, Brushes.Black, Plt_Opciones(37), CorY, format) 'precio
            End If
            If Plt_Opciones(31) = 1 Then
                ev.Graphics.DrawString(My_Formati(objtt.Item(6, ItemsImpresos).Value, decTot, 1), font, Brushes.Black, Plt_Opciones(38), CorY, format) 'sub total
            End If

            If Plt_Opciones(45) = 1 Then
                ev.Graphics.DrawString(objtt.Item(7, ItemsImpresos).Value, font, Brushes.Black, Plt_Opciones(46), CorY)
            End If
            ' ItemsImpresos is the overall row index across pages; ItemsActuales counts rows on
            ' the current page only.
            ItemsImpresos += 1
            ItemsActuales += 1
            'Aumento en uno
            CorY += alt_Item
            ' Stops 85 units above the bottom margin to leave room for the continuation line drawn
            ' in the Else branch.
            If CorY >= ev.MarginBounds.Bottom - 085 Then Exit Do
        Loop While ItemsImpresos <= maximoTotal

        ' Taken only once every row has been drawn; e.g. with maximoTotal 4, rows 0 to 4 print and
        ' ItemsImpresos ends at 5.
        If ItemsImpresos > maximoTotal Then
            ' Skips blank space for the unused rows so the totals sit at a fixed height; with
            ' maxItems 20 and 12 rows on this page it moves down 8 line heights.
            CorY += (maxItems - ItemsActuales) * font.GetHeight(ev.Graphics)

            CorX = ev.MarginBounds.Left - 70
            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, CorY, CorX + ancho, CorY)
            End If
            CorY += font.GetHeight(ev.Graphics)
            font = CambiarFuente(font, New Font("Arial", 8, FontStyle.Bold))

            CorX = Plt_Opciones(24)
            Dim cotY As Integer
            Dim mediaII As Integer
            ' cotY remembers where the totals start so the right-hand column, reset to it below,
            ' starts at the same height as the left one.
            cotY = Cory
            If Plt_Opciones(4) = 1 Then
                ' ItemsImpresos equals maximoTotal + 1 here, the number of rows printed across all
                ' pages.
                ev.Graphics.DrawString("Total Items / Renglones: " & ItemsImpresos, font, Brushes.Black, CorX, CorY)
                CorY += font.GetHeight(ev.Graphics) + 1
            End If

            ev.Graphics.DrawString("Total Productos / Articulos: " & mensajeNuevo1.ToString, font, Brushes.Black, CorX, CorY)
            CorY += font.GetHeight(ev.Graphics) + 1

            ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener " & MonedaSe.ToString & ": " & My_Formati(retIva, decTot, 1), font, Brushes.Black, CorX, CorY)
            CorY += font.GetHeight(ev.Graphics) + 1

            ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & ": " & My_Formati(retIslr, decTot, 1), font, Brushes.Black, CorX, CorY)
            CorY += font.GetHeight(ev.Graphics) + 1

            ' Assigning the halved value to an Integer rounds it, so an odd Plt_Opciones(23) loses
            ' its half. The shifted CorX only sets where the separator lines begin; the
            ' right-column text uses the fixed X values Plt_Opciones(82) and (84).
            mediaII = Math.Abs(Plt_Opciones(23)) / 2
            CorX = CorX + mediaII
            Cory = cotY

            font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Regular))
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, font, Brushes.Black, Plt_Opciones(82), CorY)
            font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Bold))
            ev.Graphics.DrawString(My_Formati(montoSub, decTot, 1), font, Brushes.Black, Plt_Opciones(25), CorY, format)
            CorY += font.GetHeight(ev.Graphics) + 2
            'total
            If be > 0 Then
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Regular))
                ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, font, Brushes.Black, Plt_Opciones(82), CorY)
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Bold))
                ev.Graphics.DrawString(My_Formati(be, decTot, 1), font, Brushes.Black, Plt_Opciones(84), CorY, format)
                CorY += font.GetHeight(ev.Graphics) + 2
            End If

            If b1 > 0 Then
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Regular))
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1, decTot, 1), font, Brushes.Black, Plt_Opciones(82), CorY)
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Bold))
                ev.Graphics.DrawString(My_Formati(i1, decTot, 1), font, Brushes.Black, Plt_Opciones(84), CorY, format)
                CorY += font.GetHeight(ev.Graphics) + 2
            End If

            If b2 > 0 Then
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Regular))
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2, decTot, 1), font, Brushes.Black, Plt_Opciones(82), CorY)
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Bold))
                ev.Graphics.DrawString(My_Formati(i2, decTot, 1), font, Brushes.Black, Plt_Opciones(84), CorY, format)
                CorY += font.GetHeight(ev.Graphics) + 2
            End If

            If b3 > 0 Then
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Regular))
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3, decTot, 1), font, Brushes.Black, Plt_Opciones(82), CorY)
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Bold))
                ev.Graphics.DrawString(My_Formati(i3, decTot, 1), font, Brushes.Black, Plt_Opciones(84), CorY, format)
                CorY += font.GetHeight(ev.Graphics) + 2
            End If

            If b4 > 0 Then
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Regular))
                ev.Graphics.DrawString("TOTAL " & DevTaxNameSTR(4) & " " & My_Formati(b4, decTot, 1), font, Brushes.Black, Plt_Opciones(84), CorY)
                font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Bold))
            End If

            font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Regular))

            ev.Graphics.DrawString("RETENIDO " & MonedaSe.ToString, font, Brushes.Black, Plt_Opciones(82), CorY)
            font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53), FontStyle.Bold))
            ' The amount withheld is the sum of the two withholdings listed in the left column.
            ev.Graphics.DrawString(My_Formati(retIva + retIslr, decTot, 1), font, Brushes.Black, Plt_Opciones(84), CorY, format)
            CorY += font.GetHeight(ev.Graphics) + 2

            font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53) + 2, FontStyle.Bold))
            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, CorY, ev.MarginBounds.Left - 70 + ancho, CorY)
            End If
            ' Half a line of space separates the rule from the larger TOTAL ORDEN line.
            CorY += font.GetHeight(ev.Graphics) / 2
            ev.Graphics.DrawString("TOTAL ORDEN " & MonedaSe.ToString, font, Brushes.Black, Plt_Opciones(83), CorY)
            font = CambiarFuente(font, New Font("Arial", Plt_Opciones(53) + 2, FontStyle.Bold))
            ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), font, Brushes.Black, Plt_Opciones(85), CorY, format)
            ' Plt_Opciones(60) sets how many line heights follow the grand total before the
            ' closing rule.
            CorY += font.GetHeight(ev.Graphics) * Plt_Opciones(60)
            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, CorY, ev.MarginBounds.Left - 70 + ancho, CorY)
            End If

            CorY += font.GetHeight(ev.Graphics)
            CorX = ev.MarginBounds.Left - 70
            font = CambiarFuente(font, New Font("Arial", 8, FontStyle.Regular))

            If Plt_Opciones(56) = 1 Then
                ' Conversion prints only when the order currency MonedaSe differs from Mone. It
                ' uses the rate of Monex1 when MonedaSe is Monex1, otherwise the rate of Monex2;
                ' e.g. 100 at a rate of 36.5 prints 3650.
                If Mone.ToString <> MonedaSe.ToString Then
                    If MonedaSe.ToString = Monex1.ToString Then
                        ev.Graphics.DrawString("Total General en Moneda Nacional " & Mone.ToString & " " & My_Formati(montoApagar1 * DevMonedaValorcambioInternaDBL(Monex1.ToString), decTot, 1) & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex1.ToString) & " Por " & MonedaSe.ToString, font, Brushes.Black, CorX, CorY)
                    Else
                        ev.Graphics.DrawString("Total General en Moneda Nacional " & Mone.ToString & " " & My_Formati(montoApagar1 * DevMonedaValorcambioInternaDBL(Monex2.ToString), decTot, 1) & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex2.ToString) & " Por " & MonedaSe.ToString, font, Brushes.Black, CorX, CorY)
                    End If
                    CorY += font.GetHeight(ev.Graphics) + 2
                End If
            End If

            If Plt_Opciones(2) = 1 Then

                font = CambiarFuente(font, New Font("Arial", 9, FontStyle.Bold))
                ' Num2Text spells out montoApagar1, the same grand total shown above.
                ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(montoApagar1), font, Brushes.Black, CorX, CorY)
                CorY += font.GetHeight(ev.Graphics) + 1

            End If

            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, CorY, CorX + ancho, CorY)
            End If

            If Plt_Opciones(16) = 1 Then
                Try
                    CorY += font.GetHeight(ev.Graphics)
                    Dim Lan_code As Int16 = 100
                    Dim Lan_code1 As Int16 = 50
                    Dim Sal_bar1 As Integer
                    ' Centres a 100 by 50 barcode; with Width 650 it gives (710 / 2) - 50 = 305 to
                    ' the right of CorX.
                    Sal_bar1 = (((ev.MarginBounds.Width + 60) / 2) - (Lan_code / 2))
                    ' Any exception while building or drawing the barcode is caught and ignored,
                    ' so the page still finishes without it.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + Sal_bar1, CorY, Lan_code, Lan_code1)
                    CorY += Lan_code1
                Catch ex As Exception

                End Try
            End If


            ' Clears the row counters and page number so a later print run starts again from row 0
            ' on page 1.
            ItemsImpresos = 0
            page1 = 1
            ItemsActuales = 0
            CorX = 0
            CorY = 20
            ' False ends the print job after this page.
            ev.HasMorePages = False
        Else

            font = CambiarFuente(font, New Font("Arial", 8, FontStyle.Bold))
            ' Printed at the Y where the row loop stopped, below the last row drawn.
            ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ",
                                             font,
                                             System.Drawing.Brushes.Black, CorX, CorY)
            ' Only the per-page counter is cleared; ItemsImpresos keeps its value so the next
            ' PrintPage call resumes at the first row not yet printed.
            ItemsActuales = 0
            CorY = 20
            page1 += 1
            ' True makes the print job raise PrintPage again, which calls this handler for the
            ' next page.
            ev.HasMorePages = True
        End If
        ' Disposes only the font active at the end; the fonts passed through CambiarFuente earlier
        ' are handled by that call.
        font.Dispose()

    End Sub


End Class
