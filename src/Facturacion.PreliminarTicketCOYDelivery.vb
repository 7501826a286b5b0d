' Prints a pre-invoice "PRESUPUESTO" ticket and sends delivery tickets to a chosen printer, both
' by drawing onto a PrintDocument page. PreliminarTicket_CO is a PrintPage handler: it reads the
' grid in objtt, the totals and the text fields held by the class, and draws header, item rows,
' tax blocks, totals and footer in one page. It moves down the page by adding each font's line
' height to CorY. DeliveryPrint fills the shared fields (objtt, maximoTotal, FechaEmite1,
' mensajeNuevo1, montoApagar1, ItemsImpresos, CorX, CorY) and then prints through the Delivery_PRT
' handler. Whichever handler runs must find these fields set first, and this one resets its
' counters and coordinates when it finishes.
Imports System.Xml.XPath
Imports System.Security.Cryptography
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography.X509Certificates
Imports DFiscalCOM
Imports System.Drawing.Printing

Partial Public Class Facturacion

#Region "print coor"
    ''' <summary>
    ''' Draws the whole ticket on one page. Text placed at x = ancho with the dibujo format (Far
    ''' alignment) is right-aligned to the paper width, and text placed at x = 0 or CorX is
    ''' left-aligned.
    ''' </summary>
    Private Sub PreliminarTicket_CO(sender As Object, ByVal ev As PrintPageEventArgs)
        Dim fuente1 As String = "Arial"
        Dim Fuente As New Drawing.Font(fuente1, 8, Drawing.FontStyle.Bold)
        Dim dibujo As New Drawing.StringFormat
        Dim format1 As New Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
        Dim format2 As New Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
        format1.Alignment = StringAlignment.Center
        format2.Alignment = StringAlignment.Near
        dibujo.Alignment = StringAlignment.Far

        ' The top margin comes from a configuration entry in steps of 20 units, and it replaces
        ' any value CorY already held.
        CorY = Plt_Opciones(17) * 20
        CorX = 0

        Dim tamLetra As Short = 40
        Dim ancho As Integer = 280

        ' tipoTicket 0 keeps 40 characters across 280 units, and 1 uses 30 characters across 204
        ' units. Any other value keeps the defaults of 40 and 280.
        If tipoTicket = 0 Then
            tamLetra = 40
        ElseIf tipoTicket = 1 Then
            tamLetra = 30
            ancho = 204
        End If

        'imprimo MEMBRETE
        CorY = TituloReportesTicket_Best(ev, CorY, CorX, tamLetra, ancho, CByte(Val(Plt_Opciones(44))))


        'imprimo TITULO DE TICKET ******************************************************
        Fuente = CambiarFuente(Fuente, New Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold))

        ' The title and the detail text are centred (format1) inside a box as wide as the paper
        ' and one line tall.
        Dim rect_area1 As New Rectangle(CorX, CorY, ancho, CInt(Fuente.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString("PRESUPUESTO", Fuente, Drawing.Brushes.Black, rect_area1, format1)
        CorY += Fuente.GetHeight(ev.Graphics)
        rect_area1 = New Rectangle(CorX, CorY, ancho, CInt(Fuente.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(mensajeNuevo1.ToString, Fuente, Drawing.Brushes.Black, rect_area1, format1)

        ' The extra 10 units leave a gap below the title block.
        CorY += Fuente.GetHeight(ev.Graphics) + 10

        Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 9, System.Drawing.FontStyle.Bold))
        ev.Graphics.DrawString("Numero de Secuencia # " & NlocalDoc1, Fuente, Brushes.Black, CInt(ancho), Cory, dibujo)
        CorY += Fuente.GetHeight(ev.Graphics)
        Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, System.Drawing.FontStyle.Bold))
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, Fuente, Brushes.Black, CInt(ancho), Cory, dibujo)
        CorY += Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Hora: " & Format(TimeOfDay, "hh:mm tt"), Fuente, Brushes.Black, CInt(ancho), Cory, dibujo)
        CorY += Fuente.GetHeight(ev.Graphics)

        ' Strings.Left trims each header line to the character width so it fits on the narrower
        ' paper.
        ev.Graphics.DrawString(Strings.Left(" " & mensajeNuevo1.ToString, tamLetra), Fuente, Brushes.Black, 0, CorY)
        CorY += Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Strings.Left(" " & MesoneroName.ToString & " " & Vendedor1.ToString, tamLetra), Fuente, Brushes.Black, 0, CorY)


        CorY += Fuente.GetHeight(ev.Graphics)
        Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, System.Drawing.FontStyle.Bold))
        ev.Graphics.DrawLine(Pens.Black, 0, CorY, ancho, CorY)
        CorY += Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("DETALLE DE PRODUCTOS " & "", Fuente, Drawing.Brushes.Black, CorX, CorY)
        ev.Graphics.DrawString("PRECIO", Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
        ev.Graphics.DrawLine(Pens.Black, 0, CorY, ancho, CorY)

        CorY += Fuente.GetHeight(ev.Graphics)
        Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, System.Drawing.FontStyle.Regular))
        ' Prints grid rows from the current ItemsImpresos up to maximoTotal inclusive. If
        ' maximoTotal is -1 (an empty grid), no rows print.
        While ItemsImpresos <= maximoTotal
            ' The code and description (columns 0 and 2) are padded and then cut to tamLetra - 14
            ' characters, which is 26 characters for width 40 and 16 for width 30. This leaves
            ' room for the right-aligned price from column 4.
            ev.Graphics.DrawString(Strings.Left(objtt.Item(0, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value & Strings.Space(tamLetra - 14), tamLetra - 14), Fuente, Drawing.Brushes.Black, 0, CorY)
            ev.Graphics.DrawString(objtt.Item(4, ItemsImpresos).Value, Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            'DESCRPICION 2 LINEAS
            CorY += Fuente.GetHeight(ev.Graphics)

            ' Columns 12, 13 and 14 each add an extra "***" line when the cell is not empty. Only
            ' the text after the first "|" is printed, cut to 40 characters, so a non-empty cell
            ' is expected to contain a "|".
            If objtt.Item(12, ItemsImpresos).Value <> "" Then
                Dim line0 As String() = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(line0(1), 40), Fuente, Drawing.Brushes.Black, 0, CorY)
                CorY += Fuente.GetHeight(ev.Graphics)

            End If


            'imprimo las observaciones
            If objtt.Item(13, ItemsImpresos).Value <> "" Then
                Dim line As String() = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(line(1), 40), Fuente, Drawing.Brushes.Black, 0, CorY)
                CorY += Fuente.GetHeight(ev.Graphics)
            End If

            If objtt.Item(14, ItemsImpresos).Value <> "" Then
                Dim line3 As String() = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(line3(1), 40), Fuente, Drawing.Brushes.Black, 0, CorY)
                CorY += Fuente.GetHeight(ev.Graphics)
            End If

            ' ItemsImpresos drives the loop, and ItemsActuales counts the same rows for other
            ' code.
            ItemsImpresos += 1
            ItemsActuales += 1

        End While
        ev.Graphics.DrawLine(Pens.Black, 0, CorY, ancho, CorY)
        CorY += Fuente.GetHeight(ev.Graphics)

        ' Right(Space(15) & value, 15) pads the formatted amount on the left to a fixed 15
        ' characters so the amounts line up.
        ev.Graphics.DrawString("SUB TOTAL " & Mone.ToString & " " & Strings.Right(Strings.Space(15) & My_Formati((CDbl(montoSub)), decTot, 1), 15), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)

        CorY += Fuente.GetHeight(ev.Graphics)

        ' The discount line appears only when a discount exists, and it shows the percentage
        ' prdes1 beside the amount.
        If Tot_Desc1 > 0 Then
            ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % " & Strings.Right(Strings.Space(15) & My_Formati((CDbl(Tot_Desc1)), decTot, 1), 15), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            CorY += Fuente.GetHeight(ev.Graphics)

        End If

        ' Each of the three tax rates gets a taxable-base line (b1, b2, b3) and a tax line (i1,
        ' i2, i3), but only when that rate's tax amount is above zero. Both amounts are converted
        ' through LTmonedaCH before they are formatted.
        If i1 > 0 Then
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 7, Drawing.FontStyle.Bold))
            ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " & Mone.ToString, Fuente, Drawing.Brushes.Black, 0, CorY)
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, Drawing.FontStyle.Regular))
            ev.Graphics.DrawString(My_Formati((CDbl(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString))), decTot, 1), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            CorY += Fuente.GetHeight(ev.Graphics)
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 7, Drawing.FontStyle.Bold))
            ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % " & Mone.ToString, Fuente, Drawing.Brushes.Black, 0, CorY)
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, Drawing.FontStyle.Regular))
            ev.Graphics.DrawString(My_Formati((CDbl(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString))), decTot, 1), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            CorY += Fuente.GetHeight(ev.Graphics)

        End If


        If i2 > 0 Then
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 7, Drawing.FontStyle.Bold))
            ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " & Mone.ToString, Fuente, Drawing.Brushes.Black, 0, CorY)
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, Drawing.FontStyle.Regular))
            ev.Graphics.DrawString(My_Formati((CDbl(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString))), decTot, 1), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            CorY += Fuente.GetHeight(ev.Graphics)


            Dim vs As String
            vs = IVApais.ToString
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 7, Drawing.FontStyle.Bold))
            ev.Graphics.DrawString(vs & " " & Iva2 & " % " & Mone.ToString, Fuente, Drawing.Brushes.Black, 0, CorY)
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, Drawing.FontStyle.Regular))
            ev.Graphics.DrawString(My_Formati((CDbl(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString))), decTot, 1), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            CorY += Fuente.GetHeight(ev.Graphics)

        End If
        If i3 > 0 Then
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 7, Drawing.FontStyle.Bold))
            ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " & Mone.ToString, Fuente, Drawing.Brushes.Black, 0, CorY)
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, Drawing.FontStyle.Regular))
            ev.Graphics.DrawString(My_Formati((CDbl(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString))), decTot, 1), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            CorY += Fuente.GetHeight(ev.Graphics)


            Dim vh As String
            vh = IVApais.ToString

            ' For the third rate only, the tax label is replaced by "IPO CONSUMO" when
            ' MyCodeCountry equals 170.
            If MyCodeCountry = 170 Then
                vh = "IPO CONSUMO"
            End If

            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 7, Drawing.FontStyle.Bold))
            ev.Graphics.DrawString(vh & " " & Iva3 & " % " & Mone.ToString, Fuente, Drawing.Brushes.Black, 0, CorY)
            Fuente = CambiarFuente(Fuente, New Drawing.Font(fuente1, 8, Drawing.FontStyle.Regular))
            ev.Graphics.DrawString(My_Formati((CDbl(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString))), decTot, 1), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
            CorY += Fuente.GetHeight(ev.Graphics)

        End If
        ' The total before the tip is the amount to pay minus the surcharge; for example, 115 - 10
        ' prints 105.
        ev.Graphics.DrawString("TOTAL  S/PROPINA " & Mone.ToString & " " & Strings.Right(Strings.Space(15) & My_Formati(((montoApagar1) - Tot_Recargo1), decTot, 1), 15), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)
        CorY += Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(StrDup(tamLetra, "-"), Fuente, Drawing.Brushes.Black, 0, CorY)


        CorY += Fuente.GetHeight(ev.Graphics)

        ' The voluntary-tip line, with its percentage prRec1, appears only when the surcharge is
        ' positive.
        If Tot_Recargo1 > 0 Then
            ev.Graphics.DrawString("PROPINA VOLUNTARIA " & prRec1 & " % " & Strings.Right(Strings.Space(15) & My_Formati((CDbl(Tot_Recargo1)), decTot, 1), 15), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)

            CorY += Fuente.GetHeight(ev.Graphics)

        End If

        ev.Graphics.DrawString("TOTAL CON PROPINA VOL " & Mone.ToString & " " & Strings.Right(Strings.Space(15) & My_Formati((CDbl(montoApagar1)), decTot, 1), 15), Fuente, Drawing.Brushes.Black, CInt(ancho), CorY, dibujo)

        CorY += Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(StrDup(tamLetra, "="), Fuente, Drawing.Brushes.Black, 0, CorY)
        CorY += Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Strings.Left(" No valido como factura ", tamLetra), Fuente, Drawing.Brushes.Black, 0, CorY)

        CorY += Fuente.GetHeight(ev.Graphics)
        ' "**Cliente " is 10 characters, so adding tamLetra - 10 underscores fills exactly one
        ' line of tamLetra characters.
        ev.Graphics.DrawString(Strings.Left("**Cliente " & Strings.StrDup(tamLetra - 10, "_"), tamLetra), Fuente, Drawing.Brushes.Black, 0, CorY)
        CorY += Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Strings.Left("**" & IDpais.ToString & " " & StrDup(tamLetra - IDpais.Length + 2, "_"), tamLetra), Fuente, Drawing.Brushes.Black, 0, CorY)


        CorY += Fuente.GetHeight(ev.Graphics)
        ' Counts how many lines the closing message needs so its centred box is tall enough. For
        ' example, an 85-character message at width 40 counts breaks at positions 40, 81 and 85,
        ' which gives 3. The extra 1 added afterwards makes 4 line heights.
        If mensajePre.Length > 1 Then


            Dim Cantidad As Integer = 0
            Dim pox As Integer = 0
            Dim conta1, totalgen As Integer

            totalgen = Len(mensajePre.ToString)
            For conta1 = 0 To totalgen
                If pox = tamLetra Or conta1 = mensajePre.Length Then
                    Cantidad = Cantidad + 1
                    pox = 0
                Else

                    pox = pox + 1
                End If
            Next

            Cantidad = Cantidad + 1

            Fuente = CambiarFuente(Fuente, New Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular))
            rect_area1 = New Rectangle(CorX, CorY, ancho, CInt(Cantidad * Fuente.GetHeight(ev.Graphics)))

            ev.Graphics.DrawString(mensajePre.ToString, Fuente, Drawing.Brushes.Black, rect_area1, format1)

            CorY += Cantidad * Fuente.GetHeight(ev.Graphics)
        End If

        ' A configurable number of blank lines is added before a final "-" mark, which pushes the
        ' ticket end down the paper.
        CorY += (Val(Plt_Opciones(21)) * Fuente.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("-", Fuente, Drawing.Brushes.Black, 0, CorY)


        ' The counters and coordinates are reset so the next print job starts from the first row
        ' and the top of the page.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        CorY = 0

        ' The ticket is always a single page, however many rows the grid holds.
        ev.HasMorePages = False
        Fuente.Dispose()
        Return

    End Sub

#End Region

    ''' <summary>
    ''' Loads the grid, detail text, total and issue date into the shared fields, then prints one
    ''' document through Delivery_PRT. It returns True once Print returns and False if anything in
    ''' the Try block throws.
    ''' </summary>
    Function DeliveryPrint(ImpresoraAsignada As String, detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String) As Boolean
        ItemsImpresos = 0
        CorX = 0
        CorY = 20
        objtt = Obji
        ' maximoTotal is the last row index, so a grid with no rows gives -1.
        maximoTotal = objtt.RowCount - 1
        With FechaEmite1
            ' Setting Length to 0 clears the builder so text from an earlier ticket does not carry
            ' over.
            .Length = 0
            .Append(fechaemite)
        End With

        With mensajeNuevo1
            .Length = 0
            .Append(detalles)
        End With
        montoApagar1 = Totalapagar

        Dim pr As New PrintDocument()

        Try

            ' The handler must be attached before Print is called, because Print raises PrintPage
            ' for each page.
            AddHandler pr.PrintPage, AddressOf Delivery_PRT

            ' The printer name is set only when ValPrinter accepts it; otherwise the document
            ' keeps its default printer.
            If ValPrinter(ImpresoraAsignada) = True Then

                pr.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

            End If
            ' StandardPrintController prints without the progress dialog that the default
            ' controller shows.
            pr.PrintController = New StandardPrintController()
            pr.Print()
            Return True
        Catch ex As Exception
            ' The function returns False when printing throws, so a caller can detect
            ' a failed print from the result.
            Return False

        End Try

    End Function
End Class
