' Draws one page of a narrow receipt-style document as a PrintPage handler, printed as an invoice,
' credit note or debit note depending on tipoTicket. It reads only shared state of the Facturacion
' form: option flags in Plt_Opciones, header values, the item grid objtt and the precomputed
' totals. Every line is placed at the running vertical position Cory, which is advanced after each
' draw. The item loop resumes from the shared counter ItemsImpresos on each call and stops at the
' page bottom or after maximoTotal. The totals footer and the reset of ItemsImpresos, CorX and
' Cory happen only on the call that passes the last row.
Imports Hotel.ModMain
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class Facturacion

    ''' <summary>
    ''' Every call redraws the header, then continues the item rows from ItemsImpresos. HasMorePages
    ''' is set on exit so the print engine either calls again or ends the job.
    ''' </summary>
    Private Sub FlegalTicket_VE(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim MyDrawingFont As String = "Arial"
        ' printFont is replaced many times below, and each line's height is taken from whichever
        ' font is current. Moving a font change also changes the spacing of the lines that follow
        ' it.
        Dim printFont As New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Bold)

        ' With SF1 (Far alignment) and x = XInicioMonedas, the right edge of a string sits at that
        ' x, so amounts form a right-aligned column. sfTitle centres text inside its rectangle
        ' and, because of NoClip, may overflow the 5-unit rectangles used for the rule lines.
        ' sFtpCenter is left-aligned.
        Dim SF1 As New StringFormat()
        Dim sfTitle As New StringFormat(StringFormatFlags.NoClip)
        Dim sFtpCenter As New StringFormat(StringFormatFlags.NoClip)
        sfTitle.Alignment = StringAlignment.Center
        sFtpCenter.Alignment = StringAlignment.Near
        SF1.Alignment = StringAlignment.Far

        ' Top offset of the page in units of 20, so an option value of 3 starts the first line at
        ' y = 60. The same formula is used again for continuation pages.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        Dim LongiCaracter As Integer = 40
        Dim XInicioMonedas As Integer = 280


        ' Even types 0, 2 and 4 use a 280-wide column and truncate text to 40 characters. Odd
        ' types 1, 3 and 5 use 190 and 30. Any other value keeps the defaults set just above.
        ' LongiCaracter also sets the length of the rule lines.
        If tipoTicket = 0 Then

            XInicioMonedas = 280
            LongiCaracter = 40

        ElseIf tipoTicket = 1 Then

            XInicioMonedas = 190
            LongiCaracter = 30

        ElseIf tipoTicket = 2 Then

            XInicioMonedas = 280
            LongiCaracter = 40

        ElseIf tipoTicket = 3 Then

            XInicioMonedas = 190
            LongiCaracter = 30


        ElseIf tipoTicket = 4 Then

            XInicioMonedas = 280
            LongiCaracter = 40

        ElseIf tipoTicket = 5 Then
            XInicioMonedas = 190
            LongiCaracter = 30

        End If


        If Plt_Opciones(3) = 1 Then
            ' The header helper draws at the current Cory and returns the position below what it
            ' drew, so the layout continues from there.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, LongiCaracter, XInicioMonedas, Val(Plt_Opciones(44)))
        End If

        printFont = New System.Drawing.Font(MyDrawingFont, 9, FontStyle.Bold)

        If Plt_Opciones(0) = 1 Then
            ' The series line is right-aligned against XInicioMonedas through SF1.
            ev.Graphics.DrawString("Serie # " & NserieLocal.ToString, printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            Cory += printFont.GetHeight(ev.Graphics)
        End If

        Dim NFact As String = ""

        ' NFact is an optional prefix from Plt_Datos(1), placed before the document number. It
        ' stays empty unless option 12 is set.
        If Plt_Opciones(12) = 1 Then
            NFact = Plt_Datos(1)
        End If


        ' Types 2 and 3 print a credit-note heading, types 4 and 5 a debit-note heading, and all
        ' others DocSTR with NFacturaGeneral. Each heading is cut to LongiCaracter characters.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Nota de Crédito # " & NFact & NCreditoGeneral, LongiCaracter), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            End If

        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Nota de Dédito # " & NFact & NDebitogeneral, LongiCaracter), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            End If

        Else

            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left(DocSTR.ToString & " " & NFact & NFacturaGeneral, LongiCaracter), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            End If

        End If

        ' This advance happens even when option 8 hides the number, so the space of that line is
        ' always kept.
        Cory += printFont.GetHeight(ev.Graphics) + 2


        printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)

        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString, LongiCaracter), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
        Cory += printFont.GetHeight(ev.Graphics) + 2


        ' Notes print two lines about the affected document. The "De Fecha" line is not advanced
        ' here; the shared advance after this If/ElseIf/Else moves past it, as it does past the
        ' payment line of invoices.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString, printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            Cory += printFont.GetHeight(ev.Graphics) + 2

            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, printFont, Brushes.Black, XInicioMonedas, Cory, SF1)

        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString, printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            Cory += printFont.GetHeight(ev.Graphics) + 2

            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, printFont, Brushes.Black, XInicioMonedas, Cory, SF1)

        Else

            ' Cond_pago1 set to True prints the credit condition with its due date; otherwise
            ' "CONTADO" is printed.
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString, LongiCaracter), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)

            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", LongiCaracter), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            End If
        End If

        Cory += printFont.GetHeight(ev.Graphics) + 2

        ' In VB a string compared with Nothing equals the empty string. An empty customer name
        ' therefore skips the whole customer block, including its address and phone.
        If clinti1.ToString <> Nothing Then
            printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString.ToUpper, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & cii1.ToString.ToUpper, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2

            If diri1.ToString <> Nothing Then
                printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & diri1.ToString, LongiCaracter), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics) + 2
                ' Trace with LongiCaracter 40: "DIRECCION: " takes 11 characters, so the first
                ' line shows address characters 1-29. When the address is longer than 29, Mid
                ' starting at 30 prints up to 40 more on a second line.
                If Len(diri1.ToString) > LongiCaracter - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString, LongiCaracter - 10, LongiCaracter), printFont, Brushes.Black, 0, Cory)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
            End If

            If tili1.ToString <> Nothing Then
                printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString, LongiCaracter), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics) + 2
            End If
        End If

        ' This bold font is created only to take its height, which leaves a blank gap before the
        ' message lines.
        printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
        Cory += printFont.GetHeight(ev.Graphics) + 2
        printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
        If mensajeNuevo1.ToString <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If

        ' The seller line needs both a non-empty Vendedor1 and option 6. With And, both operands
        ' are always evaluated.
        If Vendedor1.ToString <> Nothing And Plt_Opciones(6) = 1 Then
            ev.Graphics.DrawString(Strings.Left(MesoneroName.ToString & " " & Vendedor1.ToString.ToUpper, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If

        If Transportes1.ToString <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Huesped:" & Transportes1.ToString & "-" & cajasbulticos1.ToString, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If

        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Operador: " & OperadorDiariodeTurno, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If

        ' A rule line of LongiCaracter dashes, centred over the column width XInicioMonedas.
        Dim rectimpoS As New Rectangle(0, Cory, XInicioMonedas, 5)
        ev.Graphics.DrawString(StrDup(LongiCaracter, "-"), printFont, Brushes.Black, rectimpoS, sfTitle)
        Cory += printFont.GetHeight(ev.Graphics)


        printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)

        Dim cadena2 As String = "Descripción"
        ev.Graphics.DrawString(cadena2, printFont, Brushes.Black, 0, Cory)
        If Plt_Opciones(31) = 1 Then
            ' The price column header, like every item amount below, appears only when option 31
            ' is set.
            ev.Graphics.DrawString("PRECIOS " & MonedaSe.ToString, printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
        End If


        Cory += printFont.GetHeight(ev.Graphics)

        printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
        rectimpoS = New Rectangle(0, Cory, XInicioMonedas, 5)
        ev.Graphics.DrawString(StrDup(LongiCaracter, "-"), printFont, Brushes.Black, rectimpoS, sfTitle)
        Cory += printFont.GetHeight(ev.Graphics)

        ' objtt is indexed as (column, row). Column 0 is the quantity, 1 an optional prefix, 2 the
        ' description, 3 the unit price, 4 the line amount, 5 the tax key, and 12-14 optional
        ' notes.
        Do
            ' Checked before any drawing, so when ItemsImpresos already exceeds maximoTotal (for
            ' example an empty range) no row is drawn.
            If ItemsImpresos > maximoTotal Then
                Exit Do
            End If
            Dim CadenaAgregada As String = ""
            If Plt_Opciones(27) = 1 Then
                CadenaAgregada = objtt(1, ItemsImpresos).Value & " "
            End If
            Dim CadenaD As String = CadenaAgregada & objtt(2, ItemsImpresos).Value


            ' The quantity-times-unit-price line appears only for a positive quantity. Rows with
            ' zero or negative quantity show only the description and the amount.
            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                Dim CantidadTxt As String = "Cant. " & objtt(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt(3, ItemsImpresos).Value, MonedaSe.ToString), decTot, 1)
                ev.Graphics.DrawString(CantidadTxt, printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)
            End If
            ' The description gets the column width minus 19 characters, leaving room for the
            ' amount: 21 characters at width 40, 11 at width 30. Padding with spaces and cutting
            ' gives a string of exactly LenP characters.
            Dim LenP As Short = LongiCaracter - 19
            Dim Cad As String = Strings.Left(CadenaD & Space(LenP), LenP)
            ev.Graphics.DrawString(Cad, printFont, Brushes.Black, 0, Cory)

            'MONTO
            Dim estM As String = ""
            ' With option 32, rows with a positive quantity get a tax mark after the amount: " G"
            ' when the tax value looked up from column 5 is above zero, " E" when it is zero.
            If Plt_Opciones(32) = 1 Then

                If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim valimpuesto As Double = 0

                    valimpuesto = ModMain.DevTaxNowValorDbl(CStr(objtt(5, ItemsImpresos).Value))

                    estM = " E"
                    If valimpuesto > 0 Then
                        estM = " G"
                    End If
                End If
            End If

            ' Cory has not moved since the description was drawn, so the right-aligned amount
            ' shares the first description line.
            If Plt_Opciones(31) = 1 Then
                Dim CantidadTxt As String = ModMain.My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(objtt(4, ItemsImpresos).Value), MonedaSe.ToString), decTot, 1) & estM
                ev.Graphics.DrawString(CantidadTxt, printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
            End If

            ' Longer descriptions continue on a second line. Example at width 40: a 30-character
            ' text prints characters 1-21, then 22-30 below. Text beyond LenP + LongiCaracter is
            ' not printed.
            If CadenaD.Length > LenP Then
                Cory += printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(CadenaD, LenP + 1, LongiCaracter), printFont, Brushes.Black, 0, Cory)
            End If


            Cory += printFont.GetHeight(ev.Graphics)


            ' Each note column holds pipe-separated text. Only the second field is printed,
            ' prefixed by "***" and cut at a fixed 40 characters whatever the ticket width.
            If CStr(objtt(12, ItemsImpresos).Value) <> "" Then
                Dim RA As String() = Split(objtt(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(RA(1), 40), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)

            End If

            If CStr(objtt(13, ItemsImpresos).Value) <> "" Then
                Dim RA As String() = Split(objtt(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(RA(1), 40), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)

            End If

            If CStr(objtt(14, ItemsImpresos).Value) <> "" Then
                Dim RA As String() = Split(objtt(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(RA(1), 40), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)

            End If


            ' The page-bottom test runs after the row is complete, so the last row on a page is
            ' drawn in full even if it crosses MarginBounds.Bottom.
            ItemsImpresos += 1
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal Then
                Exit Do
            End If
        Loop

        ' The footer (totals, amount in words, codes) prints only once the row index has passed
        ' maximoTotal. Otherwise the Else branch asks for another page, and the next call redraws
        ' the whole header before continuing from ItemsImpresos.
        If ItemsImpresos > maximoTotal Then

            ' Option 55 turns on the whole totals block: subtotal, adjustments, tax lines, total,
            ' amount in words, payment and exchange-rate text.
            If Plt_Opciones(55) = 1 Then

                Dim rectimpoB As New Rectangle(0, Cory, XInicioMonedas, 5)
                ev.Graphics.DrawString(StrDup(LongiCaracter, "-"), printFont, Brushes.Black, rectimpoB, sfTitle)
                Cory += printFont.GetHeight(ev.Graphics)

                ' At this point ItemsImpresos has just passed maximoTotal. With rows counted from
                ' 0 it equals maximoTotal + 1, which is the count printed.
                If Plt_Opciones(5) = 1 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 6, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Items " & ItemsImpresos, printFont, Brushes.Black, 0, Cory)
                    Cory += printFont.GetHeight(ev.Graphics)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                End If

                Cory += printFont.GetHeight(ev.Graphics)
                printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                ev.Graphics.DrawString("SUB TOTAL " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                ' Every amount in the footer is converted by LTmonedaCH with LocalVmoneda1 and
                ' MonedaSe, then formatted by My_Formati with decTot. The label on the left uses
                ' the same Cory, so both share one line.
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)

                Cory += printFont.GetHeight(ev.Graphics)

                ' Discount and surcharge lines appear only when their amounts are above zero, each
                ' with its percentage in the label.
                If Tot_Desc1 > 0 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If

                If Tot_Recargo1 > 0 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("RECARGOS " & prRec1 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If

                ' The exempt total is printed only when be is above zero.
                If be > 0 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL EXENTO " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If

                ' Each of the up to three tax rates prints two lines, its base (b1..b3) and its
                ' tax (i1..i3). A rate is skipped when its tax amount is not above zero.
                If i1 > 0 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)

                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If

                If i2 > 0 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If


                If i3 > 0 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                    printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If

                printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Bold)

                ' The grand total montoApagar1 is always printed when the block is enabled,
                ' followed by a rule line of "=" characters.
                ev.Graphics.DrawString("TOTAL " & Mone.ToString, printFont, Brushes.Black, 0, Cory)
                printFont = New System.Drawing.Font(MyDrawingFont, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), decTot, 1), printFont, Brushes.Black, XInicioMonedas, Cory, SF1)
                Cory += printFont.GetHeight(ev.Graphics)


                rectimpoS = New Rectangle(0, Cory, XInicioMonedas, 5)
                ev.Graphics.DrawString(StrDup(LongiCaracter, "="), printFont, Brushes.Black, rectimpoS, sfTitle)

                Cory += printFont.GetHeight(ev.Graphics)


                If Plt_Opciones(2) = 1 Then
                    printFont = New System.Drawing.Font(MyDrawingFont, 7, FontStyle.Regular)

                    ' The amount in words gets a rectangle two lines high, so longer text wraps
                    ' within it, and Cory moves two lines whether or not the text filled them.
                    Dim rect_imp As New Rectangle(CorX, Cory, XInicioMonedas, printFont.GetHeight(ev.Graphics) * 2)

                    ev.Graphics.DrawString("Son " & Mone.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString)), printFont, Brushes.Black, rect_imp, sFtpCenter)
                    Cory += printFont.GetHeight(ev.Graphics) * 2
                End If


                If Plt_Opciones(1) = 1 Then
                    ' The "Pagado en" line needs both option 1 and an invoice document type.
                    If eTipoDoc = TipoDocumento.Factura Then
                        Dim rectimp_PP As New Rectangle(CorX, Cory, XInicioMonedas, printFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString, printFont, Brushes.Black, rectimp_PP, sFtpCenter)
                        Cory += printFont.GetHeight(ev.Graphics)
                    End If
                End If


                If Plt_Opciones(56) = 1 Then
                    Cory += printFont.GetHeight(ev.Graphics)
                    ' Only the first tax rate's base and tax, the exempt amount and LocalTaxIGTF
                    ' are passed to build this text, along with the total.
                    Dim textoME As String = ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF)
                    Dim leAu As Integer = 20
                    ' The box height grows with the text length: up to 60 characters gives 20
                    ' units, 61-80 gives 40, and more than 80 gives 60. Cory then moves past
                    ' the whole box, so 90 characters move it 60.
                    If textoME.Length > 60 Then leAu = 40
                    If textoME.Length > 80 Then leAu = 60

                    Dim recMO As New Rectangle(0, Cory, XInicioMonedas, leAu)
                    printFont = New System.Drawing.Font("Arial", 7.0!, FontStyle.Regular)
                    ev.Graphics.DrawString(textoME, printFont, Brushes.Black, recMO, sfTitle)
                    Cory += leAu
                End If
            End If

            ' The dynamic message is printed outside the option-55 block, on every final page
            ' where it is non-empty. It is drawn from x = 0 with no width limit.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += printFont.GetHeight(ev.Graphics)
                printFont = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            ' Line count for the centred message. Trace with width 40 and 50 characters: contE
            ' reaches 40 at k = 40 (one line), k = 50 equals the length (two lines), and the final
            ' increment gives three. A 10-character message reserves two lines.
            Dim contE As Integer = 0
            Dim lines As Integer = 0
            If MensajeEnFacturayNotas.ToString <> "" Then

                For k = 0 To Len(MensajeEnFacturayNotas.ToString)
                    If contE = LongiCaracter Or k = MensajeEnFacturayNotas.ToString.Length Then
                        lines += 1
                        contE = 0
                    Else
                        contE += 1
                    End If
                Next
                lines += 1

                printFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
                ' The rectangle is as tall as the counted lines in the 9-point font, and Cory
                ' moves by the same amount.
                Dim rectmsm As New Rectangle(CorX, Cory, XInicioMonedas, lines * printFont.GetHeight(ev.Graphics))

                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, printFont, Brushes.Black, rectmsm, sfTitle)
                Cory += lines * printFont.GetHeight(ev.Graphics)
            End If

            ' Option 16 draws a 100 by 50 Code 128 image of PedNum1, centred in the column: x =
            ' 280/2 - 50 = 90 at width 280, or 45 at width 190. Any exception while building or
            ' drawing it is swallowed, and the rest of the footer still prints.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += printFont.GetHeight(ev.Graphics)
                    Dim AnchoCodeBar As Short = 100
                    Dim AlturaCodeBar As Short = 50
                    Dim XinicioCodeBar As Integer = (XInicioMonedas / 2) - (AnchoCodeBar / 2)

                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + XinicioCodeBar, Cory, AnchoCodeBar, AlturaCodeBar)
                    Cory += AlturaCodeBar
                Catch ex As Exception
                End Try

            End If

            ' The QR image of Cuufe1 is centred on half of MarginBounds.Width + 60. Cory is not
            ' advanced by its 100-unit height here; failures are swallowed like the barcode's.
            If Cuufe1 <> "" Then
                Try
                    Cory += printFont.GetHeight(ev.Graphics)
                    Dim AnchoCodeBar As Short = 100
                    Dim AlturaCodeBar As Short = 100
                    Dim XinicioCodeBar As Integer = ((ev.MarginBounds.Width + 60) / 2) - (AnchoCodeBar / 2)

                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Cuufe1), CorX + XinicioCodeBar, Cory, AnchoCodeBar, AlturaCodeBar)
                Catch ex As Exception
                End Try
            End If

            ' Plt_Opciones(21) gives a number of blank lines in the current font, added before the
            ' final dash is drawn at the bottom.
            Cory += Val(Plt_Opciones(21)) * printFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", printFont, Brushes.Black, 0, Cory)
            ' Resetting the shared counter and coordinates lets the next print job start from row
            ' 0 at the top. HasMorePages = False ends the job.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0

            ev.HasMorePages = False
        Else
            ' Not all rows fit: ItemsImpresos keeps the next row index, Cory returns to the top
            ' offset, and HasMorePages = True makes the print engine call this handler again for a
            ' new page.
            printFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
    End Sub

End Class
