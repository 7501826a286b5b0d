' Renders one receipt-style ticket page for invoices, credit notes and debit notes as a PrintPage
' handler on the Facturacion class. Text is laid out as fixed-width lines, cut or padded to a
' character budget picked from tipoTicket, and each line moves the shared vertical cursor Cory
' down by a fixed step. Layout choices come from the Plt_Opciones flag array, while document data,
' totals and the item rows in objtt are read from other class members. Item progress is kept in
' ItemsImpresos, which the handler resets together with the cursors once the footer is drawn, and
' HasMorePages is set to False so the job ends on this page.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports System.Drawing.Printing


Partial Public Class Facturacion


    ''' <summary>
    ''' Draws top to bottom in one pass; content is never carried to another page, since
    ''' HasMorePages is only ever set to False.
    ''' </summary>
    Private Sub FlegalTicket_SF_CO(ByVal sender As Object, ByVal ev As PrintPageEventArgs) 

        Dim prtFont As String = "Arial"

        Dim centrado As StringFormat
        centrado = New StringFormat(StringFormatFlags.NoClip)
        Dim fuente As New Font(prtFont, 8, FontStyle.Regular)

        ' numeroCar is the character budget per line used by every Left, padding and dash row;
        ' saltoCar is the vertical step added to Cory after each line.
        Dim numeroCar As Short = 40
        Dim saltoCar As Integer = 15


        ' Even tipoTicket values (0, 2, 4) get 40 characters and odd ones (1, 3, 5) get 30; any
        ' other value keeps the default 40. The pairs 2/3 and 4/5 are later treated as credit and
        ' debit notes.
        If tipoTicket = 0 Then
            numeroCar = 40
        ElseIf tipoTicket = 1 Then
            numeroCar = 30
        ElseIf tipoTicket = 2 Then
            numeroCar = 40

        ElseIf tipoTicket = 3 Then
            numeroCar = 30
        ElseIf tipoTicket = 4 Then
            numeroCar = 40

        ElseIf tipoTicket = 5 Then
            numeroCar = 30
        End If


        ' The top offset is option 17 times 20, e.g. option 17 = 2 starts text at 40; CorX stays
        ' 0, so text is left-aligned at the page origin.
        Cory = Plt_Opciones(17) * 20
        CorX = 0


        ' When option 3 is on, the header routine draws the title and returns the cursor below it,
        ' so the next line continues from there.
        If Plt_Opciones(3) = 1 Then
            Cory = TituloFacturaTicket(ev, Cory, CorX, numeroCar, saltoCar)

        End If


        Cory += saltoCar

        ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)

        If Plt_Opciones(0) = 1 Then 'Serie
            Cory += saltoCar
            ev.Graphics.DrawString("      Serie " & NserieLocal.ToString(), fuente, Brushes.Black, CorX, Cory)

        End If

        ' SerieLocal prefixes the document number only when option 12 is on; otherwise the number
        ' prints bare.
        Dim SerieLocal As String = ""
        If Plt_Opciones(12) = 1 Then
            SerieLocal = Plt_Datos(1)
        End If

        ' The number line is printed only when option 8 is on, and its label depends on the ticket
        ' pair: 2/3 credit note, 4/5 debit note, anything else DocSTR with the invoice number.
        If tipoTicket = 2 Or tipoTicket = 3 Then 'Nota Credito
            If Plt_Opciones(8) = 1 Then
                Cory += saltoCar
                ev.Graphics.DrawString(Strings.Left("  Nota de Crédito # " & SerieLocal & NCreditoGeneral, numeroCar), fuente, Brushes.Black, CorX, Cory)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then    'Nota Debito
            If Plt_Opciones(8) = 1 Then
                Cory += saltoCar
                ev.Graphics.DrawString(Strings.Left("  Nota de Débito # " & SerieLocal & NDebitogeneral, numeroCar), fuente, Brushes.Black, CorX, Cory)
            End If
        Else
            If Plt_Opciones(8) = 1 Then
                Cory += saltoCar
                ev.Graphics.DrawString(Strings.Left("  " & DocSTR.ToString() & " " & SerieLocal & NFacturaGeneral, numeroCar), fuente, Brushes.Black, CorX, Cory)
            End If
        End If

        Cory += saltoCar
        ev.Graphics.DrawString(Strings.Left("  Fecha: " & FechaEmite1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
        Cory += saltoCar
        ev.Graphics.DrawString(Strings.Left("  Hora: " & Lahora1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
        Cory += saltoCar

        ' Notes print the linked invoice and its date instead of payment terms; invoices show
        ' CREDITO with the due date when Cond_pago1 is True, else CONTADO. Cory is not advanced
        ' after this block until the extra 3 units below, which set the customer block slightly
        ' apart.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString(), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), fuente, Brushes.Black, CorX, Cory)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString(), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), fuente, Brushes.Black, CorX, Cory)
        Else

            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", numeroCar), fuente, Brushes.Black, CorX, Cory)
            End If

        End If


        Cory += saltoCar + 3

        ' The customer block appears only when clinti1 is non-empty; address and phone are further
        ' skipped when their own values are empty.
        If clinti1.ToString() <> "" Then

            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString().ToUpper(), numeroCar), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & cii1.ToString().ToUpper(), numeroCar), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

            If diri1.ToString() <> "" Then
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & diri1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
                ' "DIRECCION: " takes 11 characters, so the first line holds numeroCar - 11
                ' address characters and the continuation starts at position numeroCar - 10. With
                ' width 40: characters 1–29 go on the first line, characters 30–69 on the second,
                ' and anything beyond is not printed.
                If Len(diri1.ToString()) > numeroCar - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString(), numeroCar - 10, numeroCar), fuente, Brushes.Black, CorX, Cory)
                    Cory += saltoCar

                End If
            End If
            'Telefono
            If tili1.ToString() <> "" Then

                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar

            End If

        End If

        ' This advance uses the font's measured height plus 2 rather than saltoCar.
        If mensajeNuevo1.ToString() <> "" Then

            ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
            Cory += (fuente.GetHeight(ev.Graphics) + 2)

        End If


        ' The vendor line needs both a name and option 6; its label comes from MesoneroName.
        If Vendedor1.ToString() <> "" And Plt_Opciones(6) = 1 Then
            ev.Graphics.DrawString(Strings.Left(MesoneroName.ToString() & " " & Vendedor1.ToString().ToUpper(), numeroCar), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

        End If


        If Transportes1.ToString() <> "" Then
            ev.Graphics.DrawString(Strings.Left("Huesped:" & Transportes1.ToString() & "-" & cajasbulticos1.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

        End If

        ev.Graphics.DrawString(Strings.StrDup(numeroCar, "-"), fuente, Brushes.Black, CorX, Cory)
        Cory += saltoCar

        ' The heading pads "Descripción " to numeroCar - 7 characters and appends the 7-character
        ' "PRECIOS", so it fills the width exactly: 33 + 7 = 40 on a 40-character ticket.
        ev.Graphics.DrawString(Strings.Left("Descripción " & Space(numeroCar - 7), numeroCar - 7) & "PRECIOS", fuente, Brushes.Black, CorX, Cory)

        Cory += saltoCar

        ev.Graphics.DrawString(Strings.StrDup(numeroCar, "-"), fuente, Brushes.Black, CorX, Cory)
        Cory += saltoCar


        ' The bound is inclusive: rows ItemsImpresos through maximoTotal are drawn, so with
        ' ItemsImpresos = 0 and maximoTotal = 4 five rows print and the counter ends at 5. objtt
        ' is indexed (column, row): column 0 is the quantity, 1 an optional prefix, 2 the
        ' description, 3 the amount after the quantity, 4 the price column, 5 the tax input and
        ' 12–14 extra notes.
        While ItemsImpresos <= maximoTotal
            Dim prePluE As String = ""
            If Plt_Opciones(27) = 1 Then
                prePluE = objtt(1, ItemsImpresos).Value & " "
            End If

            Dim uan As String = prePluE & objtt(2, ItemsImpresos).Value

            Dim tonuan As String = ""

            Dim tmpPru As Double = objtt(0, ItemsImpresos).Value

            ' The quantity line is skipped for rows whose quantity is zero or negative; option 30
            ' = 0 drops the amount from it.
            If tmpPru > 0 Then
                tonuan = "Cant. " & objtt(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(objtt(3, ItemsImpresos).Value), MonedaSe.ToString()), decTot, 1)

                If Plt_Opciones(30) = 0 Then
                    tonuan = "Cantidad " & objtt(0, ItemsImpresos).Value
                End If

                ev.Graphics.DrawString(tonuan, fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar

            End If


            Dim tonuanPrecio As String = ""
            Dim tonuanPrecio2 As String = ""
            Dim ntonuan As Short = numeroCar
            Dim Exe As String = ""

            ' With option 32 a marker is appended to the price: " G" when DevTaxNowValorDbl
            ' returns a rate above zero for column 5, otherwise " E"; rows with no positive
            ' quantity get no marker.
            If Plt_Opciones(32) = 1 Then
                If objtt(0, ItemsImpresos).Value > 0 Then
                    Dim tasaTmp As Double = DevTaxNowValorDbl(objtt(5, ItemsImpresos).Value)
                    Exe = " E"
                    If tasaTmp > 0 Then
                        Exe = " G"
                    End If
                End If
            End If

            ' The price column is one space plus the amount right-aligned in 20 characters, so
            ' ntonuan reserves 21 characters and the description keeps numeroCar - 21, e.g. 19 on
            ' a 40-character ticket; the tax marker is added after that.
            If Plt_Opciones(31) = 1 Then

                tonuanPrecio = Strings.Space(1) & Microsoft.VisualBasic.Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(objtt(4, ItemsImpresos).Value), MonedaSe.ToString()), decTot, 1), 20) & Exe
                ntonuan = numeroCar - 21

            End If

            tonuanPrecio2 = ""

            Dim product As String = ""
            ' Without a price column the description wraps onto at most a second line of ntonuan
            ' characters; text beyond 2 × ntonuan characters is dropped.
            If tonuanPrecio = "" Then
                product = Strings.Left(uan, ntonuan)
                If uan.Length > ntonuan Then
                    tonuanPrecio2 = Mid(uan, ntonuan + 1, ntonuan)
                End If

            Else
                ' With a price column, a long description uses the full width on its first line,
                ' and the second line carries the next ntonuan characters padded with spaces,
                ' followed by the price. Example: width 40, 50-character description gives
                ' characters 1–40, then 41–50 padded to 19 plus the price. A short description is
                ' padded to ntonuan and gets the price on the same line.
                If uan.Length > ntonuan Then
                    product = Strings.Left(uan, numeroCar)
                    tonuanPrecio2 = Mid(uan & Space(numeroCar), numeroCar + 1, ntonuan) & tonuanPrecio
                Else
                    product = Strings.Left(uan & Space(ntonuan), ntonuan) & tonuanPrecio
                End If

            End If

            If product <> "" Then
                ev.Graphics.DrawString(product, fuente, Brushes.Black, CorX, Cory)
            End If

            If tonuanPrecio2 <> "" Then
                Cory += saltoCar
                ev.Graphics.DrawString(tonuanPrecio2, fuente, Brushes.Black, CorX, Cory)
            End If

            Cory += saltoCar '15

            ' Note columns are split on "|" and only the second field is printed, capped at 40
            ' characters whatever the ticket width; the value needs at least one "|" since element
            ' 1 is read.
            If CStr(objtt(12, ItemsImpresos).Value) <> "" Then
                Dim LineaFinal = Strings.Split(objtt(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(LineaFinal(1), 40), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar '15
            End If

            If CStr(objtt(13, ItemsImpresos).Value) <> "" Then
                Dim LineaFinal = Strings.Split(objtt(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(LineaFinal(1), 40), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar '15
            End If


            If CStr(objtt(14, ItemsImpresos).Value) <> "" Then
                Dim LineaFinal = Strings.Split(objtt(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(LineaFinal(1), 40), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar '15
            End If

            ' ItemsImpresos is a class member, so its value persists across calls until the footer
            ' resets it.
            ItemsImpresos += 1
        End While

        ' The loop exits only with ItemsImpresos above maximoTotal, or is skipped when it already
        ' started at or above it, so this test holds on each call and the footer always follows
        ' the items.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(Strings.StrDup(numeroCar, "-"), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

            If Plt_Opciones(5) = 1 Then
                fuente = CambiarFuente(fuente, New Font(prtFont, 6, FontStyle.Bold))
                ' The count printed is the counter after the loop, e.g. 5 for rows 0–4.
                ev.Graphics.DrawString("Total Items " & CStr(ItemsImpresos), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
                fuente = CambiarFuente(fuente, New Font(prtFont, 8, FontStyle.Regular))
            End If
            'SUBTOTAL
            ev.Graphics.DrawString(Strings.Left("" & " SUB TOTAL " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(montoSub, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

            ' Each total row, including the subtotal above, pads the label to numeroCar - 15
            ' characters and right-aligns the amount in 15, e.g. 25 + 15 on a 40-character ticket;
            ' rows with a zero amount are skipped.
            If Tot_Desc1 > 0 Then
                ev.Graphics.DrawString(Strings.Left("" & "  DESCUENTOS " & prdes1 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(Tot_Desc1, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If

            If be > 0 Then
                ev.Graphics.DrawString(Strings.Left("" & " TOTAL EXENTO " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(be, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If

            If i1 > 0 Then
                ev.Graphics.DrawString(Strings.Left("" & " BASE IMPONIBLE " & Iva1 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(b1, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
                ev.Graphics.DrawString(Strings.Left("" & " " & IVApais.ToString() & " " & Iva1 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(i1, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If

            If i2 > 0 Then
                ev.Graphics.DrawString(Strings.Left("" & " BASE IMPONIBLE " & Iva2 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(b2, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
                ev.Graphics.DrawString(Strings.Left("" & " " & IVApais.ToString() & " " & Iva2 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(i2, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If

            If i3 > 0 Then

                ev.Graphics.DrawString(Strings.Left("" & " BASE IMPONIBLE " & Iva3 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(b3, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
                ev.Graphics.DrawString(Strings.Left("" & " " & IVApais.ToString() & " " & Iva3 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(i3, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If

            ' This row converts b4 with LTmonedaCH before formatting, and splits the width as
            ' numeroCar - 16 label characters, a space and a 15-character amount.
            If b4 > 0 Then
                ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & DevTaxNameSTR(4) & Space(numeroCar), numeroCar - 16) & " " & Microsoft.VisualBasic.Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString()), decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If


            ' The pre-tip total is montoApagar1 minus Tot_Recargo1, so montoApagar1 already
            ' includes the tip; e.g. 110 with a 10 tip prints 100 here and 110 on the final total.
            ev.Graphics.DrawString(Strings.Left("" & " TOTAL  S/PROPINA  " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(montoApagar1 - Tot_Recargo1, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

            ev.Graphics.DrawString(Strings.StrDup(numeroCar, "*"), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

            If Tot_Recargo1 > 0 Then
                ev.Graphics.DrawString(Strings.Left("" & "  PROPINA VOLUNTARIA " & prRec1 & " % " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(Tot_Recargo1, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If


            ev.Graphics.DrawString(Strings.Left("" & "TOTAL CON PROPINA VOL " & Space(numeroCar - 15), numeroCar - 15) & Microsoft.VisualBasic.Strings.Right(Strings.Space(15) & My_Formati(montoApagar1, decTot, 1), 15), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar

            ev.Graphics.DrawString(Strings.StrDup(numeroCar, "*"), fuente, Brushes.Black, CorX, Cory)
            Cory += saltoCar


            ' The amount in words is for montoApagar1, the figure that includes the tip.
            If Plt_Opciones(2) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Son " & Mone.ToString() & " " & Num2Text(montoApagar1), numeroCar), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar
            End If

            ' Payment detail needs option 1 and eTipoDoc = 0; its smaller bold font is disposed by
            ' the Using block right after drawing.
            If Plt_Opciones(1) = 1 Then
                If eTipoDoc = 0 Then
                    Using fuentePago As New Font(prtFont, 6, FontStyle.Bold)
                        ev.Graphics.DrawString(Strings.Left("Pagado en: " & MontosPagos1.ToString(), numeroCar), fuentePago, Brushes.Black, CorX, Cory)
                    End Using
                    Cory += saltoCar
                End If
            End If

            If MensajeEnFacturayNotas.ToString() <> "" Then
                ev.Graphics.DrawString(Strings.Left(MensajeEnFacturayNotas.ToString(), numeroCar), fuente, Brushes.Black, CorX, Cory)
                Cory += saltoCar


                ' The remaining text is printed in chunks of numeroCar characters, starting at
                ' position numeroCar + 1. A 95-character message on a 40-character ticket prints
                ' 1–40, 41–80 and 81–95.
                If MensajeEnFacturayNotas.ToString().Length > numeroCar Then
                    For iWord As Integer = numeroCar + 1 To MensajeEnFacturayNotas.ToString().Length Step numeroCar
                        ev.Graphics.DrawString(Mid(MensajeEnFacturayNotas.ToString(), iWord, numeroCar), fuente, Brushes.Black, CorX, Cory)
                        Cory += saltoCar
                    Next
                End If
            End If
            '18-06-2020
            'CODIGO DE PEDIDO

            If Plt_Opciones(16) = 1 Then
                ' Any failure while building or drawing the Code 128 image of PedNum1 is
                ' swallowed, and Cory then keeps only the step taken before it; on success it
                ' moves past the 50-unit-high image.
                Try

                    Cory += saltoCar
                    Dim ancho As Short = 100
                    Dim largo As Short = 50
                    Dim espacios As Integer = 20
                    Dim bitmaped As Image = ax.ReturnCodeBarCode128(PedNum1, False)
                    ev.Graphics.DrawImage(bitmaped, CorX + espacios, Cory, ancho, largo) 'This draw's the bar code.
                    Cory += largo
                Catch ex As Exception
                End Try
            End If

            Dim CUUFE As String = Cuufe1

            ' The QR of Cuufe1 is drawn 100 × 100 at 20 units from the left, and failures are
            ' swallowed; Cory is not advanced by the image height here.
            If CUUFE <> "" Then
                Try
                    Cory += saltoCar
                    Dim ancho As Short = 100
                    Dim largo As Short = 100
                    Dim espacios As Integer = 20
                    Dim bitmaped As Image = ax.ReturnCodeBarQR(CUUFE)
                    ev.Graphics.DrawImage(bitmaped, CorX + espacios, Cory, ancho, largo) 'This draw's the bar code.
                Catch ex As Exception
                End Try

            End If

            ' Option 21 sets how many line steps are fed before the closing "-"; Val turns the
            ' stored value into a number, so 3 moves down 3 × 15 + 1 = 46.
            Cory += (CDbl(Val(Plt_Opciones(21))) * saltoCar) + 1
            ev.Graphics.DrawString("-", fuente, Brushes.Black, CorX, Cory)
            ' Counters and cursors go back to their starting values so the next print begins at
            ' the first row, and HasMorePages = False ends the job after this page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = saltoCar
            ev.HasMorePages = False

        End If
        ' Disposes whichever Font fuente refers to last, after any CambiarFuente swaps.
        fuente.Dispose()

    End Sub



End Class
