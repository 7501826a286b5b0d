' Draws a pedido ticket, one page per call, as a PrintPage handler that can span several pages.
' The header, order number, date and client, seller and operator block come first, then rows of
' objtt read as Item(column, row).Value from ItemsImpresos up to maximoTotal. The totals, messages
' and signature line follow only once the rows run out. Cory, CorX and ItemsImpresos are class
' fields kept between calls, so each page continues from the row where the last one stopped.
' Plt_Opciones entries switch each optional section on or off, and the amounts come from class
' fields filled before printing starts.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Graphics
Imports System.Drawing.Image
Imports System.Drawing.Imaging

Partial Public Class Facturacion

#Region "Variables_Formulario"

#End Region

#Region "IMPRIMIR TICKET"

#Region "IMPRIMIR PEDIDO TICKET"
    ''' <summary>
    ''' The cursor and row counter are fields, so each PrintPage call resumes printing rows where
    ''' the previous page stopped. The header, client block and column titles are drawn again at the
    ''' top of every page.
    ''' </summary>
    Private Sub PedidoTicket(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim FontTitulo As Font
        Dim Letra As String = "Arial"
        FontTitulo = New Font(Letra, 8, FontStyle.Bold)
        ' formato right-aligns, so a string drawn at x = col_Der ends at that column and amounts
        ' line up on the right. formato2 centers and formato3 left-aligns. NoClip lets text run
        ' past the 5-unit-high rectangles used for the separator lines.
        Dim formato As New StringFormat
        Dim formato2 As New StringFormat(StringFormatFlags.NoClip)
        Dim formato3 As New StringFormat(StringFormatFlags.NoClip)
        formato2.Alignment = StringAlignment.Center
        formato3.Alignment = StringAlignment.Near
        formato.Alignment = StringAlignment.Far

        ' The top margin is 20 units per step of option 17, so a value of 2 starts drawing at 40.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        Dim col_Izq As Integer = 40
        Dim col_Der As Integer = 280
        ' col_Izq serves as a character count for Left and StrDup, while col_Der is a horizontal
        ' position in page units. A tipoTicket of 0 gives 40 characters ending at 280, and any
        ' other value gives 30 characters ending at 190.
        If tipoTicket = 0 Then
            col_Der = 280
            col_Izq = 40
        Else
            '58 mm
            col_Der = 190
            col_Izq = 30
        End If
        If Plt_Opciones(3) = 1 Then

            ' TituloFacturaTicket_Best returns the cursor position below the header it draws, and
            ' drawing continues from there.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, col_Izq, col_Der, Val(Plt_Opciones(44)))

        End If

        FontTitulo = New Font(Letra, 9, FontStyle.Bold)

        If Plt_Opciones(8) = 1 Then
            ' Option 8 only hides the order number. Its line height is still added below, so the
            ' space stays reserved.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(det_pago1.ToString & " # " & PedNum1, col_Izq), FontTitulo, Brushes.Black, col_Der, Cory, formato)
        End If
        Cory += FontTitulo.GetHeight(ev.Graphics) + 2

        FontTitulo = New Font(Letra, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Fecha: " & FechaEmite1.ToString, col_Izq), FontTitulo, Brushes.Black, col_Der, Cory, formato)
        Cory += FontTitulo.GetHeight(ev.Graphics) + 2
        ' In VB, comparing a string with Nothing treats Nothing as the empty string, so this block
        ' runs only when the client name is non-empty. The same test is used for the other
        ' optional fields.
        If clinti1.ToString <> Nothing Then
            FontTitulo = New Font(Letra, 7, FontStyle.Bold)

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ClienteSTR.ToString, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
            Cory += FontTitulo.GetHeight(ev.Graphics) + 2

            FontTitulo = New Font(Letra, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(clinti1.ToString.ToUpper, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
            Cory += FontTitulo.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & " " & cii1.ToString.ToUpper, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
            Cory += FontTitulo.GetHeight(ev.Graphics) + 2
            If diri1.ToString <> Nothing Then
                FontTitulo = New Font(Letra, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DIRECCION: " & diri1.ToString, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics) + 2
                ' The "DIRECCION: " prefix takes 11 characters, so the first line shows col_Izq -
                ' 11 address characters. Mid then continues from the next one. With col_Izq = 40,
                ' the first line shows characters 1 to 29, and an address longer than 29 gets a
                ' second line from character 30, up to 40 characters. Anything past character 69
                ' is not printed.
                If Microsoft.VisualBasic.Len(diri1.ToString) > (col_Izq - 11) Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(diri1.ToString, col_Izq - 10, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
                    Cory += FontTitulo.GetHeight(ev.Graphics)

                End If
            End If

            If tili1.ToString <> Nothing Then
                FontTitulo = New Font(Letra, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TELEFONO: " & tili1.ToString, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics) + 2

            End If
        End If

        FontTitulo = New Font(Letra, 8, FontStyle.Regular)
        ' The seller line needs both a seller name and option 6 set to 1.
        If Vendedor1.ToString <> Nothing And Plt_Opciones(6) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MesoneroName.ToString & " " & Vendedor1.ToString, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
            Cory += FontTitulo.GetHeight(ev.Graphics) + 2
        End If
        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Operador " & OperadorDiariodeTurno, col_Izq), FontTitulo, Brushes.Black, 0, Cory)
            Cory += FontTitulo.GetHeight(ev.Graphics) + 2
        End If


        ' Each separator is a row of col_Izq dashes centered across the width, so it roughly fills
        ' one line on either paper size.
        Dim rectf As Rectangle = New Rectangle(0, Cory, col_Der, 5)
        ev.Graphics.DrawString(StrDup(col_Izq, "-"), FontTitulo, Brushes.Black, rectf, formato2)
        Cory += FontTitulo.GetHeight(ev.Graphics)
        FontTitulo = New Font(Letra, 7, FontStyle.Bold)
        Dim tituloItems As String
        tituloItems = "Descripción"
        ev.Graphics.DrawString(tituloItems, FontTitulo, Brushes.Black, 0, Cory)

        ' Option 31 controls the price column. It adds the currency heading here and the
        ' right-aligned row amount in the loop.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " & MonedaSe.ToString, FontTitulo, Brushes.Black, col_Der, Cory, formato)
        End If
        Cory += FontTitulo.GetHeight(ev.Graphics)
        FontTitulo = New Font(Letra, 8, FontStyle.Regular)
        rectf = New Rectangle(0, Cory, col_Der, 5)
        ev.Graphics.DrawString(StrDup(col_Izq, "-"), FontTitulo, Brushes.Black, rectf, formato2)
        Cory += FontTitulo.GetHeight(ev.Graphics)

        ' maximoTotal is the last row index and is included. If ItemsImpresos already exceeds it,
        ' no rows are drawn and printing goes straight to the closing section.
        Do While ItemsImpresos <= maximoTotal
            Dim strProducto As String
            strProducto = objtt.Item(1, ItemsImpresos).Value & " " & objtt.Item(2, ItemsImpresos).Value
            Dim cantidad_items As String
            ' The "Cant. qty X price" line is drawn only for rows with a quantity above zero.
            ' Column 3 is converted with LTmonedaCH into the chosen currency and formatted to
            ' decTot decimals.
            If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                cantidad_items = "Cant. " & objtt.Item(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString), decTot, 1)
                ev.Graphics.DrawString(cantidad_items, FontTitulo, Brushes.Black, 0, Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)

            End If


            ' The description column leaves 21 characters for the amount, giving 19 characters on
            ' wide tickets and 9 on 58 mm tickets. The description is space-padded and cut to
            ' exactly that width.
            Dim lm As Short = col_Izq - 21

            Dim res As String = Microsoft.VisualBasic.Left(strProducto + Space(CInt(lm)), CInt(lm))

            ev.Graphics.DrawString(res, FontTitulo, Brushes.Black, 0, Cory)
            If Plt_Opciones(31) = 1 Then
                Dim Product As String = My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(4, ItemsImpresos).Value, MonedaSe.ToString), decTot, 1)

                ev.Graphics.DrawString(Product, FontTitulo, Brushes.Black, col_Der, Cory, formato)

            End If

            ' A description longer than lm continues on a new line from character lm + 1. With lm
            ' = 19, a 30-character description shows characters 1 to 19 next to the amount and 20
            ' to 30 below.
            If strProducto.Length > lm Then
                Cory += FontTitulo.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(strProducto, lm + 1, col_Izq), FontTitulo, Brushes.Black, 0, Cory)

            End If


            ' The discount line needs a numeric column 16, option 50 set to 1 and a positive
            ' value. Format "00.00" turns 5 into "05.00".
            If IsNumeric(objtt.Item(16, ItemsImpresos).Value) Then
                If Plt_Opciones(50) = 1 And CDbl(objtt.Item(16, ItemsImpresos).Value) > 0 Then
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("** Descuento ** " & Format(CDbl(objtt.Item(16, ItemsImpresos).Value), "00.00"), col_Izq), FontTitulo, Brushes.Black, 0, Cory)
                End If
            End If


            ' This advance moves below the row's last line, whichever of the optional lines above
            ' were drawn.
            Cory += FontTitulo.GetHeight(ev.Graphics)

            ItemsImpresos += 1

            ' The page check runs only after a whole row is drawn, so a row that starts above the
            ' bottom margin is finished even if it runs past it.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal Then Exit Do

        Loop

        ' This notice, two lines tall, is drawn on every page, including pages that end mid-list.
        Dim rect1 As Rectangle = New Rectangle(0, Cory, col_Der, FontTitulo.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString("PEDIDO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", FontTitulo, Brushes.LightGray, rect1, formato2)
        Cory += FontTitulo.GetHeight(ev.Graphics) * 2
        ' The totals, messages and counter reset happen only once the counter has passed
        ' maximoTotal. Any other outcome takes the Else branch and asks for another page.
        If ItemsImpresos > maximoTotal Then


            ' Option 55 shows the totals block. The discount, surcharge, exempt and each tax-rate
            ' line appear only when their amount is positive, and SUB TOTAL and TOTAL always
            ' appear inside the block.
            If Plt_Opciones(55) = 1 Then
                rectf = New Rectangle(0, Cory, col_Der, 5)
                ev.Graphics.DrawString(StrDup(col_Izq, "-"), FontTitulo, Brushes.Black, rectf, formato2)
                Cory += FontTitulo.GetHeight(ev.Graphics)

                Cory += FontTitulo.GetHeight(ev.Graphics)
                FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                ev.Graphics.DrawString("SUB TOTAL " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                FontTitulo = New Font(Letra, 8, FontStyle.Regular)

                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                Cory += FontTitulo.GetHeight(ev.Graphics)

                If Tot_Desc1 > 0 Then
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("DESCUENTOS " & CStr(prdes1) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                End If

                If Tot_Recargo1 > 0 Then
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("RECARGOS " & CStr(prRec1) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                End If
                ' be is printed as the exempt total.
                If be > 0 Then

                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("T. EXENTO " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)

                End If

                ' Each of the three tax brackets prints its base (b1 to b3) and its tax (i1 to
                ' i3), labelled with its rate Iva1 to Iva3. A bracket is shown only when its tax
                ' amount is positive.
                If i1 > 0 Then
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("B.I. " & CStr(Iva1) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & CStr(Iva1) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                End If

                If i2 > 0 Then
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("B.I. " & CStr(Iva2) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & CStr(Iva2) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                End If

                If i3 > 0 Then
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("B.I. " & CStr(Iva3) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                    FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & CStr(Iva3) & " % " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                    FontTitulo = New Font(Letra, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                End If
                ' The grand total comes from montoApagar1, converted to the chosen currency like
                ' every other amount.
                FontTitulo = New Font(Letra, 7, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, FontTitulo, Brushes.Black, 0, Cory)
                FontTitulo = New Font(Letra, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), decTot, 1), FontTitulo, Brushes.Black, col_Der, Cory, formato)
                Cory += FontTitulo.GetHeight(ev.Graphics)

                rectf = New Rectangle(0, Cory, col_Der, 5)
                ev.Graphics.DrawString(StrDup(col_Izq, "="), FontTitulo, Brushes.Black, rectf, formato2)
                Cory += FontTitulo.GetHeight(ev.Graphics)

                ' With option 2, the total is spelled out by Num2Text and left-aligned in a box
                ' two lines tall, so longer text wraps onto a second line.
                If Plt_Opciones(2) = 1 Then
                    FontTitulo = New Font(Letra, 7, FontStyle.Regular)
                    Dim rect2 As Rectangle = New Rectangle(CorX, Cory, col_Der, FontTitulo.GetHeight(ev.Graphics) * 2)
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString)), FontTitulo, Brushes.Black, rect2, formato3)
                    Cory += FontTitulo.GetHeight(ev.Graphics) * 2


                End If


                ' Option 56 adds a note that ColetillaTasaCambio builds from the total, the first
                ' tax bracket, the exempt amount and LocalTaxIGTF.
                If Plt_Opciones(56) = 1 Then
                    Cory += FontTitulo.GetHeight(ev.Graphics)
                    ' Box height grows with the text length: 20 up to 60 characters, 40 up to 80,
                    ' and 60 beyond. The cursor then moves past the whole box, so 90 characters
                    ' move it 60.
                    Dim coleta As String = ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF)
                    Dim tamr As Integer = 20
                    If coleta.Length > 60 Then tamr = 40
                    If coleta.Length > 80 Then tamr = 60
                    Dim rect3 As Rectangle = New Rectangle(0, Cory, col_Der, tamr)
                    FontTitulo = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(coleta, FontTitulo, Brushes.Black, rect3, formato2)
                    Cory += tamr

                End If

            End If

            ' The lines from here to the reset run whenever every row has printed, even when
            ' option 55 hides the totals block.
            If FisMsgDynamic.ToString <> Nothing Then

                Cory += FontTitulo.GetHeight(ev.Graphics)

                FontTitulo = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, FontTitulo, Brushes.Black, 0, Cory)
            End If

            If mensajeNuevo1.ToString <> "" Then
                ' This loop estimates the wrapped line count, closing a line every col_Izq + 1
                ' steps and once more at the end of the text, and then adds one spare line. With
                ' col_Izq = 40, a 50-character message counts 2 lines plus 1, reserving 3 lines.
                ' Any non-empty message reserves at least 2.
                Dim lon As Integer = Len(mensajeNuevo1.ToString)
                Dim B As Integer
                Dim w As Integer = 0
                Dim NLine As Integer = 0
                For B = 0 To lon
                    If w = col_Izq Or B = mensajeNuevo1.ToString.Length Then
                        NLine = NLine + 1
                        w = 0
                    Else
                        w = w + 1
                    End If
                Next
                NLine = NLine + 1
                FontTitulo = New Font("Arial", 9, FontStyle.Regular)

                ' The rectangle is NLine lines of the 9-point font tall, and the text is centered
                ' and wrapped inside it. The cursor then moves by the same height.
                Dim tamanored As Rectangle = New Rectangle(CorX, Cory, col_Der, NLine * FontTitulo.GetHeight(ev.Graphics))

                ev.Graphics.DrawString(mensajeNuevo1.ToString, FontTitulo, Brushes.Black, tamanored, formato2)
                Cory += NLine * FontTitulo.GetHeight(ev.Graphics)
            End If


            If MensajeEnFacturayNotas.ToString <> "" Then
                ' This uses the same line estimate and centered wrapped box as the message above,
                ' applied to MensajeEnFacturayNotas.
                Dim lon As Integer = Len(MensajeEnFacturayNotas.ToString)
                Dim B As Integer
                Dim w As Integer = 0
                Dim NLine As Integer = 0
                For B = 0 To lon
                    If w = col_Izq Or B = MensajeEnFacturayNotas.ToString.Length Then
                        NLine = NLine + 1
                        w = 0
                    Else
                        w = w + 1
                    End If
                Next
                NLine = NLine + 1
                FontTitulo = New Font("Arial", 9, FontStyle.Regular)

                Dim tamanored As Rectangle = New Rectangle(CorX, Cory, col_Der, NLine * FontTitulo.GetHeight(ev.Graphics))

                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, FontTitulo, Brushes.Black, tamanored, formato2)
                Cory += NLine * FontTitulo.GetHeight(ev.Graphics)
            End If
            ' The blank line before the signature uses whichever font was set last, which is the
            ' 9-point font if a message was printed.
            Cory += FontTitulo.GetHeight(ev.Graphics)


            ev.Graphics.DrawString("Aprobado  ...................... ", FontTitulo, Brushes.Black, 0, Cory)
            Cory += FontTitulo.GetHeight(ev.Graphics)
            ' Option 21 is read with Val as a count of blank lines. A value of 3 leaves three line
            ' heights before the final mark.
            Cory += Val(Plt_Opciones(21)) * FontTitulo.GetHeight(ev.Graphics) 'Espacio al final de la factura
            ' The dash gives the page drawn content at the bottom of the added space.
            ev.Graphics.DrawString("-", FontTitulo, Brushes.Black, 0, Cory)

            ' The counter and cursor are reset before returning, so the next print job starts
            ' again from row 0.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
            Return
        Else
            ' More rows remain, so HasMorePages makes the print system call this handler again.
            ' The new page then picks up at the stored ItemsImpresos.
            FontTitulo = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
    End Sub
#End Region


#End Region


End Class
