' Draws one page of a free-form invoice, credit note or debit note when a print job raises its
' PrintPage event. Positions, font sizes and on/off switches come from the Plt_Opciones array, and
' document data comes from class-level fields and the item grid objtt (column, row). Each call
' prints the header again, then item rows until the page's row capacity maxItems is used or every
' row up to maximoTotal has been printed. The class-level counters ItemsImpresos and ItemsActuales
' and the cursor Cory carry the position between calls. Only the call that finishes the rows
' prints totals, footer messages, barcode and QR code, and resets the counters; any other call
' sets HasMorePages so the print engine calls again.
Imports System.Data.SqlClient
Imports System.Math


Partial Public Class Facturacion

    ''' <summary>
    ''' ItemsImpresos and ItemsActuales must be zero before the first page of a job, because the
    ''' loop resumes from ItemsImpresos. Rows 0 through maximoTotal inclusive are printed, so with
    ''' maximoTotal 9 ten grid rows go out.
    ''' </summary>
    Private Sub Flegal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim StrForm As New StringFormat
        Dim Font As New Font("Arial", 8, FontStyle.Bold)
        ' Three line steps come from three font-size options: DY for header fields (option 47),
        ' DY1 for item rows (option 48) and DY2 for totals (option 53). For example, option 47 set
        ' to 9 gives a header step of 17.
        Dim DY As Integer = Plt_Opciones(47) + 8
        Dim DY1 As Integer = Plt_Opciones(48) + 7
        Dim DY2 As Integer = Plt_Opciones(53) + 7

        Dim Lineas As Integer

        ' NoClip lets text drawn into a rectangle wrap inside its width without being cut at its
        ' bottom edge. StrForm's Far alignment makes the x of a point draw the right edge of the
        ' text, which right-aligns number columns.
        Dim drawFormat1 As New StringFormat(StringFormatFlags.NoClip)
        drawFormat1.Alignment = StringAlignment.Near
        StrForm.Alignment = StringAlignment.Far

        ' Every page starts option 17 rows of 20 units down. CorX is the left margin minus 70, and
        ' the border rectangle and the barcode centring both use it.
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70

        ' TituloFactura draws the title block and returns the Y where it ends, which becomes the
        ' new cursor.
        If Plt_Opciones(3) = 1 Then
            Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        End If

        ' Lineas is the provisional top of the border rectangle; the last page moves it to just
        ' below the item area.
        Lineas = Cory + 2

        If Plt_Opciones(0) = 1 Then 'Numero o Nombre del Documento
            Cory += DY
            ' The series is right-aligned at x = option 23, the right edge shared by the number,
            ' date and condition lines.
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, StrForm)
        End If

        Cory += DY
        Dim x, y As String
        Dim numerofacturacontrol As String
        ' eTipoDoc picks label and number: 1 gives a credit note, 2 a debit note, and any other
        ' value uses the DocSTR label with NFacturaGeneral.
        If eTipoDoc = 1 Then
            x = "Nota de Crédito "
            y = NCreditoGeneral
        ElseIf eTipoDoc = 2 Then
            x = "Nota de Débito "
            y = NDebitogeneral
        Else
            x = DocSTR.ToString & " "
            y = NFacturaGeneral
        End If
        ' With option 19 above zero, a numeric number is zero-padded to that many digits, e.g.
        ' option 19 = 6 turns "125" into "000125". Non-numeric numbers stay as they are.
        If Plt_Opciones(19) > 0 And IsNumeric(y) = True Then
            Dim ID1 As String
            ID1 = Format(Val(y), StrDup(Plt_Opciones(19), "0"))
            y = ID1
        End If
        numerofacturacontrol = ""

        ' When NControlft is filled for a digital invoice, a grey note is drawn one DY above the
        ' number row, right-aligned at option 23.
        If UsingDigInvoice = True And NControlft <> "" Then
            numerofacturacontrol = "    Nro. Control: " & NControlft
            Dim Cory3 = Cory - DY
            Font = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " & ImpFact.ToString, Font, Brushes.Gray, Plt_Opciones(23), Cory3, StrForm)
        End If
        Dim Completo As String = ""

        ' Option 12 inserts Plt_Datos(1) between the label and the number. The same option also
        ' turns on the first alternate-currency column and total further down.
        If Plt_Opciones(12) = 1 And Plt_Datos(1).Length > 0 Then Completo = Plt_Datos(1)

        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(x & Completo & y, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, StrForm)

        Cory += DY + 5

        ' Header field fonts take their size from option 47, read through Val and then CInt.
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, StrForm)

        Cory += DY
        ' Only invoices (eTipoDoc 0) show the payment condition and due date. Notes show instead
        ' the document they are linked to and its date.
        If eTipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("Condición de Pago: CREDITO,   Vence: " & FechaVence1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, StrForm)
            Else
                ev.Graphics.DrawString("Condición de Pago: CONTADO,   Vence: " & FechaVence1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, StrForm)
            End If
        Else
            ev.Graphics.DrawString(x & " Vinculada a la " & DocSTR.ToString & " " & NdocAfectado1.ToString & ", de Fecha: " & FechaAfecta1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, StrForm)
        End If

        Cory += DY
        ' Label/value pairs sit at fixed offsets from option 22: labels at 0, values at +90, phone
        ' at +250/+330, and seller and guest at +500/+580.
        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)

        Cory += DY
        ev.Graphics.DrawString(IDpais.ToString & ":", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        ' In VB, comparing a String with Nothing treats Nothing as "", so this and the other
        ' ToString <> Nothing checks are plain non-empty tests.
        If tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Cory)
            ev.Graphics.DrawString(tili1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If


        ' The seller pair appears only when option 6 is 1 and a seller is set, and the name is cut
        ' to 25 characters.
        If Vendedor1.ToString <> Nothing And Plt_Opciones(6) = 1 Then
            ev.Graphics.DrawString(MesoneroName.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 500, Cory)
            ev.Graphics.DrawString(Strings.Left(Vendedor1.ToString, 25), New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 580, Cory)
        End If

        Cory += DY
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ' The address box runs from the value column to option 23 and is twice the font size tall,
        ' so a long address wraps into about two lines. NoClip lets any further lines spill below
        ' the box.
        Dim rectF3 As New RectangleF(Plt_Opciones(22) + 90, Cory, CInt(Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90)), CInt(Val(Plt_Opciones(47)) * 2))
        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47)))), Brushes.Black, rectF3, drawFormat1)

        ' This step is only the font size, not DY, so the guest line comes right after the
        ' address's first line height.
        Cory += Val(Plt_Opciones(47))
        ' The guest pair prints only when Transportes1 is set; each of its two parts is cut to 70
        ' characters, and only then does the cursor take an extra row.
        If Transportes1.ToString <> Nothing Then
            ev.Graphics.DrawString("Huesped:", New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 500, Cory)
            ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 70) & " - " & Strings.Left(cajasbulticos1.ToString, 70), New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 580, Cory)
            Cory += DY
        End If

        If mensajeNuevo1.ToString <> Nothing Then
            ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", CInt(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
            Cory += DY
        End If

        ' Option 18 adds that many blank DY rows between the client block and the item table.
        Cory += DY * Plt_Opciones(18)

        ' Column headers print only when option 69 is 0. Their x positions, options 33 to 39, are
        ' the same ones the rows use, and code, warranty and tax headers follow their own
        ' switches.
        If Plt_Opciones(69) = 0 Then
            ev.Graphics.DrawString("Cantidad", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(33), Cory, StrForm)
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(34), Cory)
            ev.Graphics.DrawString("Descripción", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString("Garantía", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(36), Cory)
            ev.Graphics.DrawString("Precio " & MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(37), Cory, StrForm)
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(38), Cory, StrForm)
            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(39), Cory, StrForm)

            Cory += DY1
        End If
        Dim Moneda_Pago As String
        Dim precio As Double
        Dim Subtot As Double

        ' ItemsActuales counts row slots used on this page and restarts at zero per page.
        ' ItemsImpresos is the objtt row index and runs on across pages.
        While ItemsActuales < maxItems
            ' Leaves as soon as the index passes the last row, even when slots remain on the page.
            If ItemsImpresos > maximoTotal Then Exit While
            ' Rows whose quantity is not above zero print only code, description and warranty,
            ' with no quantity, price, subtotal or tax, so they serve as text lines.
            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                Moneda_Pago = ""

                ' Option 49 appends grid column 6 after the quantity.
                If Plt_Opciones(49) = 1 Then Moneda_Pago = "  " & objtt(6, ItemsImpresos).Value

                ev.Graphics.DrawString(objtt(0, ItemsImpresos).Value & Moneda_Pago, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(33), Cory, StrForm)
            End If

            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString(objtt(1, ItemsImpresos).Value, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(34), Cory)

            ' The description is split at option 42 characters. With option 42 = 40 and a
            ' 95-character text, characters 1–40 go on this line and 41–80 on a second line; 81–95
            ' are not printed.
            ev.Graphics.DrawString(Strings.Left(objtt(2, ItemsImpresos).Value, Plt_Opciones(42)), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory)

            ' A wrapped description uses an extra page slot, so fewer grid rows fit on that page.
            If Len(objtt(2, ItemsImpresos).Value) > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += DY1
                ev.Graphics.DrawString(Mid(objtt(2, ItemsImpresos).Value, Plt_Opciones(42) + 1, Plt_Opciones(42)), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory)
            End If

            ' After a wrap Cory has already moved down, so warranty, price, subtotal and tax print
            ' on the second description line.
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(objtt(7, ItemsImpresos).Value, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(36), Cory)

            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                precio = objtt(3, ItemsImpresos).Value
                Subtot = objtt(4, ItemsImpresos).Value
                Font = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                ' Amounts are converted by LTmonedaCH with LocalVmoneda1 into the document
                ' currency MonedaSe and formatted to decTot decimals by My_Formati.
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, precio, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(37), Cory, StrForm)

                ' Extra price columns only appear when the document currency equals Mone. Monex1
                ' at option 14 (switch 12) and Monex2 at option 15 (switch 13) each use the rate
                ' from DevMonedaValorcambioDeCobroDBL for that currency.
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), precio, Monex1.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(14), Cory, StrForm)
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), precio, Monex2.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(15), Cory, StrForm)
                End If
                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Subtot, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(38), Cory, StrForm)
            End If

            If Plt_Opciones(32) = 1 Then
                If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                    ' Grid column 5 holds a tax name, matched against DevTaxNameSTR(1) to (3) to
                    ' print rate Iva1, Iva2 or Iva3; any other name prints "(E)".
                    If objtt(5, ItemsImpresos).Value = DevTaxNameSTR(1) Then
                        ev.Graphics.DrawString(Iva1, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, StrForm)
                    ElseIf objtt(5, ItemsImpresos).Value = DevTaxNameSTR(2) Then
                        ev.Graphics.DrawString(Iva2, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, StrForm)
                    ElseIf objtt(5, ItemsImpresos).Value = DevTaxNameSTR(3) Then
                        ev.Graphics.DrawString(Iva3, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, StrForm)
                    Else
                        ev.Graphics.DrawString("(E)", New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, StrForm)
                    End If
                End If
            End If

            ' Both counters advance once per grid row; a wrapped row has already taken its second
            ' slot above.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += DY1
        End While

        ' This is the last page only when the rows ran out, which includes the case where rows and
        ' slots ran out together. Otherwise the page filled up with rows still left.
        If ItemsImpresos > maximoTotal Then
            ' The unused slots are skipped so totals always start at the same height. For example,
            ' with maxItems 20 and 14 slots used, Cory moves down 6 × DY1.
            Cory += (maxItems - ItemsActuales) * DY1
            Font = New Font("Arial", 8, FontStyle.Bold)
            ' From here the border's top edge sits just below the item area, so it frames the
            ' totals section.
            Lineas = Cory - 1
            Dim Cory1 As Integer = 0
            Dim Cory2 As Integer = Cory
            ' Footer texts are 800 units wide by default. Cory1 stays 0 when the totals block is
            ' off, which lets the widening checks below apply at once.
            Dim Bx2 As Integer = 800

            ' At this point ItemsImpresos equals maximoTotal + 1, so the count includes text-only
            ' rows.
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, Font, Brushes.Black, Plt_Opciones(24), Cory)
            ' Option 55 turns on the whole totals section. When it is off, the page goes straight
            ' to the messages and codes.
            If Plt_Opciones(55) = 1 Then
                ' The totals area has two columns. The left one starts at option 24 and is BoxW
                ' wide, ending 50 units before the labels at option 54. The right column holds
                ' labels at option 54 and amounts right-aligned at option 25.
                Dim BoxW As Integer = Plt_Opciones(54) - 50
                If Plt_Opciones(1) = 1 Then
                    Cory += DY
                    rectF3 = New RectangleF(Plt_Opciones(24), Cory, BoxW, 50)
                    Font = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString("Forma de Pago/Cobro: " & MontosPagos1.ToString, Font, Brushes.Black, rectF3, drawFormat1)
                End If


                Cory += DY
                ' Cory3 is the left column's own cursor, so payment, third-party and retention
                ' texts stack independently of Cory, which the right-hand totals advance.
                Dim Cory3 As Integer = Cory
                Dim str1 As String
                ' A third-party sale adds three left-column blocks in 6-point type: a notice, the
                ' third party's name and ID, and nmensajeterceros.
                If MontoApagaraTerceros > 0.0 Then
                    Font = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)

                    str1 = "(**)  Venta por cuenta de Terceros"

                    rectF3 = New RectangleF(Plt_Opciones(24), Cory3, BoxW, Cory3)

                    Font = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(str1, Font, Brushes.Black, rectF3, drawFormat1)

                    Cory3 += DY
                    Font = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    rectF3 = New RectangleF(Plt_Opciones(24), Cory3, BoxW, Cory3 + DY)

                    Font = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(ClienteSTR.ToString & ": " & clintiTercerosSTR.ToString & " - " & IDpais.ToString & ": " & ciiTercerosStr.ToString, Font, Brushes.Black, rectF3, drawFormat1)

                    Cory3 += DY * 2
                    Font = New Font("Arial", 6, FontStyle.Regular)
                    rectF3 = New RectangleF(Plt_Opciones(24), Cory3, BoxW, Cory3 + DY)
                    Font = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(nmensajeterceros, Font, Brushes.Black, rectF3, drawFormat1)
                    Cory3 += DY * 2
                End If

                ' Retentions are labelled in Mone, whatever the document currency, and each takes
                ' 18 units of the left column.
                If retIva > 0.0 Then
                    ev.Graphics.DrawString("Retención " & IVApais.ToString & " " & Mone.ToString & "   " & My_Formati(retIva, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory3)
                    Cory3 += 18
                End If
                If retIslr > 0.0 Then
                    ev.Graphics.DrawString("Retención ISLR " & Mone.ToString & "   " & My_Formati(retIslr, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory3)
                    Cory3 += 18
                End If
                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' Subtotal, discount and surcharge use the fixed "#,##0.00" pattern, so they
                ' always show two decimals, while the tax lines use decTot.
                ev.Graphics.DrawString("Sub Total ", Font, Brushes.Black, Plt_Opciones(54), Cory)
                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)


                Cory += DY2

                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The discount line always prints, even at zero. The surcharge line below prints
                ' only when it is above zero.
                ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", Font, Brushes.Black, Plt_Opciones(54), Cory)
                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                Cory += DY2

                If Tot_Recargo1 > 0.0 Then
                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)


                    Cory += DY2
                End If

                ' Option 59 adds grand totals in the alternate currencies on the left, starting at
                ' the current right-column row and 15 units apart. This only happens when the
                ' document is in Mone and the currency code is set.
                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString Then
                        Dim Col = Cory
                        Font = New Font("Arial", 7, FontStyle.Bold)
                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, Monex1.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(24), Col)
                            Col += 15
                        End If

                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex2.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), montoApagar1, Monex2.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(24), Col)
                        End If
                    End If
                End If


                ' The exempt amount and the base and tax for the first rate always print. The
                ' second and third rates print only when their base is above zero.
                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Total Exento ", Font, Brushes.Black, Plt_Opciones(54), Cory)
                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                Cory += DY2

                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)


                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                Cory += DY2

                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)


                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                Cory += DY2

                If b2 > 0.0 Then
                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)


                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                    Cory += DY2

                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)


                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                    Cory += DY2

                End If
                If b3 > 0.0 Then
                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                    Cory += DY2
                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                    Cory += DY2
                End If
                ' The fourth tax shows its name from DevTaxNameSTR(4) and its base b4 only, with
                ' no separate tax line.
                If b4 > 0.0 Then

                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(DevTaxNameSTR(4), Font, Brushes.Black, Plt_Opciones(54), Cory)

                    Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                    Cory += DY2

                End If

                ' With a third-party share, the seller's own total leaves out both that share and
                ' IGTF. For example, a total of 1,530.00 with 500.00 for the third party and 30.00
                ' IGTF prints 1,000.00. The font here is still the bold option-53 size set for the
                ' last amount drawn.
                If MontoApagaraTerceros > 0.0 Then
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, Font, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                    Cory += DY2 + 2
                    ' The divider is drawn 4 units above the new row, between the label and amount
                    ' columns, to separate the third-party breakdown.
                    ev.Graphics.DrawLine(Pens.Black, Plt_Opciones(54), Cory - 4, Plt_Opciones(25), Cory - 4)
                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", Font, Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += DY2

                    ' The third-party breakdown repeats the own-tax layout with the *t fields,
                    ' printing each group only when its base is above zero.
                    If Bet > 0.0 Then
                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Total Exento ", Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                        Cory += DY2
                    End If

                    If B1t > 0.0 Then
                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                        Cory += DY2
                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                        Cory += DY2
                    End If

                    If B2t > 0.0 Then
                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                        Cory += DY2
                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                        Cory += DY2
                    End If

                    If B3t > 0.0 Then
                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                        Cory += DY2

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                        Cory += DY2
                    End If
                    ' This label uses a fixed size of 8 instead of option 53; the amount next to
                    ' it goes back to the option-53 bold font.
                    If B4t > 0.0 Then

                        Font = New Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), Font, Brushes.Black, Plt_Opciones(54), Cory)

                        Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                        Cory += DY2

                    End If
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, Font, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                    Cory += DY2

                End If

                ' montoApagar1 includes IGTF, so the operation total takes it off. If montoApagar1
                ' is 1,030.00 and DevCalculoTotalIGTF returns 30.00, this line shows 1,000.00 and
                ' the total to pay shows 1,030.00.
                ev.Graphics.DrawString("TOTAL Operación " & MonedaSe.ToString, Font, Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                Cory += DY2
                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The IGTF line shows the taxed base LocalTaxIGTF in its text and the computed
                ' amount in the amount column.
                ev.Graphics.DrawString("IGTF Percibido 03% Sobre: " & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(54), Cory)

                Font = New Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), decTot, 1), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)
                Cory += DY2

                ' The amount to pay is printed 3 points larger than the other totals.
                Font = New Font("Arial", Plt_Opciones(53) + 3, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL A Pagar " & MonedaSe.ToString, Font, Brushes.Black, Plt_Opciones(54), Cory)

                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), "#,##0.00"), Font, Brushes.Black, Plt_Opciones(25), Cory, StrForm)

                Cory += DY2
                ' Cory1 marks the bottom of the totals column. The width checks below compare
                ' against it to know when footer text has passed the totals.
                Cory1 = Cory

                ' Option 60 leaves that many DY2 rows before the footer texts begin at Cory2.
                Cory += DY2 * Plt_Opciones(60)
                Cory2 = Cory

                ' Forms with fewer than 12 item slots place footer texts in the left column under
                ' the retentions (Cory3), narrowed to option 54 − 50 so they stay clear of the
                ' totals.
                If maxItems < 12 Then
                    Bx2 = Plt_Opciones(54) - 50
                    Cory2 = Cory3
                End If

                Dim rectF1 As New Object
                rectF1 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
                ' Option 56 prints the exchange-rate note built by ColetillaTasaCambio from the
                ' total, first-rate base and tax, exempt amount and IGTF base.
                If Plt_Opciones(56) = 1 Then
                    Cory2 = Cory2 + DY + 7
                    rectF1 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)

                    Font = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaTasaCambio(montoApagar1, b1, i1, Be, LocalTaxIGTF), Font, Brushes.Black, rectF1, drawFormat1)
                End If

                ' Option 2 prints the amount in words. The total is formatted with flag 0 before
                ' Num2Text converts it.
                If Plt_Opciones(2) = 1 Then
                    Cory2 = Cory2 + DY + 7
                    rectF1 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)

                    Font = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), decTot, 0)), Font, Brushes.Black, rectF1, drawFormat1)
                End If

                ' Option 57 adds a signature line two rows further down.
                If Plt_Opciones(57) = 1 Then
                    Cory2 = Cory2 + DY * 2 + 7

                    Font = New Font("Arial", 7, FontStyle.Regular)
                    rectF1 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", Font, Brushes.Black, rectF1, drawFormat1)
                End If


                ' Option 58 draws the border from Lineas down to Cory, the end of the totals plus
                ' the option-60 spacing. Footer texts placed lower through Cory2 fall outside it.
                If Plt_Opciones(58) = 1 Then
                    ev.Graphics.DrawRectangle(Pens.Black, CorX + 2, Lineas, ev.MarginBounds.Width + 140, Cory - Lineas)
                End If

            End If


            ' Once the footer cursor is below the totals (Cory2 > Cory1), a box narrowed for short
            ' forms widens back to 800. The check before each block uses where the previous block
            ' was placed.
            If Cory2 > Cory1 And Bx2 < 800 Then Bx2 = 800
            Dim rectF4 As New Object()

            rectF4 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
            ' Each message below that is set moves 2 × DY + 7 down and prints in 7-point type at
            ' the current width Bx2, in this order: dynamic message, Cuufe1, mensajeNuevo1,
            ' MensajeEnFacturayNotas, MensajeINAlldocs.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory2 = Cory2 + DY * 2 + 7

                Font = New Font("Arial", 7, FontStyle.Regular)
                rectF4 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, Font, Brushes.Black, rectF4, drawFormat1)

            End If

            If Cory2 > Cory1 And Bx2 < 800 Then Bx2 = 800
            If Cory2 > Cory1 And Bx2 < 800 Then Bx2 = 800

            ' Cuufe1 appears here as text and again below as a QR code.
            If Cuufe1 <> "" Then
                Cory2 = Cory2 + DY * 2 + 7

                Font = New Font("Arial", 7, FontStyle.Regular)
                rectF4 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
                ev.Graphics.DrawString(Cuufe1, Font, Brushes.Black, rectF4, drawFormat1)
            End If

            If Cory2 > Cory1 And Bx2 < 800 Then Bx2 = 800

            ' mensajeNuevo1 already appeared under the client block; on the last page it is
            ' repeated among the footer texts.
            If mensajeNuevo1.ToString <> "" Then
                Cory2 = Cory2 + DY * 2 + 7

                Font = New Font("Arial", 7, FontStyle.Regular)
                rectF4 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, Font, Brushes.Black, rectF4, drawFormat1)
            End If

            If Cory2 > Cory1 And Bx2 < 800 Then Bx2 = 800

            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Cory2 = Cory2 + DY * 2 + 7

                Font = New Font("Arial", 7, FontStyle.Regular)
                rectF4 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, Font, Brushes.Black, rectF4, drawFormat1)
            End If

            If Cory2 > Cory1 And Bx2 < 800 Then Bx2 = 800

            If MensajeINAlldocs.ToString <> Nothing Then
                Cory2 = Cory2 + DY * 2 + 7

                Font = New Font("Arial", 7, FontStyle.Regular)
                rectF4 = New RectangleF(Plt_Opciones(24), Cory2, Bx2, Cory2 + DY + 5)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString, Font, Brushes.Black, rectF4, drawFormat1)
            End If

            ' The Code 128 barcode of PedNum1 is 100 × 50, centred horizontally, and placed from
            ' Cory rather than Cory2. With a margin width of 650, the offset is 710 / 2 − 50 =
            ' 305, added to CorX. Any exception is swallowed so a failed image does not stop the
            ' page.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += DY
                    Dim X_ancho As Integer = 100
                    Dim Y_alto As Integer = 50

                    Dim Cory3 As Integer = (ev.MarginBounds.Width + 60) / 2 - (X_ancho / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), (CorX) + Cory3, Cory, X_ancho, Y_alto)
                    Cory += Y_alto
                Catch ex As Exception

                End Try

            End If


            ' The QR code of Cuufe1 is 100 × 100 with the same centring, drawn one DY below the
            ' barcode when both print.
            If Cuufe1 <> "" Then
                Try
                    Cory += DY
                    Dim X_ancho As Integer = 100
                    Dim Y_alto As Integer = 100
                    Dim Cory3 As Integer = (ev.MarginBounds.Width + 60) / 2 - (X_ancho / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Cuufe1), (CorX) + Cory3, Cory, X_ancho, Y_alto)
                Catch ex As Exception

                End Try

            End If

            ' Clearing the counters makes the next print job start at grid row 0, and HasMorePages
            ' False ends the current job.
            Cory = Cory2
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            ' On a full page, the note reports ItemsActuales, which counts slots used on this
            ' page, wrap lines included, rather than grid rows.
            If Plt_Opciones(4) = 1 Then
                Cory += DY
                ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' ItemsImpresos is kept so the next PrintPage call resumes at the first unprinted row;
            ' the header and cursor are rebuilt from option 17 on that call. HasMorePages True
            ' makes the PrintDocument raise PrintPage again.
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If


    End Sub

End Class
