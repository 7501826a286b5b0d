' Prints a goods-receipt document built from a grid-like object of line items, either straight to
' a chosen printer or through a print preview window. RecepciiondeMercancia copies every header
' text, amount and tax band into fields of the partial class, resets the row and page cursors, and
' attaches RecepciiondeMercancia_leg to the PrintPage event. The handler reads only those fields.
' Each page repeats the company and supplier header and the column titles, then draws rows from
' ItemsImpresos onward until the page fills, and it requests another page until every row is out.
' Only the last page draws the totals block, after which the handler resets the cursors so the
' same document can be rendered again.
Imports System.Text
Imports System.Drawing.Printing

Partial Public Class Facturacion

    ''' <summary>
    ''' Returns True when pages were sent to the printer or the preview was shown, and False when
    ''' the print dialog is cancelled or printing throws. VeroImprimir False takes the
    ''' printer-dialog path and True takes the preview path. Obji must expose Rows and Item(column,
    ''' row) like a grid, since rows are read by column index. The amounts are only stored for
    ''' drawing and none is recomputed here.
    ''' </summary>
    Public Function RecepciiondeMercancia(ByVal nrft As String, ByVal det_Pago As String,
                                   ByVal Obji As Object, ByVal SubTotal As Double,
                                   ByVal MontoTotalPropio As Double,
                                   ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                   ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                                   ByVal FechaEmite As String, ByVal FechaVence As String, ByVal emailprov As String,
                                   ByVal MedioPagoA As String, ByVal Nrefpago As String, ByVal DetalleExtrapago As String,
                                   ByVal Mipago As Double, ByVal mensajeNuevo As String,
                                   ByVal PedNum As Integer,
                                   ByVal b1a As Double,
                                   ByVal b2a As Double,
                                   ByVal b3a As Double,
                                   ByVal b4a As Double,
                                   ByVal bea As Double,
                                   ByVal i1a As Double,
                                   ByVal i2a As Double,
                                   ByVal i3a As Double,
                                   ByVal MoneD As String, ByVal MoneTCambio As Double,
                                   ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal nobservaciones As String,
                                   ByVal VeroImprimir As Boolean) As Boolean

        ' The handler resumes from ItemsImpresos and positions text from Cory, so both must be
        ' reset before the first page event, or rows from a previous run would be skipped.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        'determinar las columnas
        objtt = Obji

        'La variable se hace global para no copiar constantemente
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim clix As Boolean
        Dim qdemo As String = ""
        ' When Ltrue is False and LdemoX is not 2, the supplier name gets a "DEMO " prefix before
        ' being upper-cased, and the prefix shows on the printed supplier line.
        If Ltrue = False And LdemoX <> 2 Then qdemo = "DEMO "
        clinti1.Append(qdemo & clinti.ToUpper)

        ' Each StringBuilder field is emptied before appending, otherwise text left from a
        ' previous document would stay in front of the new value.
        cii1.Length = 0 : cii1.Append(cii)
        diri1.Length = 0 : diri1.Append(diri)
        tili1.Length = 0 : tili1.Append(tili)
        FechaEmite1.Length = 0 : FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0 : FechaVence1.Append(FechaVence)
        Vendedor1.Length = 0 : Vendedor1.Append(emailprov)
        Transportes1.Length = 0 : Transportes1.Append(MedioPagoA)
        cajasbulticos1.Length = 0 : cajasbulticos1.Append(Nrefpago)
        mensajeNuevo1.Length = 0 : mensajeNuevo1.Append(mensajeNuevo)
        NdetallesExtras.Length = 0 : NdetallesExtras.Append(DetalleExtrapago)

        LocalVmoneda1 = MoneTCambio

        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        retIva = retencionIva
        retIslr = retencionislr
        Mipago1 = Mipago
        MonedaSe.Length = 0 : MonedaSe.Append(MoneD)
        b1 = b1a
        b2 = b2a
        b3 = b3a
        b4 = b4a
        be = bea
        i1 = i1a
        i2 = i2a
        i3 = i3a
        Cond_pago1 = Cond_pago
        PedNum1 = nrft
        page1 = 1

        ' Index of the last row, so the handler stops once ItemsImpresos passes it. With 3 rows it
        ' is 2, and after rows 0, 1 and 2 are drawn, ItemsImpresos is 3 and the totals are drawn.
        maximoTotal = objtt.Rows.Count - 1

        CuponDesco.Length = 0
        CuponDesco.Append(nobservaciones)

        Dim printdoc As New PrintDocument

        If VeroImprimir = False Then

            Try
                Dim defaultPageSettings As New PageSettings
                Dim preview As New PrintPreviewDialog
                Dim pdi As New PrintDialog
                pdi.UseEXDialog = True
                printdoc.DefaultPageSettings = defaultPageSettings
                pdi.Document = printdoc
                Dim dr As DialogResult = pdi.ShowDialog
                pdi.Dispose()
                preview.Dispose()
                ' The handler is attached only on OK, so a cancelled dialog prints nothing and
                ' clix keeps its default False.
                If dr = DialogResult.OK Then
                    AddHandler printdoc.PrintPage, AddressOf RecepciiondeMercancia_leg

                    printdoc.DefaultPageSettings.Landscape = False
                    ' StandardPrintController renders the pages without a progress window. Print
                    ' runs synchronously, raising PrintPage once per page until the handler sets
                    ' HasMorePages to False.
                    printdoc.PrintController = New StandardPrintController
                    printdoc.Print()
                    clix = True
                End If
            Catch ex As Exception
                ' On failure the full exception text is shown and the function returns False.
                MsgBox("No se puede imprimir, Error " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                clix = False
            End Try

        Else

            Try
                Dim defaultPageSettings As New PageSettings
                Dim preview As New PrintPreviewDialog
                printdoc.DefaultPageSettings.Landscape = False
                printdoc.DefaultPageSettings = defaultPageSettings

                AddHandler printdoc.PrintPage, AddressOf RecepciiondeMercancia_leg

                preview.Document = printdoc
                preview.Document.DefaultPageSettings.Landscape = False
                ' The preview raises PrintPage to build its pages, and raises it again if the user
                ' prints from the window, which is why the handler resets its cursors after the
                ' last page. clix becomes True even if the user only closes the window.
                preview.ShowDialog()
                clix = True
                preview.Dispose()
            Catch ex As Exception
                ' In this branch an exception shows only its message, and clix stays False.
                MessageBox.Show(ex.Message)
            End Try

        End If


        Return clix
    End Function

    ''' <summary>
    ''' Draws one page per call from the shared fields. Cory is the running vertical position,
    ''' increased after each line by the font height plus a small gap. Right-aligned text uses ali
    ''' anchored at MarginBounds.Width + 140, and every horizontal rule ends at the same x, so that
    ''' value acts as the right edge of the layout.
    ''' </summary>
    Private Sub RecepciiondeMercancia_leg(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim ali As New StringFormat
        Dim fntx As New Font("Arial", 8, FontStyle.Bold)
        Dim alini As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        alini.Alignment = StringAlignment.Near
        ali.Alignment = StringAlignment.Far

        Cory = 20
        ' Header text starts 70 units left of the left margin; the column section below switches
        ' to fixed absolute positions.
        CorX = ev.MarginBounds.Left - 70

        'linea central
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, 5, 5, ev.MarginBounds.Width + 190, ev.MarginBounds.Bottom + 60)

        ' Datos Principales de la empresa Facturante
        'Nombre, direcciones, etc
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX,
                                                  Val(Plt_Opciones(9)),
                                                  Val(Plt_Opciones(40)),
                                                  Val(Plt_Opciones(41)),
                                                  Val(Plt_Opciones(44)))

        ' El numero de la factura
        ' el numero de la página
        Cory += fntx.GetHeight(ev.Graphics) + 15
        ' Title, date and page number are all right-aligned at Width + 140.
        fntx = New Font("Arial", 12, FontStyle.Bold)
        Dim salefTitle As String
        ' PedNum1 was filled from the string nrft, not from the integer PedNum parameter.
        salefTitle = "Recepción de Mercancias # " & PedNum1
        ev.Graphics.DrawString(salefTitle, fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
        ' La Fecha
        Cory += fntx.GetHeight(ev.Graphics) + 2
        fntx = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha " & FechaEmite1.ToString, fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
        Cory += fntx.GetHeight(ev.Graphics) + 1
        fntx = New Font("Arial", 7, FontStyle.Bold)

        ' la página 
        ev.Graphics.DrawString("Página " & page1, fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)

        Cory += fntx.GetHeight(ev.Graphics) + 2
        Cory += 2
        ' datos del proveedor
        fntx = New Font("Arial", 7, FontStyle.Regular)
        ' raz social
        ev.Graphics.DrawString("Proveedor", fntx, Brushes.Black, CorX, Cory)
        Cory += fntx.GetHeight(ev.Graphics)
        fntx = New Font("Arial", 10, FontStyle.Bold)
        ' Joins IDpais, the supplier id from cii and the supplier name, which may carry the DEMO
        ' prefix.
        ev.Graphics.DrawString(IDpais.ToString & " " & cii1.ToString & " - " & clinti1.ToString, fntx, Brushes.Black, CorX, Cory)

        ' direccion
        Cory += fntx.GetHeight(ev.Graphics) + 2
        fntx = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", fntx, Brushes.Black, CorX, Cory)
        Cory += fntx.GetHeight(ev.Graphics)
        fntx = New Font("Arial", 8, FontStyle.Bold)
        ' The address wraps within the width from CorX to Width + 160 in a box two font heights
        ' tall. Because alini has NoClip, extra lines are still drawn. The next step measures the
        ' wrapped text with the same width so that Cory moves past every line, by at least one
        ' font height.
        Dim tamañomaxi = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 160 - CorX, Val(fntx.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString(diri1.ToString.ToUpper, fntx, Brushes.Black, tamañomaxi, alini)


        ' los telefo
        Cory += Math.Max(fntx.GetHeight(ev.Graphics), ev.Graphics.MeasureString(diri1.ToString.ToUpper, fntx, tamañomaxi.Width, alini).Height) + 2
        fntx = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", fntx, Brushes.Black, CorX, Cory)
        Cory += fntx.GetHeight(ev.Graphics)
        fntx = New Font("Arial", 9, FontStyle.Bold)
        ' Phones come from tili and emails from emailprov, which is stored in Vendedor1.
        ev.Graphics.DrawString(tili1.ToString & "  /////  " & Vendedor1.ToString, fntx, Brushes.Black, CorX, Cory)


        Cory += fntx.GetHeight(ev.Graphics) + 3
        fntx = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Acuerdos y/o Metodos de Pago", fntx, Brushes.Black, CorX, Cory)
        Cory += fntx.GetHeight(ev.Graphics)
        fntx = New Font("Arial", 10, FontStyle.Bold)
        ' Transportes1, cajasbulticos1 and NdetallesExtras hold MedioPagoA, Nrefpago and
        ' DetalleExtrapago, so this line shows method, reference and extra detail separated by
        ' ///.
        ev.Graphics.DrawString(Transportes1.ToString & "  ///  " & cajasbulticos1.ToString & "  ///  " & NdetallesExtras.ToString, fntx, Brushes.Black, CorX, Cory)

        'margen izq
        Cory += fntx.GetHeight(ev.Graphics) + 8

        ' Box around the column titles, one line of the 10-point font plus 2 tall; the titles
        ' start 2 units inside it.
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 140, fntx.GetHeight(ev.Graphics) + 2)
        Cory += 2

        fntx = New Font("Arial", 7, FontStyle.Bold)
        ' Column x positions are absolute. Quantity is right-aligned at 90, code starts at 110,
        ' description at 210, tax percent is right-aligned at 560, Prts starts at 570, cost is
        ' right-aligned at 700, subtotal is right-aligned at 800 and type starts at 810. The row
        ' loop repeats the same increments, so any change here must be mirrored there.
        CorX = 90


        ev.Graphics.DrawString("Cantidad", fntx, Brushes.Black, CorX, Cory, ali)
        CorX += 20
        ev.Graphics.DrawString("Código", fntx, Brushes.Black, CorX, Cory)
        CorX += 100
        ev.Graphics.DrawString("Descripción", fntx, Brushes.Black, CorX, Cory)
        CorX += 350
        ev.Graphics.DrawString(IVApais.ToString, fntx, Brushes.Black, CorX, Cory, ali)
        CorX += 10
        ev.Graphics.DrawString("Prts", fntx, Brushes.Black, CorX, Cory)
        CorX += 130
        ev.Graphics.DrawString("Costo " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory, ali)
        CorX += 100
        ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory, ali)
        CorX += 10
        ev.Graphics.DrawString("Tipo", fntx, Brushes.Black, CorX, Cory)
        Cory += fntx.GetHeight(ev.Graphics) + 7


        ' imprimiendo lo de DGW2
        Dim alturaCon As Integer
        Dim renglones As Integer
        ' Being Do...Loop Until, each page draws at least one row before the test. The loop ends
        ' when Cory reaches 85 units above the bottom margin, or after the last row.
        Do

            fntx = CambiarFuente(fntx, New Font("Arial", 7, FontStyle.Regular))
            CorX = 90

            ' Grid columns used are 0 quantity, 1 code cut to 15 characters, 2 description, 10 tax
            ' percent, 4 Prts, 5 cost, 6 subtotal and 7 type.
            ev.Graphics.DrawString(objtt.Item(0, ItemsImpresos).Value, fntx, Brushes.Black, CorX, Cory, ali)
            CorX += 20
            ev.Graphics.DrawString(Strings.Left(objtt.Item(1, ItemsImpresos).Value, 15), fntx, Brushes.Black, CorX, Cory)
            CorX += 100
            ' A description over 55 characters gets a two-line box, and the row advances by one
            ' font height plus 13 instead of plus 1. With a font height of 11, that row takes 24
            ' units against 12 for a short description.
            If CStr(objtt.Item(2, ItemsImpresos).Value).Length > 55 Then
                alturaCon = fntx.GetHeight(ev.Graphics) * 2
                renglones = 13
            Else
                alturaCon = fntx.GetHeight(ev.Graphics)
                renglones = 1
            End If

            ' The description wraps inside a box 290 wide, while the next column starts 350 from
            ' the description's left edge.
            Dim tamañoL = New Rectangle(CorX, Cory, 290, alturaCon)
            ev.Graphics.DrawString(objtt.Item(2, ItemsImpresos).Value, fntx, Brushes.Black, tamañoL, alini)
            CorX += 350
            ev.Graphics.DrawString(My_Formati(objtt.Item(10, ItemsImpresos).Value, decTot, 1) & " %", fntx, Brushes.Black, CorX, Cory, ali)
            CorX += 10
            ev.Graphics.DrawString(objtt.Item(4, ItemsImpresos).Value, fntx, Brushes.Black, CorX, Cory)
            CorX += 130
            ev.Graphics.DrawString(My_Formati(objtt.Item(5, ItemsImpresos).Value, decTot, 1), fntx, Brushes.Black, CorX, Cory, ali)
            CorX += 100

            ev.Graphics.DrawString(My_Formati(objtt.Item(6, ItemsImpresos).Value, decTot, 1), fntx, Brushes.Black, CorX, Cory, ali)
            CorX += 10
            ev.Graphics.DrawString(objtt.Item(7, ItemsImpresos).Value, fntx, Brushes.Black, CorX, Cory)
            ' ItemsImpresos counts rows across all pages and is also the index of the next row to
            ' draw; ItemsActuales counts rows on the current page only.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += fntx.GetHeight(ev.Graphics) + renglones

        Loop Until Cory >= ev.MarginBounds.Bottom - 85 OrElse ItemsImpresos > maximoTotal


        ' True only once the last row is drawn, so the totals block appears only on the final
        ' page.
        If ItemsImpresos > maximoTotal Then
            CorX = ev.MarginBounds.Left - 70
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 140, Cory)

            ' El total de items o renglones
            Cory += fntx.GetHeight(ev.Graphics) / 2
            fntx = New Font("Arial", 8, FontStyle.Bold)
            ' CoryEx keeps the top of the totals block, so the right-hand amounts column starts
            ' level with the left-hand counts.
            Dim CoryEx = Cory
            ' Here ItemsImpresos equals the row count, because it is reset only after this block.
            ev.Graphics.DrawString("Total Items / Renglones " & ItemsImpresos, fntx, Brushes.Black, CorX, Cory)
            Cory += fntx.GetHeight(ev.Graphics) + 1
            ev.Graphics.DrawString("Total Productos / Articulos " & mensajeNuevo1.ToString, fntx, Brushes.Black, CorX, Cory)
            Cory += fntx.GetHeight(ev.Graphics) + 1

            Dim mand As String
            mand = My_Formati(retIva, decTot, 1)
            ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener " & MonedaSe.ToString & " " & mand, fntx, Brushes.Black, CorX, Cory)
            Cory += fntx.GetHeight(ev.Graphics) + 1
            mand = My_Formati(retIslr, decTot, 1)
            ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & " " & mand, fntx, Brushes.Black, CorX, Cory)
            Cory += fntx.GetHeight(ev.Graphics) + 1
            ' The amounts column starts half of Width + 140 to the right of the left column. A
            ' margin width of 650 gives 395, rounded to an integer by the assignment.
            Dim rsumna As Integer = Math.Abs(ev.MarginBounds.Width + 140) / 2
            CorX += rsumna
            Cory = CoryEx
            fntx = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("SUB TOTAL " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory)

            fntx = New Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(montoSub, decTot, 1), fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)

            Cory += fntx.GetHeight(ev.Graphics) + 2



            ' Each band line prints only when its base is above zero. The label carries the rate
            ' from Iva1 to Iva3 and the base, and the tax amount from i1 to i3 is right-aligned.
            If be > 0 Then

                fntx = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("TOTAL EXENTO " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory)
                fntx = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(be, decTot, 1), fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
                Cory += fntx.GetHeight(ev.Graphics) + 2
            End If

            If b1 > 0 Then
                fntx = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1, decTot, 1), fntx, Brushes.Black, CorX, Cory)
                fntx = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i1, decTot, 1), fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
                Cory += fntx.GetHeight(ev.Graphics) + 2
            End If
            If b2 > 0 Then
                fntx = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2, decTot, 1), fntx, Brushes.Black, CorX, Cory)
                fntx = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i2, decTot, 1), fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
                Cory += fntx.GetHeight(ev.Graphics) + 2
            End If
            If b3 > 0 Then
                fntx = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3, decTot, 1), fntx, Brushes.Black, CorX, Cory)
                fntx = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i3, decTot, 1), fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
                Cory += fntx.GetHeight(ev.Graphics) + 2
            End If
            ' The fourth band shows only the name from DevTaxNameSTR(4) and its base, with no
            ' right-hand amount.
            If b4 > 0 Then
                fntx = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("TOTAL " & DevTaxNameSTR(4) & " " & My_Formati(b4, decTot, 1), fntx, Brushes.Black, CorX, Cory)
                Cory += fntx.GetHeight(ev.Graphics) + 2
            End If


            fntx = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("RETENIDO " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory)
            fntx = New Font("Arial", 9, FontStyle.Bold)
            ' The retained figure is retIva plus retIslr. It is shown but not subtracted here;
            ' TOTAL ORDEN prints montoApagar1 exactly as passed in.
            ev.Graphics.DrawString(My_Formati((retIva + retIslr), decTot, 1), fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
            Cory += fntx.GetHeight(ev.Graphics) + 2

            fntx = New Font("Arial", 12, FontStyle.Bold)

            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 140, Cory)
            Cory += fntx.GetHeight(ev.Graphics) / 2
            ev.Graphics.DrawString("TOTAL ORDEN " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory)
            fntx = New Font("Arial", 13, FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), fntx, Brushes.Black, ev.MarginBounds.Width + 140, Cory, ali)
            Cory += fntx.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 140, Cory)
            Cory += fntx.GetHeight(ev.Graphics) / 2
            ' CorX returns to the left edge so the following lines span the full width.
            CorX = ev.MarginBounds.Left - 70
            ' When MonedaSe differs from Mone, the total is multiplied by the rate
            ' DevMonedaValorcambioInternaDBL returns for Monex1 if MonedaSe matches it, otherwise
            ' for Monex2, and that rate is printed too. A total of 100 at a rate of 40 prints
            ' 4000. The rate comes from that call, not from LocalVmoneda1.
            If Mone.ToString <> MonedaSe.ToString Then
                If MonedaSe.ToString = Monex1.ToString Then
                    ev.Graphics.DrawString("Total General en Moneda Nacional " & Mone.ToString & " " & My_Formati(montoApagar1 * DevMonedaValorcambioInternaDBL(Monex1.ToString), decTot, 1) & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex1.ToString) & " Por " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory)
                Else
                    ev.Graphics.DrawString("Total General en Moneda Nacional " & Mone.ToString & " " & My_Formati(montoApagar1 * DevMonedaValorcambioInternaDBL(Monex2.ToString), decTot, 1) & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex2.ToString) & " Por " & MonedaSe.ToString, fntx, Brushes.Black, CorX, Cory)

                End If

                Cory += fntx.GetHeight(ev.Graphics) + 2
            End If

            fntx = New Font("Arial", 9, FontStyle.Bold)
            ' The total is written out in words by Num2Text, after the currency name.
            ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(montoApagar1), fntx, Brushes.Black, CorX, Cory)
            Cory += fntx.GetHeight(ev.Graphics) + 1
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 140, Cory)


            ' Observations from nobservaciones print only when non-empty, in a box 50 high across
            ' the full width, wrapped with NoClip.
            If CuponDesco.ToString = "" Then
            Else
                Cory += fntx.GetHeight(ev.Graphics) + 1
                Dim rectx = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 140, 50)
                fntx = New Font("Arial", 7, FontStyle.Regular)
                ev.Graphics.DrawString(CuponDesco.ToString, fntx, Brushes.Black, rectx, alini)
                Cory += 20
            End If


            ' Resets the row cursor and page number, so a new run of the same document, such as
            ' printing from the preview window, starts again at row 0 on page 1.
            ItemsImpresos = 0
            page1 = 1
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            ' Not the last page: notes how many rows are out so far, puts Cory back to the top and
            ' increments page1 so the next call redraws the header with the next number.
            ' ItemsImpresos is kept so printing resumes at the next row.
            ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ItemsActuales = 0
            Cory = 20
            page1 += 1
            ev.HasMorePages = True
        End If

        fntx.Dispose()
    End Sub
End Class
