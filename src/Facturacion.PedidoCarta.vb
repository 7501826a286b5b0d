' Renders a letter-size order document for a PrintDocument page event, with a light-gray notice
' across the page stating it is not valid as an invoice. PedidoCarta draws an optional title
' block, the client header, the column headings and as many rows of the objtt grid as fit, then
' either the totals footer or a continuation note. Page breaks rely on state kept on the form
' between events: ItemsImpresos holds the next grid row to print across all pages, while
' ItemsActuales counts lines used on the current page. Layout positions, font sizes and which
' columns show all come from the Plt_Opciones array.
Imports Hotel.Conexion
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Web
Imports System.Text

Imports DFiscalCOM
Imports DTPDFiscalCOM

Imports TfhkaNet.IF.VE

Partial Public Class Facturacion
    Inherits Form

    ''' <summary>
    ''' Each call draws one page; it sets HasMorePages to True while rows remain, so the printing
    ''' framework raises the event again and the loop resumes at row ItemsImpresos.
    ''' </summary>
    Private Sub PedidoCarta(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim sf As New StringFormat()
        ' Header and item spacing come from the configured font sizes plus a margin; for example,
        ' a header font size of 10 gives PaddingNormal 18 and an item font size of 9 gives
        ' PaddingItems 16.
        Dim PaddingNormal As Integer = Plt_Opciones(47) + 8
        Dim PaddingItems As Integer = Plt_Opciones(48) + 7
        Dim sf_center As New StringFormat(StringFormatFlags.NoClip)
        sf_center.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

        ' The starting height is a count of 20-unit steps, so a setting of 3 starts drawing at y =
        ' 60.
        Cory = (Plt_Opciones(17) * 20)
        CorX = (ev.MarginBounds.Left - 70)

        ' TituloFactura returns the y position below the title it drew, so later rows continue
        ' from there.
        If Plt_Opciones(3) = 1 Then
            Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        End If

        Cory += (PaddingNormal + 5)
        If Plt_Opciones(8) = 1 Then
            ' With sf set to Far alignment, strings drawn at a point end at that x, so this number
            ' is right-aligned against the Plt_Opciones(23) edge.
            ev.Graphics.DrawString(det_pago1.ToString & " # " & PedNum1, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, sf)
        End If
        Cory += (PaddingNormal)
        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, sf)
        Cory += PaddingNormal
        Cory += PaddingNormal
        ' Each label is right-aligned to end at x+80 and its value starts at x+90, which leaves a
        ' 10-unit gap between label and value.
        ev.Graphics.DrawString(ClienteSTR.ToString(), New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, sf)
        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        Cory += PaddingNormal
        ev.Graphics.DrawString(IDpais.ToString & ":", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, sf)
        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        ' The phone label and value appear only when tili1 is non-empty, on the same line as the
        ' ID.
        If tili1.ToString <> vbNullString Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Cory)
            ev.Graphics.DrawString(tili1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If

        ' The seller name is printed only when both conditions hold, and it is cut to 25
        ' characters so it stays within its slot.
        If Vendedor1.ToString <> vbNullString And Plt_Opciones(6) = 1 Then
            ev.Graphics.DrawString(MesoneroName.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 500, Cory)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Vendedor1.ToString, 25), New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 580, Cory)
        End If

        Cory += PaddingNormal
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory, sf)
        ' The address is laid out in a box that runs from the value column to the Plt_Opciones(23)
        ' edge and is two font-sizes tall. A long address therefore wraps to at most about two
        ' lines, and any text beyond that is clipped.
        Dim rec As Rectangle = New Rectangle(Plt_Opciones(22) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", Val(Plt_Opciones(47))), Brushes.Black, rec, sf_center)
        ' The address line advances only by the font size rather than PaddingNormal.
        Cory += Val(Plt_Opciones(47))

        ' mandoFacT records whether the packages row already moved Cory down, so the transport
        ' text shares that line. Without that row, the transport text gets its own 20-unit step.
        Dim mandoFacT As Boolean = False
        If Plt_Opciones(7) = 1 Then
            Cory += PaddingNormal
            mandoFacT = True
            If cajasbulticos1.ToString <> vbNullString Then
                ev.Graphics.DrawString("Bultos: ", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
                ev.Graphics.DrawString(cajasbulticos1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 50, Cory)
            End If
        End If
        If Plt_Opciones(8) = 1 Then
            If mandoFacT = False Then
                Cory += 20
            End If
            If Transportes1.ToString <> vbNullString Then
                ev.Graphics.DrawString("Transporte: ", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 130, Cory)
                ' The transport name is cut to 50 characters.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Transportes1.ToString, 50), New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 230, Cory)
            End If
        End If
        Cory += PaddingNormal
        ' The extra gap before the table scales with Plt_Opciones(18) and is added twice; with a
        ' padding of 18 and a setting of 1, that adds 36.
        Cory += (PaddingNormal * Plt_Opciones(18))
        Cory += (PaddingNormal * Plt_Opciones(18))

        ' Each optional heading uses the same flag and x position as its values in the row loop,
        ' so headings and values stay aligned.
        ev.Graphics.DrawString("Cantidad", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(33), Cory, sf)
        If Plt_Opciones(27) = 1 Then
            ev.Graphics.DrawString("Código", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(34), Cory)
        End If
        ev.Graphics.DrawString("Descripción", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(35), Cory)
        If Plt_Opciones(29) = 1 Then
            ev.Graphics.DrawString("Garantía", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(36), Cory)
        End If
        If Plt_Opciones(30) = 1 Then
            ev.Graphics.DrawString("Precio " + MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(37), Cory, sf)
        End If
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("Sub Total " + MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(38), Cory, sf)
        End If
        If Plt_Opciones(50) = 1 Then
            ev.Graphics.DrawString("Dcto", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(51), Cory)
        End If
        If Plt_Opciones(32) = 1 Then
            ev.Graphics.DrawString(IVApais.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(39), Cory, sf)
        End If

        Cory += PaddingItems

        ' The notice sits at a fixed y = 500 regardless of Cory and is drawn before the rows, so
        ' item text paints over it.
        Dim areaTitle As New Rectangle(70, 500, (ev.MarginBounds.Width + 100), 50)
        ev.Graphics.DrawString("PEDIDO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", New Font("Arial", 20, FontStyle.Bold), Brushes.LightGray, areaTitle, sf_center)

        ' One item font is shared by every row and disposed once the loop ends.
        Dim fuenteItems As New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        ' ItemsActuales limits lines per page, including wrapped description lines, while
        ' ItemsImpresos indexes objtt rows. Once it passes maximoTotal, every row has been
        ' printed.
        While (ItemsActuales < maxItems)

            If ItemsImpresos > maximoTotal Then
                Exit While
            End If
            ' Rows with a quantity of zero or less print only code, description and warranty;
            ' quantity, price, subtotal, discount and tax are skipped for them.
            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                Dim AddSerie As String = ""
                If Plt_Opciones(49) = 1 Then
                    ' When enabled, the value in column 6 is appended after the quantity,
                    ' separated by two spaces.
                    AddSerie = "  " & objtt(6, ItemsImpresos).Value
                End If
                ev.Graphics.DrawString(objtt(0, ItemsImpresos).Value & AddSerie, fuenteItems, Brushes.Black, Plt_Opciones(33), Cory, sf)
            End If
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(objtt(1, ItemsImpresos).Value, fuenteItems, Brushes.Black, Plt_Opciones(34), Cory)
            End If

            Dim ss As String = ""
            ' The lot suffix is added only when both column 18 and column 19 have text, giving for
            ' example " Lote # A1-B2".
            If CStr(objtt(18, ItemsImpresos).Value) <> "" And CStr(objtt(19, ItemsImpresos).Value) <> "" Then
                ss = " Lote # " & objtt(18, ItemsImpresos).Value & "-" & objtt(19, ItemsImpresos).Value
            End If


            Dim ccontent As String = objtt(2, ItemsImpresos).Value & ss
            ' The substitution covers only all-lowercase and all-uppercase forms, so mixed-case
            ' spellings are printed unchanged. The first line holds at most Plt_Opciones(42)
            ' characters.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ccontent.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), fuenteItems, Brushes.Black, Plt_Opciones(35), Cory)

            ' A second line is used when the description in column 2 is longer than the limit. It
            ' takes characters from limit+1 onward, at most limit more, so with a limit of 40 a
            ' 95-character text prints characters 1–40 and 41–80. The extra line uses up one of
            ' the page's line slots.
            If Len(objtt(2, ItemsImpresos).Value) > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += PaddingItems
                ev.Graphics.DrawString(Mid(ccontent.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), (Plt_Opciones(42) + 1), Plt_Opciones(42)), fuenteItems, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(objtt(7, ItemsImpresos).Value, fuenteItems, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                If Plt_Opciones(30) = 1 Then
                    ' Amounts pass through LTmonedaCH for the chosen currency before formatting
                    ' with thousands separators and two decimals.
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fuenteItems, Brushes.Black, Plt_Opciones(37), Cory, sf)
                End If
                If Plt_Opciones(31) = 1 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fuenteItems, Brushes.Black, Plt_Opciones(38), Cory, sf)
                End If
                ' A discount is shown only when it is numeric and positive; the "00.00" format
                ' pads it, so 5 prints as "05.00".
                If IsNumeric(objtt(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And CDbl(objtt(16, ItemsImpresos).Value) > 0 Then
                        ev.Graphics.DrawString(Format(CDbl(objtt(16, ItemsImpresos).Value), "00.00"), fuenteItems, Brushes.Black, Plt_Opciones(51), Cory)
                    End If
                End If
            End If
            If Plt_Opciones(32) = 1 Then
                If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                    ' A row whose tax works out to zero or less is marked "(E)" instead of showing
                    ' a rate.
                    Dim Impuesto As Double = DevTaxNowValorDbl(objtt(5, ItemsImpresos).Value)
                    Dim valImp As String = ("(E)")
                    If Impuesto > 0 Then
                        valImp = My_Formati(Impuesto, decTot, 0)
                    End If
                    ev.Graphics.DrawString(valImp, fuenteItems, Brushes.Black, Plt_Opciones(39), Cory, sf)

                End If
            End If

            ' Both counters advance together. The row index carries over to later pages, while the
            ' line count restarts on each page.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += PaddingItems
        End While
        fuenteItems.Dispose()

        ' This branch runs only when the loop stopped because every row was printed. Otherwise the
        ' page filled up and the Else branch runs.
        If ItemsImpresos > maximoTotal Then
            ' The footer is pushed to the bottom of the item area. For example, with maxItems 30
            ' and 12 lines used, Cory moves down by 18 item paddings.
            Cory += (maxItems - ItemsActuales) * PaddingItems
            If Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' The whole totals block depends on Plt_Opciones(55); the payment-method line also
            ' needs Plt_Opciones(1) and an eTipoDoc of 0.
            If Plt_Opciones(55) = 1 Then
                If Plt_Opciones(1) = 1 Then
                    If eTipoDoc = 0 Then
                        Cory += PaddingNormal
                        ' The payment text wraps inside a fixed 30-unit-high box in a 6-point
                        ' font, whose width depends on the Plt_Opciones(25) column.
                        Dim rec2 As New Rectangle(Plt_Opciones(24), Cory, 800 - Val(Plt_Opciones(25)) + 50, 30)
                        ev.Graphics.DrawString("Pagado en: " + MontosPagos1.ToString, New Font("Arial", 6, FontStyle.Bold), Brushes.Black, rec2, sf_center)
                        Cory += 22
                    End If
                End If
                Cory += PaddingNormal
                ev.Graphics.DrawString("SUB TOTAL ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                Cory += PaddingNormal
                ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                Cory += PaddingNormal
                ev.Graphics.DrawString("RECARGOS " & prRec1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                Cory += PaddingNormal
                ' Exempt and tax-band lines appear only for positive amounts, so zero bands take
                ' no space.
                If be > 0 Then
                    ev.Graphics.DrawString("TOTAL EXENTO ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                    Cory += PaddingNormal
                End If
                If b1 > 0 Then
                    ' Each tax band line shows its rate and taxable base on the left and the tax
                    ' amount right-aligned at Plt_Opciones(25).
                    ev.Graphics.DrawString(IVApais.ToString + " " & Iva1 & " %" + " Sobre B.I. " + Format(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                    Cory += PaddingNormal
                End If
                If b2 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString + " " & Iva2 & " %" + " Sobre B.I. " + Format(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                    Cory += PaddingNormal
                End If
                If b3 > 0 Then
                    ev.Graphics.DrawString(IVApais.ToString + " " & Iva3 & " %" + " Sobre B.I. " + Format(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                    Cory += PaddingNormal
                End If
                If b4 > 0 Then
                    ' The fourth band prints only its name and base in one line, with no separate
                    ' amount column.
                    ev.Graphics.DrawString("TOTAL  " + DevTaxNameSTR(4) + " " + Format(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += PaddingNormal
                End If
                ' The grand total is printed at 14 points, in the same columns as the other
                ' totals.
                ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                Cory += PaddingNormal

                If Plt_Opciones(2) = 1 Then
                    ' When enabled, the converted total is also written out in words by Num2Text.
                    ev.Graphics.DrawString("Son " + MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString)), New Font("Arial", 9, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                    Cory += PaddingNormal
                End If
            End If
            ' Concatenating "" turns a Nothing value into an empty string, so the comparison does
            ' not fail on missing text.
            If Plt_Opciones(3) = 1 And mensajeNuevo1.ToString & "" <> vbNullString Then
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                Cory += PaddingNormal
            End If
            If MensajeEnFacturayNotas.ToString & "" <> vbNullString Then
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
                Cory += PaddingNormal
            End If
            ' A fixed line of 60 underscores is printed as a space for handwritten remarks.
            ev.Graphics.DrawString("  Observaciones: " + StrDup(60, "_"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            Cory += PaddingNormal

            Cory += Val(Plt_Opciones(21)) * 20

            ' The shared counters are reset so that the next print run starts again from the first
            ' row.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20

            ' Setting HasMorePages to False ends the print job after this final page.
            ev.HasMorePages = False
        Else
            ' When the page fills before all rows are printed, a continuation note shows how many
            ' lines this page used.
            If Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString("Items Impresos " & Me.ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Only the per-page line count is reset; ItemsImpresos keeps its value, so the next
            ' page event resumes at the first unprinted row.
            ItemsActuales = 0
            Cory = 20

            ' Setting HasMorePages to True makes the printing framework request another page,
            ' which calls this method again.
            ev.HasMorePages = True
        End If
    End Sub

End Class
