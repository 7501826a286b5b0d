' Draws one page of a sale ticket, credit note or debit note on narrow roll paper as a PrintPage
' handler, moving down the page with the running vertical position Cory. Each page repeats the
' heading block: title, number, dates, payment terms, customer data, messages and column headers.
' It then prints item rows from the objtt grid, starting at the shared counter ItemsImpresos and
' continuing until the page's bottom margin. The page on which the last row fits also prints the
' totals, tax bases, payment text, messages, barcode and QR code. Setting ev.HasMorePages makes
' the printing framework call this handler again, and the counters are reset after the final page
' so the next job starts at row 0.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Math
Imports System.Web.Script.Serialization
Imports System.Web
Imports Hotel.ModRestType

Partial Public Class Facturacion


    'IMPRESION TICKET****************************************************************************************************

    Private Sub FlegalTicket_CO(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fuente = "Arial"
        ' Fonts are replaced many times below. Every later Cory step uses the height of whichever
        ' font is current at that point, so changing a font size also changes the spacing that
        ' follows it.
        Dim printFont As New Font(fuente, 8, FontStyle.Bold)

#Region "Definiciones"
        ' Right-aligned text is drawn with x = AnchoTicket, so it ends at the ticket's right edge.
        ' Left-aligned text is drawn from x = 0.
        Dim rightFormat As New StringFormat
        ' NoClip lets the dashed separators show in full even though their layout rectangles are
        ' only 5 pixels high.
        Dim centerFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim lefFormat As New StringFormat(StringFormatFlags.NoClip)
        centerFormat.Alignment = StringAlignment.Center
        lefFormat.Alignment = StringAlignment.Near
        rightFormat.Alignment = StringAlignment.Far

        ' The top offset is an option value in steps of 20. For example, an option value of 2
        ' starts the first line at Y = 40. The same offset is applied again at 409 for every
        ' following page.
        Cory = Plt_Opciones(17) * 20
        CorX = 000
        ' These defaults also apply to any tipoTicket value outside 0 to 5.
        Dim MaxCarac As Integer = 40
        Dim AnchoTicket As Integer = 280

        ' Even types 0, 2 and 4 use the wide layout (280 wide, 40 characters). Odd types 1, 3 and
        ' 5 use the narrow layout (190 wide, 30 characters). Types 2 and 3 print credit-note text,
        ' 4 and 5 print debit-note text, and other types print the invoice text.
        If tipoTicket = 0 Then
            AnchoTicket = 280
            MaxCarac = 40
        ElseIf tipoTicket = 1 Then
            AnchoTicket = 190
            MaxCarac = 30
        ElseIf tipoTicket = 2 Then
            AnchoTicket = 280
            MaxCarac = 40
        ElseIf tipoTicket = 3 Then
            AnchoTicket = 190
            MaxCarac = 30
        ElseIf tipoTicket = 4 Then
            AnchoTicket = 280
            MaxCarac = 40
        ElseIf tipoTicket = 5 Then
            AnchoTicket = 190
            MaxCarac = 30
        End If
#End Region
        '# ADD LOGO *******************************************************
        '****************************** 
        If Plt_Opciones(3) = 1 Then Cory = TituloFacturaTicket_Best(ev, Cory, CorX, MaxCarac, AnchoTicket, Val(Plt_Opciones(44)))
        '# ADD LOGO *******************************************************
        '# ADD TITULO *******************************************************
        '********************************************************************
        printFont = New Font(fuente, 9, FontStyle.Bold)
        ' When this option is on, the serial line is printed above the document number and moves
        ' Cory down by one bold line.
        If Plt_Opciones(0) = 1 Then
            ev.Graphics.DrawString("Serie # " & NserieLocal.ToString, printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
            Cory += printFont.GetHeight(ev.Graphics)
        End If

        '==================================================Numero de Factura
        Dim DOCNUM As String = ""
        ' The prefix from Plt_Datos(1) is added in front of the document number only when option
        ' 12 is set. Otherwise DOCNUM stays empty and the number prints alone.
        If Plt_Opciones(12) = 1 Then
            DOCNUM = Plt_Datos(1)
        End If
        ' Every number line is cut to MaxCarac characters by Strings.Left, so a long prefix
        ' shortens the visible number.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Strings.Left("Nota de Crédito # " & DOCNUM & NCreditoGeneral, MaxCarac), printFont, Brushes.Black, AnchoTicket, Cory, rightFormat)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Strings.Left("Nota de Dédito # " & DOCNUM & NDebitogeneral, MaxCarac), printFont, Brushes.Black, AnchoTicket, Cory, rightFormat)
        Else
            If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Strings.Left(DocSTR.ToString & " " & DOCNUM & NFacturaGeneral, MaxCarac), printFont, Brushes.Black, AnchoTicket, Cory, rightFormat)
        End If


        '==================================================FECHA DE EMISION
        Cory += printFont.GetHeight(ev.Graphics) + 2
        printFont = New Font(fuente, 8, FontStyle.Regular)
        ' The date is right-aligned and truncated like the title. Cory then moves down by one
        ' regular line plus 2 pixels.
        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString(), MaxCarac), printFont, Brushes.Black, AnchoTicket, Cory, rightFormat)
        Cory += printFont.GetHeight(ev.Graphics) + 2
        '==================================================CONSULTA DE LA FACTURA AFECTADA 
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ' Credit notes print two lines naming the linked document and its date. Only the first
            ' line moves Cory here, and the second is moved past by the shared step at 102.
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString(), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString(), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
        Else
            ' Ordinary invoices print a single line instead: the due date when Cond_pago1 is True,
            ' otherwise the cash wording.
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString(), MaxCarac), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", MaxCarac), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
            End If
        End If
        ' This shared step moves past whichever single line, or second line, the branch above just
        ' drew.
        Cory += printFont.GetHeight(ev.Graphics) + 2
        '==================================================cliente
        If clinti1.ToString <> Nothing Then
            printFont = New Font(fuente, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
            Cory += printFont.GetHeight(ev.Graphics) + 2
            printFont = New Font(fuente, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString.ToUpper, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ' The country identifier label and the customer's document are joined on one
            ' upper-cased line.
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & cii1.ToString.ToUpper, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
            Cory += printFont.GetHeight(ev.Graphics) + 2

            If diri1.ToString <> Nothing Then
                printFont = New Font(fuente, 7, FontStyle.Regular)
                ' The label "DIRECCION: " uses 11 characters. With MaxCarac 40, only the first 29
                ' characters of the address fit on this line.
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & diri1.ToString, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
                Cory += printFont.GetHeight(ev.Graphics) + 2
                ' For example, with MaxCarac 40 a 50-character address exceeds 29. Mid then starts
                ' at position 30 and prints characters 30 to 50 on a second line. This second line
                ' adds no 2-pixel gap.
                If Len(diri1.ToString) > MaxCarac - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString, MaxCarac - 10, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
            End If
            If tili1.ToString <> Nothing Then
                printFont = New Font(fuente, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
                Cory += printFont.GetHeight(ev.Graphics) + 2
            End If
        End If

        ' The 7-point bold font is set only to measure a blank gap before the messages. The
        ' regular font is restored right after.
        printFont = New Font(fuente, 7, FontStyle.Bold)
        Cory = Cory + printFont.GetHeight(ev.Graphics) + 2
        printFont = New Font(fuente, 8, FontStyle.Regular)

        If mensajeNuevo1.ToString <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If
        ' The vendor line needs both a non-empty name and option 6. VB's And evaluates both sides.
        If Vendedor1.ToString <> Nothing And Plt_Opciones(6) = 1 Then
            ev.Graphics.DrawString(Strings.Left(MesoneroName.ToString & " " & Vendedor1.ToString.ToUpper, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If

        If Transportes1.ToString <> Nothing Then
            ' The Transportes1 text and the cajasbulticos1 text are printed on one line with the
            ' label "Huesped:" and a dash between them.
            ev.Graphics.DrawString(Strings.Left("Huesped:" & Transportes1.ToString & "-" & cajasbulticos1.ToString, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If

        ' The separator is MaxCarac dashes centered across the ticket width, so its length follows
        ' the ticket type.
        Dim Linea As New Rectangle(0, CInt(Cory), AnchoTicket, 5)
        ev.Graphics.DrawString(StrDup(MaxCarac, "-"), printFont, Brushes.Black, Linea, centerFormat)
        Cory += printFont.GetHeight(ev.Graphics)

        '--------------------articulos
        printFont = New Font(fuente, 7, FontStyle.Bold)
        Dim DesArticulos As String = "Descripción"
        ev.Graphics.DrawString(DesArticulos, printFont, Brushes.Black, 0, CFloat(Cory))
        ' The price column header is printed only when option 31 is on. The same option controls
        ' the per-row prices at 187.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " & MonedaSe.ToString(), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
        End If

        Cory += printFont.GetHeight(ev.Graphics)
        printFont = New Font(fuente, 8, FontStyle.Regular)
        Linea = New Rectangle(0, CInt(Cory), AnchoTicket, 5)
        ev.Graphics.DrawString(StrDup(MaxCarac, "-"), printFont, Brushes.Black, Linea, centerFormat)
        Cory += printFont.GetHeight(ev.Graphics)
        ' ItemsImpresos keeps its value between calls, so each page continues from the first row
        ' not yet printed. If it already exceeds maximoTotal, no rows print and the totals follow
        ' directly.
        While ItemsImpresos <= maximoTotal
            Dim SKUticket As String = ""
            ' objtt is indexed (column, row). Column 1 is put in front of the name as a SKU when
            ' option 27 is set, and column 2 is the description.
            If Plt_Opciones(27) = 1 Then SKUticket = objtt(1, ItemsImpresos).Value & " "
            Dim NOMBRE As String = SKUticket & objtt(2, ItemsImpresos).Value
            ' The quantity line is printed only for a positive column-0 value. It shows the
            ' quantity and the column-3 amount, converted and formatted.
            If objtt(0, ItemsImpresos).Value > 0 Then
                ' Every amount on the ticket goes through the same LTmonedaCH and My_Formati pair
                ' with LocalVmoneda1, MonedaSe and decTot. A change to how amounts are shown must
                ' be made in all of them to stay consistent.
                Dim medidaArticulo As String = "Cant. " & objtt(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt(3, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1)
                ev.Graphics.DrawString(medidaArticulo, printFont, Brushes.Black, CInt(0), CInt(Cory))
                Cory += printFont.GetHeight(ev.Graphics)
            End If
            ' The name column leaves 19 characters for the price. This gives 21 characters on the
            ' wide layout and 11 on the narrow one.
            Dim Wx As Int16 = MaxCarac - 19
            ' Padding with spaces and then cutting gives a fixed-width name. Any part beyond Wx is
            ' printed on a second line at 191.
            Dim nombreart As String = Strings.Left(NOMBRE & Space(Wx), Wx)
            ev.Graphics.DrawString(nombreart, printFont, Brushes.Black, 0, CFloat(Cory))
            Dim exentoI As String = ""
            ' With option 32 on, rows with a positive quantity get a tax marker after their price.
            ' " G" is used when the tax value looked up from column 5 is above zero, and " E"
            ' otherwise.
            If Plt_Opciones(32) = 1 Then
                If objtt(0, ItemsImpresos).Value > 0 Then
                    Dim IvaV As Double = DevTaxNowValorDbl(CStr(objtt(5, ItemsImpresos).Value))
                    exentoI = " E"
                    If IvaV > 0 Then exentoI = " G"
                End If
            End If

            Dim PrecioUniStr As String
            If Plt_Opciones(31) = 1 Then
                PrecioUniStr = My_Formati(LTmonedaCH(LocalVmoneda1, objtt(4, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1) & exentoI
                ev.Graphics.DrawString(PrecioUniStr, printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
            End If
            ' For example, a 30-character name on the wide layout prints characters 1 to 21 on the
            ' first line and characters 22 to 30 on the next. The second line is cut at MaxCarac
            ' characters.
            If NOMBRE.Length > Wx Then
                Cory += printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(NOMBRE, Wx + 1, MaxCarac), printFont, Brushes.Black, 0, CFloat(Cory))
            End If
            Cory += printFont.GetHeight(ev.Graphics)

            '--------- NRO serial
            If CStr(objtt(12, ItemsImpresos).Value) <> "" Then
                Dim VecSplitSerie() As String = Split(objtt(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(VecSplitSerie(1), 40), printFont, Brushes.Black, 0, CFloat(Cory))
                Cory += printFont.GetHeight(ev.Graphics)
            End If
            If CStr(objtt(13, ItemsImpresos).Value) <> "" Then
                Dim VecSplitSerie() As String = Split(objtt(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(VecSplitSerie(1), 40), printFont, Brushes.Black, 0, CFloat(Cory))
                Cory += printFont.GetHeight(ev.Graphics)
            End If
            '---------Color y Talla
            If CStr(objtt(14, ItemsImpresos).Value) <> "" Then
                Dim VecSplitSerie() As String = Split(objtt(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(VecSplitSerie(1), 40), printFont, Brushes.Black, 0, CFloat(Cory))
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            ' The counter advances before the page-bottom test, so a row that is cut off by the
            ' break is never printed twice.
            ItemsImpresos += 1
            ' The test runs only after a whole row is drawn. A row that starts above the bottom
            ' margin is completed even if it runs past the margin.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal Then Exit While
        End While
        '----------------No hay mas inems para imprimir
        If ItemsImpresos > maximoTotal Then

            Linea = New Rectangle(0, CInt(Cory), AnchoTicket, 5)
            ev.Graphics.DrawString(StrDup(MaxCarac, "-"), printFont, Brushes.Black, Linea, centerFormat)
            Cory += printFont.GetHeight(ev.Graphics)
            If Plt_Opciones(5) = 1 Then
                printFont = New Font(fuente, 6, FontStyle.Bold)
                ' After the loop, ItemsImpresos equals maximoTotal + 1. With rows 0 to 4, the line
                ' reads "Total Items 5".
                ev.Graphics.DrawString("Total Items " & CStr(ItemsImpresos), printFont, Brushes.Black, 0, CFloat(Cory))
                Cory += printFont.GetHeight(ev.Graphics)
                printFont = New Font(fuente, 8, FontStyle.Regular)
            End If
            ' The whole totals block depends on option 55. When it is off, the ticket goes
            ' straight from the items to the messages and codes.
            If Plt_Opciones(55) = 1 Then
                Cory += printFont.GetHeight(ev.Graphics)
                printFont = New Font(fuente, 7, FontStyle.Bold)
                ev.Graphics.DrawString("SUB TOTAL " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                printFont = New Font(fuente, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                Cory += printFont.GetHeight(ev.Graphics)

                ' Each optional total line is drawn only when its amount is positive. Zero lines
                ' are left out, not printed as zero.
                If Tot_Desc1 > 0 Then
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("DESCUENTOS " & CStr(prdes1) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
                If be > 0 Then
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL EXENTO " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
                ' For each of the three positive tax amounts, two lines print: the base (b1, b2 or
                ' b3) and then the tax itself, both labelled with the matching rate Iva1, Iva2 or
                ' Iva3.
                If i1 > 0 Then
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & CStr(Iva1) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & CStr(Iva1) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
                If i2 > 0 Then
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & CStr(Iva2) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & CStr(Iva2) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
                If i3 > 0 Then
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & CStr(Iva3) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & CStr(Iva3) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If

                ' The fourth group prints only a base line, labelled with DevTaxNameSTR(4) rather
                ' than a rate.
                If b4 > 0 Then
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & DevTaxNameSTR(4) & " " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
                printFont = New Font(fuente, 7, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL S/PROP. " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                printFont = New Font(fuente, 8, FontStyle.Regular)
                ' This total leaves out the surcharge. For example, montoApagar1 110 with
                ' Tot_Recargo1 10 prints 100 here.
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1 - Tot_Recargo1, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                Cory += printFont.GetHeight(ev.Graphics)

                ' When there is no surcharge, no separate amount-to-pay line is printed, and the
                ' line above already equals montoApagar1.
                If Tot_Recargo1 > 0 Then
                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("PROP. VOLUNTARIA " & CStr(prRec1) & " % " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)

                    printFont = New Font(fuente, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL A PAGAR " & Mone.ToString(), printFont, Brushes.Black, 0, CFloat(Cory))
                    printFont = New Font(fuente, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString()), decTot, 1), printFont, Brushes.Black, AnchoTicket, CFloat(Cory), rightFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If

                Linea = New Rectangle(0, CInt(Cory), AnchoTicket, 5)
                ev.Graphics.DrawString(StrDup(MaxCarac, "="), printFont, Brushes.Black, Linea, centerFormat)
                Cory += printFont.GetHeight(ev.Graphics)
                '-------------------Total a pagar
                If Plt_Opciones(2) = 1 Then
                    printFont = New Font(fuente, 7, FontStyle.Regular)
                    ' The box is two lines high so the amount written in words can wrap. Cory
                    ' moves by the same two lines whatever the text's length.
                    Dim Linea3 As New Rectangle(CorX, Cory, AnchoTicket, printFont.GetHeight(ev.Graphics) * 2)
                    ev.Graphics.DrawString("Son " & Mone.ToString() & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString())), printFont, Brushes.Black, Linea3, lefFormat)
                    Cory += printFont.GetHeight(ev.Graphics) * 2
                End If
                If Plt_Opciones(1) = 1 Then
                    ' The payment line needs both option 1 and eTipoDoc equal to 0.
                    If eTipoDoc = 0 Then
                        Dim Linea3 As New Rectangle(CorX, Cory, AnchoTicket, printFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString(), printFont, Brushes.Black, New RectangleF(Linea3.Location.X, Linea3.Location.Y, Linea3.Size.Width, Linea3.Size.Height), lefFormat)
                        Cory += printFont.GetHeight(ev.Graphics)
                    End If
                End If
                If Plt_Opciones(56) = 1 Then
                    Cory += printFont.GetHeight(ev.Graphics)
                    Dim cad As String = ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF)
                    ' The box height grows with the text's length: 20 up to 60 characters, 40
                    ' above 60, and 60 above 80. For example, a 90-character text gets a 60-pixel
                    ' box.
                    Dim heig As Int16 = 20
                    If cad.Length > 60 Then
                        heig = 40
                    End If
                    If cad.Length > 80 Then
                        heig = 60
                    End If
                    Dim Linea3 As New Rectangle(0, CInt(Cory), AnchoTicket, heig)
                    printFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(cad, printFont, Brushes.Black, Linea3, centerFormat)
                    ' Cory moves past the whole box. A 70-character text moves it by 40.
                    Cory += heig
                End If
            End If

            ' This message and the ones below print on the final page whether or not the totals
            ' block was enabled.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += printFont.GetHeight(ev.Graphics)
                printFont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, printFont, Brushes.Black, 0, CFloat(Cory))
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If MensajeEnFacturayNotas.ToString <> "" Then
                Dim carac As Int32 = Len(MensajeEnFacturayNotas.ToString)
                Dim VLinea As Int16 = 0
                Dim Lineas As Int16 = 0
                ' The loop counts how many MaxCarac-character lines the message needs, and one
                ' extra line is added after it. For example, a 50-character message with MaxCarac
                ' 40 counts a line at position 40 and another at the end. That gives 2, plus 1,
                ' for a box 3 lines high in 9-point type.
                For ik = 0 To carac
                    If VLinea = MaxCarac Or ik = MensajeEnFacturayNotas.ToString.Length Then Lineas += 1 : VLinea = 0 Else VLinea += 1
                Next
                Lineas += 1
                printFont = New Font("Arial", 9, FontStyle.Regular)
                Dim Linea3 As New Rectangle(CorX, CInt(Cory), AnchoTicket, CInt(Lineas * printFont.GetHeight(ev.Graphics)))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, printFont, Brushes.Black, Linea3, centerFormat)
                Cory += Lineas * printFont.GetHeight(ev.Graphics)
            End If

            '============================================================================CODIGO DE BARRAS
            If Plt_Opciones(16) = 1 Then
                ' If the barcode image cannot be made or drawn, the empty Catch skips it and the
                ' rest of the page still prints.
                Try
                    Cory += printFont.GetHeight(ev.Graphics)
                    Dim Wx As Int16 = 100
                    Dim Hy As Int16 = 50
                    ' The barcode is centered on the ticket width: 280 / 2 − 100 / 2 = 90, or 45
                    ' on the 190-wide layout.
                    Dim Wy As Integer = CInt(AnchoTicket / 2 - Wx / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + Wy, Cory, CInt(Wx), CInt(Hy))
                    Cory += Hy
                Catch ex As Exception

                End Try
            End If
            '============================================================================CODIGO QR
            If Cuufe1 <> "" Then
                ' The QR code is drawn only when Cuufe1 is not empty. Failures are skipped the
                ' same way as for the barcode.
                Try
                    Cory += printFont.GetHeight(ev.Graphics)
                    Dim Wx As Int16 = 100
                    Dim Hy As Int16 = 100
                    Dim Anc As Integer = ev.MarginBounds.Width
                    ' The QR position comes from the page margins rather than the ticket width.
                    ' For example, a margin width of 700 gives (700 + 60) / 2 − 50 = 330.
                    Dim Wy As Integer = CInt((Anc + 60) / 2 - Wx / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Cuufe1), CorX + Wy, Cory, CInt(Wx), CInt(Hy))
                Catch ex As Exception

                End Try
            End If

            '============================================================================
            Cory += Val(Plt_Opciones(21)) * printFont.GetHeight(ev.Graphics)
            ' After the Plt_Opciones(21) blank lines, a single dash is drawn so the page has
            ' content at that lower position.
            ev.Graphics.DrawString("-", printFont, Brushes.Black, 0, CFloat(Cory))
            ' The counters are reset so the next print job starts at row 0 with a fresh vertical
            ' position.
            ItemsImpresos = 0
            CorX = 000
            Cory = 0
            ev.HasMorePages = False
        Else
            ' For an unfinished ticket, Cory goes back to the top offset used at 30, and the
            ' heading block is printed again on the next page.
            printFont = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
    End Sub

    'termina impresion ticket

End Class
