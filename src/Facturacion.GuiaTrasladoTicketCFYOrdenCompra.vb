' Prints documents on ticket and page printers using state held in fields of the Facturacion
' class. OrdendeCompra clears and refills those fields from its arguments, resets the paging
' counters, and attaches a PrintPage handler that suits the chosen layout model. It then prints
' directly or shows a preview. GuiatrasladoTicket_CF is a PrintPage handler that reads the same
' kind of state: header values, objtt for the item rows, maximoTotal, and the ItemsImpresos
' cursor. It draws as many items as fit on a page and asks for more pages until the last row is
' done. These fields must be filled and ItemsImpresos reset before a print job starts.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Text
Imports System.Globalization.NumberStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports MySql.Data.Types
Imports zxing

Partial Public Class Facturacion

    ''' <summary>
    ''' PrintDocument raises this once per page while HasMorePages is True. Each call starts at row
    ''' ItemsImpresos, so one long transfer guide can run across several pages.
    ''' </summary>
    Private Sub GuiatrasladoTicket_CF(sender As Object, ev As PrintPageEventArgs)
        Dim fontname As String = "Arial"
        Dim fontsize1 As Integer = 8
        Dim font1 As New Font(fontname, fontsize1, FontStyle.Bold)

        ' StrFormat is right-aligned, so text drawn at x = imprimir ends at the right edge of the
        ' ticket. StrForma centres text and does not clip it. StForma is left-aligned.
        Dim StrFormat As New StringFormat()
        Dim StrForma As New StringFormat(StringFormatFlags.NoClip)
        Dim StForma As New StringFormat(StringFormatFlags.NoClip)

        StrForma.Alignment = StringAlignment.Center
        StForma.Alignment = StringAlignment.Near
        StrFormat.Alignment = StringAlignment.Far


        ' The top offset is option 17 in steps of 20, so a value of 2 starts drawing at y = 40.
        Cory = Plt_Opciones(17) * 20
        CorX = 0

        ' lectura is the number of characters per line and imprimir is the drawing width. Layout 0
        ' gives 40 characters across 280 units, and any other tipoTicket gives 30 across 190.
        Dim lectura As Integer = 40
        Dim imprimir As Integer = 280

        If tipoTicket = 0 Then
            imprimir = 280
            lectura = 40
        Else
            imprimir = 190
            lectura = 30
        End If

        If Plt_Opciones(3) = 1 Then
            ' The title routine draws the heading and returns the Y at which the next line should
            ' start.
            Cory = TituloReportesTicket_Best(ev, Cory, CorX, lectura, imprimir, CByte(Val(Plt_Opciones(44))))
        End If
        ' A message of one character or less is skipped. The loop estimates wrapped lines, adding
        ' one line every lectura+1 characters and one more at the end of the text. For 50
        ' characters at lectura 40, that is one line at i=40 and one at i=50, plus the padding
        ' line, giving a box three lines tall.
        If mensajeNuevo1.Length > 1 Then
            Dim i As Integer
            Dim sotusta As Integer = 0
            Dim conteo As Integer = 0
            Dim renglones As Integer
            renglones = Len(mensajeNuevo1.ToString())
            'ciclo que cuenta cada linea de lo que trae la nota de entrega
            For i = 0 To renglones
                If sotusta = lectura Or i = mensajeNuevo1.ToString().Length Then
                    conteo = conteo + 1
                    sotusta = 0
                Else
                    sotusta = sotusta + 1
                End If
            Next
            conteo = conteo + 1
            font1 = New Font("Arial", 9, FontStyle.Regular)

            ' DrawString wraps the centred text inside this box. Cory then moves down by the
            ' estimated height, not the height actually used.
            Dim rectSTRR1 As New Rectangle(CorX, Cory, imprimir, conteo * font1.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeNuevo1.ToString(), font1, Brushes.Black, rectSTRR1, StrForma)
            Cory += conteo * font1.GetHeight(ev.Graphics)
        End If
        font1 = New Font(fontname, 9, FontStyle.Bold)
        ' The guide number is drawn only when option 8 is on, but the Y advance after it happens
        ' either way.
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Guía de Traslado # " + NGuiaDespacho, lectura), font1, Brushes.Black, imprimir, Cory, StrFormat)
        End If
        Cory += font1.GetHeight(ev.Graphics) + 2
        font1 = New Font(fontname, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Fecha: " + FechaEmite1.ToString(), lectura), font1, Brushes.Black, imprimir, Cory, StrFormat)
        Cory += font1.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Traslado, No Representa venta", font1, Brushes.Black, 0, Cory)
        Cory += font1.GetHeight() + 1
        ev.Graphics.DrawString("Motivo: ", font1, Brushes.Black, 0, Cory)
        Cory += font1.GetHeight(ev.Graphics) + 2
        ' In Visual Basic, comparing a string with vbNullString also matches an empty string, so
        ' an empty client skips the whole client block.
        If clinti1.ToString <> vbNullString Then
            font1 = New Font(fontname, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ClienteSTR.ToString(), lectura), font1, Brushes.Black, 0, Cory)
            Cory += font1.GetHeight(ev.Graphics) + 2
            font1 = New Font(fontname, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(clinti1.ToString().ToUpper(), lectura), font1, Brushes.Black, 0, Cory)
            Cory += font1.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString + " " + cii1.ToString.ToUpper, lectura), font1, Brushes.Black, 0, Cory)
            Cory += font1.GetHeight(ev.Graphics) + 2
            If diri1.ToString <> vbNullString Then
                font1 = New Font(fontname, 7, FontStyle.Regular)
                ' The first line holds "DIRECCION: " (11 characters) plus the first lectura-11
                ' characters of the address. When the address is longer, the second line resumes
                ' at character lectura-10 and takes up to lectura more. With lectura 40, the first
                ' line shows 29 address characters and the second starts at the 30th. Anything
                ' past that is not printed.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DIRECCION: " + diri1.ToString(), lectura), font1, Brushes.Black, 0, Cory)
                Cory += font1.GetHeight(ev.Graphics) + 2
                If Len(diri1.ToString) > lectura - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString(), lectura - 10, lectura), font1, Brushes.Black, 0, Cory)
                    Cory += font1.GetHeight(ev.Graphics)
                End If
            End If

            If tili1.ToString <> vbNullString Then
                font1 = New Font(fontname, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TELEFONO: " + tili1.ToString(), lectura), font1, Brushes.Black, 0, Cory)
                Cory += font1.GetHeight(ev.Graphics) + 2
            End If

        End If
        font1 = New Font(fontname, 7, FontStyle.Bold)
        ' Option 61 shows PedNum1, labelled by eTipoDoc: 0 prints "Pedido", anything else prints
        ' "Interno". The advance that follows happens even with the option off, which leaves a
        ' blank row.
        If Plt_Opciones(61) = 1 Then
            If eTipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " + PedNum1, font1, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " + PedNum1, font1, Brushes.Black, 0, Cory)
            End If
        End If
        Cory = Cory + font1.GetHeight(ev.Graphics) + 2
        font1 = New Font(fontname, 8, FontStyle.Regular)

        If Vendedor1.ToString <> vbNullString And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Vendedor: " + Vendedor1.ToString(), lectura), font1, Brushes.Black, 0, Cory)
            Cory += font1.GetHeight(ev.Graphics) + 2
        End If
        ' The rectangle is only 5 high, but NoClip lets the centred row of lectura dashes still
        ' show as a separator.
        Dim rectSTR1 As New Rectangle(0, Cory, imprimir, 5)
        ev.Graphics.DrawString(StrDup(lectura, "-"), font1, Brushes.Black, rectSTR1, StrForma)
        Cory += font1.GetHeight(ev.Graphics)
        font1 = New Font(fontname, 7, FontStyle.Bold)
        Dim itemStr As String = "Descripción"
        ev.Graphics.DrawString(itemStr, font1, Brushes.Black, 0, Cory)

        ' Option 31 adds a right-aligned price column header. The same option controls the
        ' per-item price in the loop below.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " + MonedaSe.ToString(), font1, Brushes.Black, imprimir, Cory, StrFormat)
        End If
        Cory += font1.GetHeight(ev.Graphics)
        font1 = New Font(fontname, 8, FontStyle.Regular)
        rectSTR1 = New Rectangle(0, Cory, imprimir, 5)
        ev.Graphics.DrawString(StrDup(lectura, "-"), font1, Brushes.Black, rectSTR1, StrForma)
        Cory += font1.GetHeight(ev.Graphics)
        Dim ta As Short, tp As String
        ' objtt.Item(column, row) reads a cell. The loop starts at the saved row and checks first,
        ' so a table with no rows (maximoTotal = -1) draws no items.
        Do
            If ItemsImpresos > maximoTotal Then Exit Do
            Dim itemLt As String = ""
            ' A lot line is built only when option 10 is on and both cell 18 and cell 19 are
            ' non-empty.
            If Plt_Opciones(10) = 1 Then
                If objtt.Item(18, ItemsImpresos).Value <> "" And objtt.Item(19, ItemsImpresos).Value <> "" Then
                    itemLt = "Lote # " & objtt.Item(18, ItemsImpresos).Value & "-" & objtt.Item(19, ItemsImpresos).Value
                End If
            End If
            Dim itemstr_1 As String = objtt.Item(1, ItemsImpresos).Value & " " & objtt.Item(2, ItemsImpresos).Value
            ' The first line of an item joins cells 0 and 6 with an "X" and the amount in cell 3.
            ' That amount is passed through LTmonedaCH with LocalVmoneda1 and the currency text,
            ' then through My_Formati with decTot.
            Dim itemstrcmpl As String = " " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value &
                " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(objtt.Item(3, ItemsImpresos).Value), MonedaSe.ToString()), decTot, 1)
            ev.Graphics.DrawString(itemstrcmpl, font1, Brushes.Black, 0, Cory)
            Cory += font1.GetHeight(ev.Graphics)
            ' Fourteen characters are kept free for the right-aligned price. The text is padded
            ' with spaces and cut to lectura-14, which is 26 at lectura 40. A 30-character
            ' description shows 26 characters here, and the remaining 4 go on the next line
            ' through Mid from position 27.
            ta = lectura - 14
            tp = Microsoft.VisualBasic.Left(itemstr_1 + Space(ta), ta)
            ev.Graphics.DrawString(tp, font1, Brushes.Black, 0, Cory)
            If Plt_Opciones(31) = 1 Then
                Dim mpp As String = My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(objtt.Item(4, ItemsImpresos).Value), MonedaSe.ToString()), decTot, 1)
                ev.Graphics.DrawString(mpp, font1, Brushes.Black, imprimir, Cory, StrFormat)
            End If
            If itemstr_1.Length > ta Then
                Cory += font1.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(itemstr_1, ta + 1, lectura), font1, Brushes.Black, 0, Cory)
            End If

            ' ItemsActuales counts each item that printed a lot line. Lot text is cut at 90
            ' characters, not lectura.
            If itemLt <> "" Then
                Cory += font1.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(itemLt, 90), font1, Brushes.Black, 0, Cory)
                ItemsActuales += 1
            End If

            ' The discount from cell 16 prints only when the cell is numeric, greater than zero,
            ' and option 50 is on. The "00.00" format turns 5 into "05.00".
            If IsNumeric(objtt.Item(16, ItemsImpresos).Value) Then
                If Plt_Opciones(50) = 1 And CDbl(objtt.Item(16, ItemsImpresos).Value) > 0 Then
                    Cory += font1.GetHeight(ev.Graphics)
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("** Descuento ** " + Microsoft.VisualBasic.Format(CDbl(objtt.Item(16, ItemsImpresos).Value), "00.00"), lectura), font1, Brushes.Black, 0, Cory)
                End If
            End If
            Cory += font1.GetHeight(ev.Graphics) + 2
            ItemsImpresos += 1
            ' The page break is tested only after a whole item is drawn, so the last item on a
            ' page can run past the bottom margin.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal Then Exit Do
        Loop
        ' The footer prints only once every row has been drawn. Otherwise the Else branch asks for
        ' another page.
        If ItemsImpresos > maximoTotal Then


            ' At this point ItemsImpresos equals maximoTotal+1, which is the row count, so option
            ' 4 prints the number of items.
            If Plt_Opciones(4) = 1 Then
                font1 = New Font(fontname, 6, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, font1, Brushes.Black, 0, Cory)
                Cory += font1.GetHeight(ev.Graphics)
                font1 = New Font(fontname, 8, FontStyle.Regular)
            End If
            If CuponDesco.ToString <> "" Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CuponDesco.ToString(), 90), font1, Brushes.Black, 0, Cory)
                Cory += font1.GetHeight(ev.Graphics)
            End If
            ' Option 55 draws a double-line rule. Option 2 then writes the total to pay in words
            ' through Num2Text, in a left-aligned box two lines tall.
            If Plt_Opciones(55) = 1 Then
                rectSTR1 = New Rectangle(0, Cory, imprimir, 5)
                ev.Graphics.DrawString(StrDup(lectura, "="), font1, Brushes.Black, rectSTR1, StrForma)
                Cory += font1.GetHeight(ev.Graphics)
                If Plt_Opciones(2) = 1 Then
                    font1 = New Font(fontname, 7, FontStyle.Regular)
                    Dim rectSTR2 As New Rectangle(CorX, Cory, imprimir, font1.GetHeight(ev.Graphics) * 2)
                    ev.Graphics.DrawString("Son " + MonedaSe.ToString() & " " & Num2Text(CStr(montoApagar1)), font1, Brushes.Black, rectSTR2, StForma)
                    Cory += font1.GetHeight(ev.Graphics) * 2
                End If
            End If
            ' FisMsgDynamic is set off by one line above it, but Cory is not advanced after it is
            ' drawn.
            If FisMsgDynamic.ToString <> vbNullString Then
                Cory += font1.GetHeight(ev.Graphics)
                font1 = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString(), font1, Brushes.Black, 0, Cory)
            End If
            ' The footer message is sized with the same line-count estimate used for mensajeNuevo1
            ' at the top of the page.
            If MensajeEnFacturayNotas.ToString <> "" Then
                'cálculo para que me acomode un mensaje, contando las lineas que trae este texto y así imprimir el total de el
                Dim i As Integer
                Dim sotusta As Integer = 0
                Dim conteo As Integer = 0
                Dim renglones As Integer
                renglones = Len(MensajeEnFacturayNotas.ToString())
                'ciclo que cuenta cada linea de lo que trae la nota de entrega
                For i = 0 To renglones
                    If sotusta = lectura Or i = MensajeEnFacturayNotas.ToString().Length Then
                        conteo = conteo + 1
                        sotusta = 0
                    Else
                        sotusta = sotusta + 1
                    End If
                Next
                conteo = conteo + 1
                font1 = New Font("Arial", 9, FontStyle.Regular)

                Dim rectSTRR1 As New Rectangle(CorX, Cory, imprimir, conteo * font1.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString(), font1, Brushes.Black, rectSTRR1, StrForma)
                Cory += conteo * font1.GetHeight(ev.Graphics)
            End If

            ' Option 16 draws a barcode image for PedNum1, 100 wide and 50 high. It is centred by
            ' posCode = imprimir/2 - 50, which is 90 on a 280-wide ticket. Any error is caught so
            ' that the page still completes.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += font1.GetHeight(ev.Graphics)
                    Dim altoCODE As Short = 100
                    Dim ancchoCode As Short = 50
                    Dim posCode As Integer = (imprimir / 2) - (altoCODE / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + posCode, Cory, CInt(altoCODE), CInt(ancchoCode))
                    Cory += ancchoCode
                Catch ex As Exception
                End Try
            End If
            ' Option 21 adds that many blank lines before a final "-" that marks the end of the
            ' printed area.
            Cory += Val(Plt_Opciones(21)) * font1.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", font1, Brushes.Black, 0, Cory)
            ' The cursors are reset so the next print job starts from the first row at the top,
            ' and HasMorePages is set to False to end the job.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            font1 = New Font("Arial", 9, FontStyle.Regular)
            ' Cory goes back to the top offset and ItemsImpresos is kept, so the next PrintPage
            ' call resumes at the first row not yet printed.
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when a direct print throws, after showing the error. Cancelling the
    ''' printer dialog, a failed preview, or a model name with no matching case all return True.
    ''' </summary>
    Public Function OrdendeCompra(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double,
                                      ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                      ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                                      ByVal FechaVence As String, ByVal emailprov As String, ByVal MedioPagoA As String, ByVal Nrefpago As String, ByVal DetalleExtrapago As String,
                                      ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double,
                                      ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double,
                                      ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal nobservaciones As String,
                                      ByVal VeroImprimir As Boolean) As Boolean

        ' The layout configuration for "OC" plus the model name is loaded first, before option 20
        ' is read below.
        CargarConfDoc("OC" + ModelodeImpresionDoc)
        ' These counters are reset so the page handler starts at row 0 near the top of the first
        ' page.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        maxItems = Val(Plt_Opciones(20))
        objtt = Obji
        ' Each StringBuilder field is emptied with Length = 0 and refilled, so no text from an
        ' earlier job is carried over.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim LblDemo As String = ""
        ' "DEMO " is put in front of the client name whenever Ltrue is False and LdemoX is not 2.
        If Ltrue = False And LdemoX <> 2 Then
            LblDemo = "DEMO "
        End If
        clinti1.Append(LblDemo + clinti.ToUpper())
        cii1.Length = 0
        cii1.Append(cii)
        diri1.Length = 0
        diri1.Append(diri)
        tili1.Length = 0
        tili1.Append(tili)
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)
        Vendedor1.Length = 0
        ' The handlers read these values from fields whose names do not match the arguments.
        ' emailprov goes into Vendedor1, MedioPagoA into Transportes1, and Nrefpago into
        ' cajasbulticos1.
        Vendedor1.Append(emailprov)
        Transportes1.Length = 0
        Transportes1.Append(MedioPagoA)
        cajasbulticos1.Length = 0
        cajasbulticos1.Append(Nrefpago)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(DetalleExtrapago)
        LocalVmoneda1 = MoneTCambio
        montoSub = SubTotal
        montoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        retIva = retencionIva
        retIslr = retencionislr
        Mipago1 = Mipago
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        b1 = b1a
        b2 = b2a
        b3 = b3a
        b4 = b4a
        be = bea
        i1 = i1a
        i2 = i2a
        i3 = i3a
        Cond_pago1 = Cond_pago
        ' The order number printed and encoded in the barcode is the string nrft, not the integer
        ' PedNum.
        PedNum1 = nrft
        page1 = 1
        ' maximoTotal is the index of the last row, so zero rows gives -1 and no item lines are
        ' drawn.
        maximoTotal = objtt.Rows.Count - 1
        CuponDesco.Length = 0
        ' The observations text is stored in CuponDesco, which the footer prints cut to 90
        ' characters.
        CuponDesco.Append(nobservaciones)

        Dim Report As New PrintDocument()
        Dim size As New PageSettings
        Dim Prints As New PrintPreviewDialog
        OrdendeCompra = True
        'Verifica que ModelodeImp lo que quiere ver imprimir  
        Select Case ModelodeImpresionDoc
            Case "Estandar" '<<--------------- es el formato normal
                If VeroImprimir = False Then
                    Try
                        Dim printDialog As New PrintDialog
                        printDialog.UseEXDialog = True
                        ' The handler is attached only after the user presses OK, so cancelling
                        ' prints nothing.
                        Report.DefaultPageSettings = size
                        printDialog.Document = Report
                        Dim dr As DialogResult = printDialog.ShowDialog()
                        printDialog.Dispose()
                        If dr = System.Windows.Forms.DialogResult.OK Then
                            AddHandler Report.PrintPage, AddressOf OrdendeCompra_leg
                            Report.DefaultPageSettings.Landscape = False
                            ' StandardPrintController sends the job without the default progress
                            ' dialog.
                            Report.PrintController = New StandardPrintController
                            Report.Print()
                        End If
                    Catch ex As Exception
                        ' On a print error the user is shown the full exception text, the result
                        ' becomes False, and both objects are disposed before returning early.
                        MsgBox("No se puede imprimir, Error: " + ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                        OrdendeCompra = False
                        Prints.Dispose()
                        Report.Dispose()
                        Exit Function
                    End Try
                Else
                    Try
                        ' Assigning size replaces the settings that were just changed, so
                        ' Landscape is set again below on the preview document's current settings.
                        Report.DefaultPageSettings.Landscape = False
                        Report.DefaultPageSettings = size
                        AddHandler Report.PrintPage, AddressOf OrdendeCompra_leg
                        Prints.Document = Report
                        Prints.Document.DefaultPageSettings.Landscape = False
                        Prints.ShowDialog()

                    Catch ex As Exception
                        ' A preview failure only shows the message, and the function still returns
                        ' True.
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Ticket" '<<--------------- Impresora de tickets

                ' Layout 0 is the 40-character, 280-wide ticket.
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        Dim printDialog As New PrintDialog
                        printDialog.UseEXDialog = True
                        Report.DefaultPageSettings = size
                        printDialog.Document = Report
                        Dim dr As DialogResult = printDialog.ShowDialog()
                        printDialog.Dispose()
                        If dr = System.Windows.Forms.DialogResult.OK Then
                            AddHandler Report.PrintPage, AddressOf OrdendeCompraTicket_legal
                            Report.DefaultPageSettings.Landscape = False
                            Report.PrintController = New StandardPrintController
                            Report.Print()
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " + ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                        OrdendeCompra = False
                        Prints.Dispose()
                        Report.Dispose()
                        Exit Function
                    End Try
                Else
                    Try
                        Report.DefaultPageSettings.Landscape = False
                        Report.DefaultPageSettings = size
                        AddHandler Report.PrintPage, AddressOf OrdendeCompraTicket_legal
                        Prints.Document = Report
                        Prints.Document.DefaultPageSettings.Landscape = False
                        Prints.ShowDialog()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            Case "Ticket Mini" '<<----------------- Impresora de tickets Mini

                ' Layout 1 is the 30-character, 190-wide ticket for the mini printer.
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        Dim printDialog As New PrintDialog
                        printDialog.UseEXDialog = True
                        Report.DefaultPageSettings = size
                        printDialog.Document = Report
                        Dim dr As DialogResult = printDialog.ShowDialog()
                        printDialog.Dispose()
                        If dr = System.Windows.Forms.DialogResult.OK Then
                            AddHandler Report.PrintPage, AddressOf OrdendeCompraTicket_legal
                            Report.DefaultPageSettings.Landscape = False
                            Report.PrintController = New StandardPrintController
                            Report.Print()
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " + ex.ToString(), MsgBoxStyle.Critical, "Error de impresora")
                        OrdendeCompra = False
                        Prints.Dispose()
                        Report.Dispose()
                        Exit Function
                    End Try
                Else
                    Try
                        Report.DefaultPageSettings.Landscape = False
                        Report.DefaultPageSettings = size
                        AddHandler Report.PrintPage, AddressOf OrdendeCompraTicket_legal
                        Prints.Document = Report
                        Prints.Document.DefaultPageSettings.Landscape = False
                        Prints.ShowDialog()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

        End Select
        ' The objects are disposed only after Print has returned or the preview dialog has closed,
        ' so the job has finished using them.
        Prints.Dispose()
        Report.Dispose()

    End Function
End Class
