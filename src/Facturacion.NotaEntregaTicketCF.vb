' Draws a delivery-note ticket onto a print page, one page per call. The header, client block and
' column titles are drawn first. Then item rows are read from the grid objtt, starting at the
' shared counter ItemsImpresos, until the page bottom is reached or the last index maximoTotal has
' been printed. Once every item is out, it draws the totals and footer, resets the shared position
' and counter, and ends the job. Otherwise it sets HasMorePages so the print system calls it
' again, and that call resumes from the same item.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Facturacion

    ''' <summary>
    ''' PrintPage handler. The fields Cory (vertical pen position), CorX and ItemsImpresos are
    ''' class-level, so their values carry from one page call to the next; ItemsImpresos must be 0
    ''' when a job starts.
    ''' </summary>
    Private Sub NotadeEntrega_PRT_Ticket_CF(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Letra As String = "Arial"
        Dim f As New Font(Letra, 8, FontStyle.Bold)
        Dim AnchoR As New StringFormat
        Dim format As New StringFormat(StringFormatFlags.NoClip)
        Dim format2 As New StringFormat(StringFormatFlags.NoClip)
        format.Alignment = StringAlignment.Center
        format2.Alignment = StringAlignment.Near
        AnchoR.Alignment = StringAlignment.Far
        ' The starting vertical offset is option 17 times 20, so a setting of 3 starts drawing at
        ' y = 60.
        Cory = Plt_Opciones(17) * 20
        CorX = 0

        Dim MaxChar As Integer = 280

        Dim MaxCaracterXLine As Integer = 40
        ' tipoTicket 0 selects the wide layout: a 280-unit width and 40 characters per line. Any
        ' other value gives 190 units and 30 characters. MaxChar doubles as the x anchor for
        ' right-aligned text.
        If tipoTicket = 0 Then
            MaxChar = 280
            MaxCaracterXLine = 40
        Else
            MaxChar = 190
            MaxCaracterXLine = 30
        End If
        If Plt_Opciones(3) = 1 Then
            ' The header helper returns the new y position, and drawing continues below it.
            Cory = TituloReportesTicket_Best(ev, Cory, CorX, MaxCaracterXLine, MaxChar, Val(Plt_Opciones(44)))
        End If

        ' A message of one character or none is skipped, because the test is Length > 1.
        If mensajeNuevo1.Length > 1 Then
            Dim totaLiCi As Integer = Len(mensajeNuevo1.ToString)
            Dim ContLi As Integer
            Dim ContdeAmpliador As Integer
            Dim TotalLindo As Integer
            ' Estimates wrapped lines by character count. For a 50-character message and 40 per
            ' line, the counter reaches 40 at index 40 (one line) and the end at index 50 (two
            ' lines). The extra +1 then makes three lines, which only sizes the box; the actual
            ' wrapping is left to DrawString.
            For ContLi = 0 To totaLiCi
                If ContdeAmpliador = MaxCaracterXLine Or ContLi = mensajeNuevo1.ToString.Length Then
                    TotalLindo += 1
                    ContdeAmpliador = 0
                Else
                    ContdeAmpliador += 1
                End If
            Next
            TotalLindo = TotalLindo + 1
            f = New Font("Arial", 9, FontStyle.Regular)
            Dim Rectan2c As New Rectangle(CorX, Cory, MaxChar, TotalLindo * f.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeNuevo1.ToString, f, Brushes.Black, Rectan2c, format)
            Cory += TotalLindo * f.GetHeight(ev.Graphics)
        End If

        f = New Font(Letra, 9, FontStyle.Bold)

        If Plt_Opciones(8) = 1 Then
            ' Far alignment at x = MaxChar right-aligns the text against the ticket width.
            ' Strings.Left cuts it to the per-line character limit. The line space below is added
            ' whether or not option 8 prints the number.
            ev.Graphics.DrawString(Strings.Left("Orden de Entrega # " & NNotadeEntrega, MaxCaracterXLine), f, Brushes.Black, MaxChar, Cory, AnchoR)
        End If
        Cory += f.GetHeight(ev.Graphics) + 2
        f = New Font(Letra, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString, MaxCaracterXLine), f, Brushes.Black, MaxChar, Cory, AnchoR)
        Cory += f.GetHeight(ev.Graphics) + 2
        If Cond_pago1 Then
            ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString, MaxCaracterXLine), f, Brushes.Black, MaxChar, Cory, AnchoR)
        Else
            ev.Graphics.DrawString(Strings.Left("  CONTADO", MaxCaracterXLine), f, Brushes.Black, MaxChar, Cory, AnchoR)
        End If
        Cory += f.GetHeight(ev.Graphics) + 2
        ' The whole client block, including address and phone, is drawn only when clinti1 is not
        ' empty.
        If clinti1.ToString <> vbNullString Then
            f = New Font(Letra, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
            Cory += f.GetHeight(ev.Graphics) + 2
            f = New Font(Letra, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString.ToUpper, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
            Cory += f.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & cii1.ToString.ToUpper, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
            Cory += f.GetHeight(ev.Graphics) + 2
            If diri1.ToString <> vbNullString Then
                f = New Font(Letra, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & diri1.ToString, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
                Cory += f.GetHeight(ev.Graphics) + 2
                ' The first address line holds only MaxCaracterXLine - 11 address characters
                ' because of the "DIRECCION: " prefix. With 40, that is 29 characters, and the
                ' 1-based Mid then continues from character 30 for up to 40 more.
                If Len(diri1.ToString) > MaxCaracterXLine - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString, MaxCaracterXLine - 10, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
                    Cory += f.GetHeight(ev.Graphics)
                End If
            End If
            If tili1.ToString <> vbNullString Then
                f = New Font(Letra, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
                Cory += f.GetHeight(ev.Graphics) + 2
            End If
        End If
        f = New Font(Letra, 7, FontStyle.Bold)
        ev.Graphics.DrawString("Hora: " & Lahora1.ToString, f, Brushes.Black, 0, Cory)
        Cory += f.GetHeight(ev.Graphics) + 2
        f = New Font(Letra, 7, FontStyle.Bold)
        ' Option 61 shows the order number. eTipoDoc 0 labels it "Pedido #"; any other value
        ' labels it "Interno".
        If Plt_Opciones(61) = 1 Then
            If eTipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & PedNum1, f, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, f, Brushes.Black, 0, Cory)
            End If
            Cory += f.GetHeight(ev.Graphics) + 2
        End If
        f = New Font(Letra, 8, FontStyle.Regular)
        If Vendedor1.ToString <> vbNullString And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & Vendedor1.ToString, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
            Cory += f.GetHeight(ev.Graphics) + 2
        End If
        If OperadorDiariodeTurno <> vbNullString Then
            ev.Graphics.DrawString(Strings.Left("Operador: " & OperadorDiariodeTurno, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
            Cory += f.GetHeight(ev.Graphics) + 2
        End If
        Dim siz As New Rectangle(0, Cory, MaxChar, 5)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MaxChar, Cory)
        Cory += 2
        f = New Font(Letra, 7, FontStyle.Bold)
        Dim StringTilteProd As String = "Descripción"
        ev.Graphics.DrawString(StringTilteProd, f, Brushes.Black, 0, Cory)
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " & MonedaSe.ToString, f, Brushes.Black, MaxChar, Cory, AnchoR)
        End If
        Cory += f.GetHeight(ev.Graphics) + 2
        f = New Font(Letra, 8, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MaxChar, Cory)
        Cory += f.GetHeight(ev.Graphics)

        ''''productos

        Dim Rectan1 As New Rectangle(0, Cory, MaxChar, 5)

        ' Each pass prints grid row ItemsImpresos. Column 0 is printed as the quantity, 2 is the
        ' description and 1 an optional code prefix, 3 follows the "X" as a unit price, and 4 is
        ' the right-hand amount.
        Do
            Dim dec As String = ""
            ' maximoTotal is the last index to print, inclusive, so this exit stops the grid from
            ' being read past it.
            If ItemsImpresos > maximoTotal Then Exit Do
            Dim Refx As String = ""
            If Plt_Opciones(10) = 1 Then
                If CStr(objtt.Item(18, ItemsImpresos).Value) <> "" And CStr(objtt.Item(19, ItemsImpresos).Value) <> "" Then
                    Refx = "Lote # " & objtt.Item(18, ItemsImpresos).Value & "-" & objtt.Item(19, ItemsImpresos).Value
                End If
            End If
            Dim Prcod As String = ""
            If Plt_Opciones(27) = 1 Then
                Prcod = objtt.Item(1, ItemsImpresos).Value & " "
            End If
            Dim DESc As String = Prcod & objtt.Item(2, ItemsImpresos).Value
            If Plt_Opciones(26) = 1 Then
                ' Prices are converted from LocalVmoneda1 to MonedaSe through LTmonedaCH, then
                ' formatted with decTot decimals.
                Dim Prc As String = " " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString), decTot, 1)

                ' When option 30 is 0, the unit price is dropped and only quantity and column 6
                ' are shown.
                If Plt_Opciones(30) = 0 Then
                    Prc = "Cantidad " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value
                End If
                ev.Graphics.DrawString(Prc, f, Brushes.Black, 0, Cory)
                Cory += f.GetHeight(ev.Graphics)

            End If

            ' The description column keeps 14 characters free for the amount on the right: 26
            ' characters on the wide ticket, 16 on the narrow one. The text is space-padded, then
            ' truncated to exactly that width.
            Dim CompletText As Int16 = MaxCaracterXLine - 14
            Dim FinalStr As String = Strings.Left(DESc & Space(CompletText), CompletText)
            ev.Graphics.DrawString(FinalStr, f, Brushes.Black, 0, Cory)
            dec = ""
            ' The tax marker is " G" when DevTaxNowValorDbl returns more than 0 and " E"
            ' otherwise. It is added only for rows with a positive quantity.
            If Plt_Opciones(32) = 1 Then
                If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                    Dim Impuestox As Double = DevTaxNowValorDbl(objtt.Item(5, ItemsImpresos).Value)
                    dec = " E"
                    If Impuestox > 0 Then dec = " G"
                End If

            End If

            If Plt_Opciones(31) = 1 Then
                Dim montoTot As String = My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(4, ItemsImpresos).Value, MonedaSe.ToString), decTot, 1) & dec
                ev.Graphics.DrawString(montoTot, f, Brushes.Black, MaxChar, Cory, AnchoR)
            End If
            ' An overflowing description gets one extra line. With 40 per line this covers
            ' characters 27 to 66; anything after that is not printed.
            If DESc.Length > CompletText Then
                Cory += f.GetHeight(ev.Graphics)

                ev.Graphics.DrawString(Mid(DESc, CompletText + 1, MaxCaracterXLine), f, Brushes.Black, 0, Cory)
            End If
            ' Each item ends with an extra 5-unit gap after its last line.
            Cory += f.GetHeight(ev.Graphics) + 5

            ItemsImpresos += 1

        Loop Until Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal
        ' This is the finishing branch, reached only once the counter has passed the last index.
        ' The footer below is therefore drawn once, on the final page.
        If ItemsImpresos > maximoTotal Then
            If Plt_Opciones(4) = 1 Then 'Informo el total
                f = New Font(Letra, 6, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & CStr(ItemsImpresos), f, Brushes.Black, 0, Cory)
                Cory += f.GetHeight(ev.Graphics)
                f = New Font(Letra, 8, FontStyle.Regular)
            End If
            ' Country code 862 writes 0 into the shared option 55, so the total block stays
            ' disabled for later prints too.
            If MyCodeCountry = 862 Then Plt_Opciones(55) = 0
            If Plt_Opciones(55) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MaxChar, Cory)
                Cory += f.GetHeight(ev.Graphics)
                f = New Font(Letra, 10, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, f, Brushes.Black, 0, Cory)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), decTot, 1), f, Brushes.Black, MaxChar, Cory, AnchoR)
                Cory += f.GetHeight(ev.Graphics)
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, MaxChar, Cory)
                Cory += f.GetHeight(ev.Graphics)
                f = New Font(Letra, 8, FontStyle.Regular)

                'Logica para traducir cantidades 259651,00
                If Plt_Opciones(2) = 1 Then
                    f = New Font(Letra, 7, FontStyle.Regular)
                    Dim Rectan2c As New Rectangle(CorX, Cory, MaxChar, f.GetHeight(ev.Graphics) * 2)
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString)), f, Brushes.Black, Rectan2c, format2)
                    Cory += f.GetHeight(ev.Graphics) * 2

                End If
            End If
            If FisMsgDynamic.ToString <> vbNullString Then
                Cory += f.GetHeight(ev.Graphics)
                f = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, f, Brushes.Black, 0, Cory)
            End If
            If MensajeEnFacturayNotas.ToString <> "" Then
                ' Uses the same line estimate as the opening message to size the centered box.
                Dim totaLiCi As Integer = Len(MensajeEnFacturayNotas.ToString)
                Dim ContLi As Integer
                Dim ContdeAmpliador As Integer
                Dim TotalLindo As Integer
                For ContLi = 0 To totaLiCi
                    If ContdeAmpliador = MaxCaracterXLine Or ContLi = MensajeEnFacturayNotas.ToString.Length Then
                        TotalLindo += 1
                        ContdeAmpliador = 0
                    Else
                        ContdeAmpliador += 1
                    End If
                Next
                TotalLindo = TotalLindo + 1
                f = New Font("Arial", 9, FontStyle.Regular)
                Dim Rectan2c As New Rectangle(CorX, Cory, MaxChar, TotalLindo * f.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, f, Brushes.Black, Rectan2c, format)
                Cory += TotalLindo * f.GetHeight(ev.Graphics)
            End If

            ' The barcode is a Code128 image of PedNum1, drawn 100 by 50. It is centred on the
            ' margin width plus 60; a width of 250 gives (310 / 2) - 50 = 105. Any exception is
            ' swallowed, so the footer still prints.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += f.GetHeight(ev.Graphics)
                    Dim W As Short = 100
                    Dim H As Short = 50
                    Dim centersss As Integer = ((ev.MarginBounds.Width + 60) / 2) - (W / 2)

                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + centersss, Cory, W, H)
                    Cory += H

                Catch Ex As Exception

                End Try
            End If

            Cory += f.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, 0, Cory)

            ' Option 21 sets how many blank lines to feed before the closing "-" mark.
            Cory += Val(Plt_Opciones(21)) * f.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", f, Brushes.Black, 0, Cory)
            ' Resetting the counter and position lets the next print job start from the first
            ' item.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            ' ItemsImpresos is left unchanged, so the next call redraws the header and then
            ' continues from the first item that did not fit.
            f = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20

            'Necesita otra pagina
            ev.HasMorePages = True
        End If


    End Sub

End Class
