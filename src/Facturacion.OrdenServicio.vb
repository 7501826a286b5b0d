' Prints a service order, either sent straight to a printer or shown in a print preview.
' OrdendeServicio copies its arguments into class-level StringBuilders and fields and resets the
' paging counters. It then builds a PrintDocument and attaches a PrintPage handler chosen by the
' print model: the two ticket models use OrdendeServicio_PrintTicket, and any other model uses
' OrdendeServicio_print. The page handler reads that shared state on every page event. It walks
' the rows of objtt from ItemsImpresos until the page fills or the rows run out, and sets
' HasMorePages so the printing system calls it again. Because all state lives in fields, the setup
' in OrdendeServicio has to run before each print job.
Imports System.Drawing.Printing
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports Hotel.RepeaterItem
Imports Hotel.Repeater


Partial Public Class Facturacion

    ''' <summary>
    ''' Returns False only when a direct print throws. A cancelled printer dialog and a preview
    ''' error both still return True, and a preview error only shows the exception message.
    ''' </summary>
    Function OrdendeServicio(ByVal Nrft As String, _
                              ByVal ModelodeImpresionDoc As String, _
                              ByVal ImpresoraAsignada As String, _
                              ByVal Nsujeto As String, _
                              ByVal cii As String, _
                              ByVal clinti As String, _
                              ByVal diri As String, _
                              ByVal tili As String, _
                              ByVal emailprov As String, _
                              ByVal ncontacto As String, _
                              ByVal nreferencia As String, _
                              ByVal ntiposervicio As String, _
                              ByVal nplantillatit As String, _
                              ByVal nplantilla As String, _
                              ByVal Obji As Object, _
                              ByVal MontoTotalPropio As Double, _
                              ByVal moned As String, _
                              ByVal FechaEmite As String, _
                              ByVal VeroImprimir As Boolean) As Boolean

        ' These counters carry position across PrintPage calls: the page handler resumes from
        ' ItemsImpresos. A leftover value from an earlier job would make the first page skip rows.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        ' Obji is used late-bound. It must expose Rows.Count and Item(column, row).Value, where
        ' column 0 is the description, column 2 the amount and column 1 the text printed after the
        ' amount.
        objtt = Obji

        ' Each StringBuilder is emptied by setting Length to 0 before the append, so text from the
        ' previous order is not concatenated onto the new one.
        Transportes1.Length = 0
        Transportes1.Append(Nsujeto)

        clinti1.Length = 0
        Dim dd As String = ""
        ' Prefixes the client name when Ltrue is False and LdemoX is anything but 2. For example,
        ' client "ana" becomes "DEMO ANA", since the name is upper-cased after the prefix is
        ' chosen.
        If Ltrue = False And LdemoX <> 2 Then
            dd = "DEMO "
        End If
        clinti1.Append(dd & clinti.ToUpper)
        cii1.Length = 0
        cii1.Append(cii)

        diri1.Length = 0
        diri1.Append(diri)
        tili1.Length = 0
        tili1.Append(tili)

        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        ' The field names do not match their contents here. FechaVence1 receives the service type,
        ' which is printed after "Caracteristicas del". Vendedor1 gets the email, cajasbulticos1
        ' the contact person and mensajeNuevo1 the reference.
        FechaVence1.Append(ntiposervicio)

        Vendedor1.Length = 0
        Vendedor1.Append(emailprov)
        cajasbulticos1.Length = 0
        cajasbulticos1.Append(ncontacto)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(nreferencia)

        det_pago1.Length = 0
        ' Both strings hold segments separated by "|~|". The page handler pairs them up: segments
        ' of the first are right-aligned labels, and segments of the second are the values printed
        ' beside them.
        det_pago1.Append(nplantillatit)
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(nplantilla)

        montoApagar1 = MontoTotalPropio
        MonedaSe.Length = 0
        MonedaSe.Append(moned)

        PedNum1 = Nrft
        page1 = 1
        ' Index of the last row, compared against ItemsImpresos to detect that every row has been
        ' printed.
        maximoTotal = objtt.Rows.Count - 1

        Dim pd As New System.Drawing.Printing.PrintDocument()
        ' "Ticket" and "Ticket Mini" run the same three paths and differ only in the tipoTicket
        ' value they store (0 or 1). Any other model string prints the full-page layout.
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                tipoTicket = 0
                ' VeroImprimir False means print. True means open a preview, which renders pages
                ' through the same handler.
                If VeroImprimir = False Then
                    Try
                        ' If ValPrinter accepts the assigned printer, the job goes there with no
                        ' prompt. Otherwise the user picks a printer in the print dialog.
                        If (ValPrinter(ImpresoraAsignada)) Then

                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler pd.PrintPage, AddressOf OrdendeServicio_PrintTicket
                            ' StandardPrintController replaces the default controller so no
                            ' printing-progress dialog appears.
                            pd.PrintController = New System.Drawing.Printing.StandardPrintController()

                            pd.Print()

                        Else
                            ' Fresh PageSettings replace the document defaults before the dialog
                            ' is shown, so the printer the user selects applies to this job.
                            Dim printTk As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
                            Dim printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog()
                            Dim printDialog1 As PrintDialog = New PrintDialog()
                            printDialog1.UseEXDialog = True
                            pd.DefaultPageSettings = printTk
                            printDialog1.Document = pd
                            Dim dialogResult As DialogResult = printDialog1.ShowDialog()
                            If dialogResult = DialogResult.OK Then
                                ' The handler is attached only after OK. Cancelling leaves the
                                ' document unprinted and the method returns True.
                                AddHandler pd.PrintPage, AddressOf OrdendeServicio_PrintTicket
                                pd.DefaultPageSettings.Landscape = False
                                pd.PrintController = New System.Drawing.Printing.StandardPrintController()
                                pd.Print()

                            End If
                        End If

                    Catch ex As Exception
                        ' Shows the full exception text and reports failure to the caller.
                        MsgBox("No se puede imprimir, Error " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else

                    Try
                        Dim pstk As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
                        Dim printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog

                        pd.DefaultPageSettings.Landscape = False
                        ' This assignment replaces the settings object that was set to portrait
                        ' just above. Portrait takes effect through the assignment made after the
                        ' preview receives the document.
                        pd.DefaultPageSettings = pstk
                        AddHandler pd.PrintPage, AddressOf OrdendeServicio_PrintTicket
                        printPreviewDialog.Document = pd
                        printPreviewDialog.Document.DefaultPageSettings.Landscape = False
                        ' Blocks until the preview closes. The preview calls the PrintPage handler
                        ' to render every page.
                        printPreviewDialog.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If

            ' Same flow as "Ticket", with tipoTicket set to 1.
            Case "Ticket Mini"
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        If (ValPrinter(ImpresoraAsignada)) Then

                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler pd.PrintPage, AddressOf OrdendeServicio_PrintTicket
                            pd.PrintController = New System.Drawing.Printing.StandardPrintController()

                            pd.Print()

                        Else
                            Dim printTk As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
                            Dim printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog()
                            Dim printDialog1 As PrintDialog = New PrintDialog()
                            printDialog1.UseEXDialog = True
                            pd.DefaultPageSettings = printTk
                            printDialog1.Document = pd
                            Dim dialogResult As DialogResult = printDialog1.ShowDialog()
                            If dialogResult = DialogResult.OK Then
                                AddHandler pd.PrintPage, AddressOf OrdendeServicio_PrintTicket
                                pd.DefaultPageSettings.Landscape = False
                                pd.PrintController = New System.Drawing.Printing.StandardPrintController()

                                pd.Print()

                            End If
                        End If

                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else

                    Try
                        Dim pstk As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
                        Dim printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog

                        pd.DefaultPageSettings.Landscape = False
                        pd.DefaultPageSettings = pstk
                        AddHandler pd.PrintPage, AddressOf OrdendeServicio_PrintTicket
                        printPreviewDialog.Document = pd
                        printPreviewDialog.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If

            ' Every model other than the two ticket names uses the full-page handler below.
            Case Else
                If VeroImprimir = False Then
                    Try
                        If (ValPrinter(ImpresoraAsignada)) Then

                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler pd.PrintPage, AddressOf Me.OrdendeServicio_print
                            pd.PrintController = New System.Drawing.Printing.StandardPrintController()

                            pd.Print()

                        Else
                            Dim printTk As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
                            Dim printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog()
                            Dim printDialog1 As PrintDialog = New PrintDialog()
                            printDialog1.UseEXDialog = True
                            pd.DefaultPageSettings = printTk
                            printDialog1.Document = pd
                            Dim dialogResult As DialogResult = printDialog1.ShowDialog()
                            If dialogResult = DialogResult.OK Then
                                AddHandler pd.PrintPage, AddressOf Me.OrdendeServicio_print
                                pd.DefaultPageSettings.Landscape = False
                                pd.PrintController = New System.Drawing.Printing.StandardPrintController()

                                pd.Print()

                            End If
                        End If

                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try
                        Dim pstk As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
                        Dim printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog

                        pd.DefaultPageSettings.Landscape = False
                        pd.DefaultPageSettings = pstk
                        AddHandler pd.PrintPage, AddressOf OrdendeServicio_print
                        printPreviewDialog.Document = pd
                        printPreviewDialog.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog.ShowDialog()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try


                End If
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Draws one page per call. A header is repeated on each page, then item rows continue from
    ''' ItemsImpresos. The totals footer appears only on the page where the rows run out.
    ''' </summary>
    Private Sub OrdendeServicio_print(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim cFormat As New StringFormat()
        Dim mfont As Font = New Font("Arial", 8, FontStyle.Bold)

        Dim DescRect As Rectangle

        Dim leftFormat As New StringFormat(StringFormatFlags.NoClip)
        leftFormat.Alignment = StringAlignment.Near
        ' cFormat is right-aligned, so the x value MarginBounds.Width + 150 passed with it acts as
        ' the right edge of the date, page number and amount columns.
        cFormat.Alignment = StringAlignment.Far

        Cory = 20
        ' The left edge sits 70 units inside the left margin, and the same value is restored for
        ' later sections.
        CorX = ev.MarginBounds.Left - 70

        ' TituloFactura draws the heading block and returns the y position where drawing
        ' continues.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, 1, 100, 100, 1)

        Cory += mfont.GetHeight(ev.Graphics) + 15
        mfont = New Font("Arial", 18, FontStyle.Bold)
        ' The rectangle is two font lines tall, so a long order title can wrap onto a second line
        ' instead of running off the page.
        DescRect = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 160 - CorX, Val(mfont.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString("Orden de Servicio # " & PedNum1, mfont, Brushes.Gray, DescRect, leftFormat)


        Cory += mfont.GetHeight(ev.Graphics) + 4

        mfont = New Font("Arial", 8, FontStyle.Regular)

        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, mfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, cFormat)

        ev.Graphics.DrawString(Transportes1.ToString, mfont, Brushes.Black, CorX, Cory)

        Cory += mfont.GetHeight(ev.Graphics)
        mfont = New Font("Arial", 10, FontStyle.Bold)
        ' The label from IDpais precedes the identification number and client name on one bold
        ' line.
        ev.Graphics.DrawString(IDpais.ToString & ": " & cii1.ToString & " - " & clinti1.ToString, mfont, Brushes.Black, CorX, Cory)

        ev.Graphics.DrawString("Página: " & page1, mfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, cFormat)

        Cory += mfont.GetHeight(ev.Graphics) + 2
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", mfont, Brushes.Black, CorX, Cory)

        Cory += mfont.GetHeight(ev.Graphics)
        mfont = New Font("Arial", 8, FontStyle.Bold)
        DescRect = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 160 - CorX, Val(mfont.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString(diri1.ToString.ToUpper, mfont, Brushes.Black, DescRect, leftFormat)


        Cory += mfont.GetHeight(ev.Graphics) + 2
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", mfont, Brushes.Black, CorX, Cory)

        Cory += mfont.GetHeight(ev.Graphics)
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(tili1.ToString & "  /////  " & Vendedor1.ToString, mfont, Brushes.Black, CorX, Cory)

        Cory += mfont.GetHeight(ev.Graphics) + 3
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Persona de Contacto", mfont, Brushes.Black, CorX, Cory)

        Cory += mfont.GetHeight(ev.Graphics)
        mfont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(cajasbulticos1.ToString.ToString & "  ///  Referencia: " & mensajeNuevo1.ToString, mfont, Brushes.Black, CorX, Cory)

        Cory += mfont.GetHeight(ev.Graphics) + 10
        mfont = New Font("Arial", 10, FontStyle.Bold)
        ' A box one line tall frames the section title drawn over it.
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, mfont.GetHeight(ev.Graphics) + 2)

        DescRect = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 160 - CorX, Val(mfont.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString("Caracteristicas del " & FechaVence1.ToString, mfont, Brushes.Black, DescRect, leftFormat)

        Cory += mfont.GetHeight(ev.Graphics) + 2

        ' Appending ten "|~|" separators before splitting guarantees at least eleven elements, so
        ' indexes 0 to 7 always exist. For example, "Marca|~|Modelo" splits into "Marca", "Modelo"
        ' and ten empty strings, so rows 2 to 7 print blank. An empty template gives eleven empty
        ' strings.
        Dim stlLines() As String = Split(det_pago1.ToString & Replace(Space(10), " ", "|~|"), "|~|")
        Dim stlLinesd() As String = Split(NdetallesExtras.ToString & Replace(Space(10), " ", "|~|"), "|~|")

        ' Each of the eight rows puts the label right-aligned ending at x 150 and its value
        ' starting at x 160. These x values are fixed and do not follow the page margin. Segments
        ' beyond the eighth are never printed.
        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(0), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(0), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(1), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(1), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(2), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(2), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(3), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(3), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(4), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(4), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(5), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(5), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(6), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(6), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        CorX = 150
        mfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(stlLines(7), mfont, Brushes.Black, CorX, Cory, cFormat)
        CorX = 160
        mfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(stlLinesd(7), mfont, Brushes.Black, CorX, Cory)
        Cory += mfont.GetHeight(ev.Graphics) + 3

        ' Restores the margin-based left edge after the fixed columns of the characteristics
        ' block.
        CorX = ev.MarginBounds.Left - 70
        mfont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, mfont.GetHeight(ev.Graphics) + 2)

        Cory += 2
        ev.Graphics.DrawString("Descripciones y Comentarios", mfont, Brushes.Black, CorX, Cory)
        ev.Graphics.DrawString("Costo Estimado", mfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, cFormat)

        Cory += mfont.GetHeight(ev.Graphics) + 7


        ' The body runs at least once per page. Each row's description is drawn in a 700-wide
        ' rectangle one line tall, so longer text is cut rather than wrapped. Looping stops when
        ' the cursor reaches the bottom margin or the last row has been drawn.
        Do
            mfont = New Font("Arial", 10, FontStyle.Regular)
            DescRect = New Rectangle(CorX, Cory, 700, mfont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(objtt.Item(0, ItemsImpresos).Value, mfont, Brushes.Black, DescRect, leftFormat)


            ' Only positive amounts are printed, formatted with My_Formati and decTot and followed
            ' by the column 1 text. Zero or negative amounts leave the amount column blank.
            If (CDbl(objtt.Item(2, ItemsImpresos).Value) > 0) Then
                ev.Graphics.DrawString(My_Formati(objtt.Item(2, ItemsImpresos).Value, decTot, 1) & " " & objtt.Item(1, ItemsImpresos).Value, mfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, cFormat)
            End If
            ' ItemsImpresos is advanced here and is not reset between pages, so the next page
            ' event continues with the following row.
            ItemsImpresos += 1

            Cory += +mfont.GetHeight(ev.Graphics) + 1


        Loop Until Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal


        ' True only once every row has been drawn. For example, with 3 rows maximoTotal is 2, and
        ' the footer prints after the third row, when ItemsImpresos becomes 3.
        If ItemsImpresos > maximoTotal Then


            Cory += +mfont.GetHeight(ev.Graphics) + 2
            CorX = ev.MarginBounds.Left - 70
            mfont = New Font("Arial", 8, FontStyle.Bold)
            ' ItemsImpresos equals the total number of rows at this point, because it started at 0
            ' and counted every row across all pages.
            ev.Graphics.DrawString("Total Descripciones " & ItemsImpresos, mfont, Brushes.Black, CorX, Cory)

            Cory += +mfont.GetHeight(ev.Graphics) + 1
            mfont = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)

            Cory += +mfont.GetHeight(ev.Graphics) / 2

            ev.Graphics.DrawString("TOTAL ESTIMADO " & MonedaSe.ToString, mfont, Brushes.Black, CorX, Cory)
            mfont = New Font("Arial", 12, FontStyle.Bold)
            ' The printed total is the amount passed in by the caller, not a sum of the row
            ' amounts.
            ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), mfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, cFormat)

            Cory += +mfont.GetHeight(ev.Graphics) + 5
            CorX = ev.MarginBounds.Left - 70
            mfont = New Font("Arial", 8, FontStyle.Regular)
            DescRect = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 160 - CorX, Val(mfont.GetHeight(ev.Graphics)) * 2)
            ev.Graphics.DrawString("El total Estimado esta sujeto a cambios por los detalles de servicio, por lo que no representa un precio definitivo sino solo una estimación aproximada del servicio a realizar.", mfont, Brushes.Black, DescRect, leftFormat)


            ' When Plt_Opciones(16) is 1, the order number is drawn as a 100 by 50 barcode centred
            ' under the notice. With a margin width of 650, the offset is (650 + 60) / 2 - 50 =
            ' 305 from CorX. Any exception is caught and ignored, so the page still completes
            ' without the barcode.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += mfont.GetHeight(ev.Graphics)
                    Dim width1 As Short = 100
                    Dim height1 As Short = 50
                    Dim xdd As Integer = ((ev.MarginBounds.Width + 60) / 2) - (width1 / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + xdd, Cory, width1, height1)
                    Cory += height1
                Catch ex As Exception

                End Try

            End If

            Cory += +mfont.GetHeight(ev.Graphics) + 2

            ' Resetting the counters after the last page lets the same document render again from
            ' row 0, for example when a preview is printed or re-rendered.
            ItemsImpresos = 0
            CorX = 0
            Cory = 20
            page1 = 1
            ev.HasMorePages = False
        Else
            ' ItemsImpresos keeps its value so the next call resumes at the first undrawn row.
            ' page1 is raised so the next header shows the new page number.
            ev.Graphics.DrawString("Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ItemsActuales = 0
            Cory = 20
            page1 += 1
            ev.HasMorePages = True
        End If

    End Sub


End Class
