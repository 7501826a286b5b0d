' Draws one page of a delivery order as a PrintPage handler, placing each element from the numeric
' layout settings in Plt_Opciones. Each call draws a header block with customer and shipping data,
' then column headings, then item rows read from the objtt grid. The page ends in one of two ways:
' a footer with messages and a barcode once every row is consumed, or a continuation note with
' HasMorePages set so the handler runs again. The class fields Cory, CorX, ItemsImpresos and
' ItemsActuales hold state between page calls. ItemsImpresos is the grid row index and carries
' over across pages, while ItemsActuales counts rows used on the current page and is reset at each
' page end.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Web.Script.Serialization

Partial Public Class Facturacion

    ''' <summary>
    ''' Runs once per printed page. The next page resumes where this one stopped because
    ''' ItemsImpresos is left untouched when HasMorePages is True.
    ''' </summary>
    Private Sub NotadeEntrega_prt1(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim sf As New StringFormat
        Dim Font As New Font("Arial", 8, FontStyle.Bold)
        ' Row heights are the configured font sizes plus padding. For example, Plt_Opciones(47) =
        ' 9 gives a header row of 17 units.
        Dim Lngrenglon As Integer = Plt_Opciones(47) + 8
        Dim LngRenglon03 As Integer = Plt_Opciones(48) + 7
        Dim LngRenglon05 As Integer = Plt_Opciones(53) + 7
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        sf1.Alignment = StringAlignment.Near
        ' With Far alignment, the x passed with sf marks where the text ends. Labels drawn with sf
        ' therefore end at x, and their values start at x + 5 in near alignment.
        sf.Alignment = StringAlignment.Far

        ' The page starts Plt_Opciones(17) blank rows of 20 units down. For example, 3 gives a
        ' starting Y of 60.
        Cory = Plt_Opciones(17) * 20 'Linea espacio de inicio
        CorX = ev.MarginBounds.Left - 70

        ' The optional outer frame is drawn only when option 58 is 1. The same option controls the
        ' header frame below.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, 5, 5, ev.MarginBounds.Width + 180, ev.MarginBounds.Bottom + 50)  'TOTAL

        If Plt_Opciones(3) = 1 Then
            ' TituloReportes returns the Y below the title block, and the header continues from
            ' there.
            Cory = TituloReportes(ev, Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), page1, Val(Plt_Opciones(44)))
        End If

        'Ajuste para insertar linea blanco
        Dim eLinY As Integer = Cory + 2

        ' eLinY keeps the top of the header so the header frame can be sized once Cory reaches its
        ' bottom.
        Cory += (Lngrenglon + 5)
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString("Orden de Entrega # " & NNotadeEntrega, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, sf)
        Cory += (Lngrenglon + 5)
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, sf)
        Cory += (Lngrenglon + 5)

        ' A true Cond_pago1 prints credit terms with the due date; otherwise the line reads cash.
        If Cond_pago1 Then
            ev.Graphics.DrawString("Condición de Pago: CREDITO,   Vence: " & FechaVence1.ToString, Font, Brushes.Black, Plt_Opciones(23), Cory, sf)
        Else
            ev.Graphics.DrawString("Condición de Pago: CONTADO", Font, Brushes.Black, Plt_Opciones(23), Cory, sf)
        End If

        Cory += Lngrenglon
        Font = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(ClienteSTR.ToString, Font, Brushes.Black, Plt_Opciones(22) + 80, Cory, sf)
        Font = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(clinti1.ToString, Font, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        Cory += Lngrenglon
        Font = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & ":", Font, Brushes.Black, Plt_Opciones(22) + 80, Cory, sf)
        Font = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(cii1.ToString, Font, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        ' px is the x of the next field on the phone row. The phone goes at 280, and when it is
        ' printed the seller moves to 560; otherwise the seller takes 280.
        Dim px As Integer = 280

        ' In VB, comparing a string with Nothing also matches an empty string, so a blank phone is
        ' skipped.
        If tili1.ToString <> Nothing Then
            Font = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Telefono:", Font, Brushes.Black, Plt_Opciones(22) + px, Cory, sf)
            Font = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(tili1.ToString, 30), Font, Brushes.Black, Plt_Opciones(22) + (px + 5), Cory)
            px = 560
        End If

        If Vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            Font = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Vendedor:", Font, Brushes.Black, Plt_Opciones(22) + px, Cory, sf)
            Font = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Vendedor1.ToString, 25), Font, Brushes.Black, Plt_Opciones(22) + (px + 5), Cory)
        End If

        Cory += Lngrenglon
        Font = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Dirección:", Font, Brushes.Black, Plt_Opciones(22) + 80, Cory, sf)
        Font = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)

        ' The address box runs from option 22 + 85 to option 23 and is two font sizes tall, so a
        ' long address wraps onto a second line. Cory then advances by only one font size.
        Dim Rec2 As New Rectangle(Plt_Opciones(22) + 85, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2) ' linea de al lado de encabezado tipo texto
        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, Rec2, sf1)
        Cory += Val(Plt_Opciones(47))
        Dim pX1 As Integer = 80

        ' fgFlaglenght records whether the bultos row already moved Cory down. If it did not, the
        ' transport line moves down 20 by itself.
        Dim fgFlaglenght As Boolean = False
        If Plt_Opciones(6) = 1 Then
            Cory += Lngrenglon
            fgFlaglenght = True
            ' Bultos print only for eTipoDoc 0. When they print, pX1 moves to 230 so the transport
            ' text lands to their right on the same row.
            If cajasbulticos1.ToString <> "" And eTipoDoc = 0 Then
                Font = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Bultos:", Font, Brushes.Black, Plt_Opciones(22) + pX1, Cory, sf)
                Font = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
                ev.Graphics.DrawString(cajasbulticos1.ToString, Font, Brushes.Black, Plt_Opciones(22) + (pX1 + 5), Cory)
                pX1 = 230
            End If
        End If

        If Plt_Opciones(7) = 1 Then
            If fgFlaglenght = False Then
                Cory += 20
            End If
            If Transportes1.ToString <> Nothing Then
                Font = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Transporte: ", Font, Brushes.Black, Plt_Opciones(22) + pX1, Cory, sf)
                Font = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Transportes1.ToString, 50), Font, Brushes.Black, Plt_Opciones(22) + (pX1 + 5), Cory)
            End If
        End If


        Cory += Lngrenglon
        ' Frames the header from eLinY down to the current Cory.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, eLinY, ev.MarginBounds.Width + 145, Cory - eLinY) 'TOTAL
        ' Leaves Plt_Opciones(18) blank rows before the item table.
        Cory += (Lngrenglon * Plt_Opciones(18))

        Font = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
        ' Column headings are drawn only when option 69 is 0. Each column's x comes from its own
        ' option (33 to 39, and 51).
        If Plt_Opciones(69) = 0 Then

            If Plt_Opciones(26) = 1 Then ev.Graphics.DrawString("Cantidad", Font, Brushes.Black, Plt_Opciones(33), Cory, sf)
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", Font, Brushes.Black, Plt_Opciones(34), Cory)
            ev.Graphics.DrawString("Descripción", Font, Brushes.Black, Plt_Opciones(35), Cory)
            ' When MyCodeCountry is 862, the price heading and the price values at the same column
            ' are both left out.
            If MyCodeCountry <> 862 Then
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Precio " & MonedaSe.ToString, Font, Brushes.Black, Plt_Opciones(37), Cory, sf)
            End If

            If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Descuento", Font, Brushes.Black, Plt_Opciones(51), Cory, sf)

            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, Font, Brushes.Black, Plt_Opciones(39), Cory, sf)
            Cory += LngRenglon03
        End If


        ' Fills up to maxItems row slots on this page. Grid rows with index up to and including
        ' maximoTotal are printed before the loop exits.
        Do Until ItemsActuales >= maxItems

            If ItemsImpresos > maximoTotal Then
                Exit Do
            End If
            Font = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)

            ' Rows with zero or negative quantity print no quantity, price, discount or tax, but
            ' their code and description still print.
            If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                If Plt_Opciones(26) = 1 Then

                    Dim LoteS As String = ""
                    ' The lot suffix comes from column 6. Column 22 is used instead when column 23
                    ' is greater than 1.
                    If Plt_Opciones(49) = 1 Then
                        LoteS = "  " & objtt.Item(6, ItemsImpresos).Value
                        If Val(objtt.Item(23, ItemsImpresos).Value) > 1 Then LoteS = "  " & objtt.Item(22, ItemsImpresos).Value
                    End If

                    ev.Graphics.DrawString(objtt.Item(0, ItemsImpresos).Value & LoteS, Font, Brushes.Black, Plt_Opciones(33), Cory, sf)
                End If
            End If

            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt.Item(1, ItemsImpresos).Value, 15), Font, Brushes.Black, Plt_Opciones(34), Cory)

            Dim genLoteX As String = ""
            If Plt_Opciones(10) = 1 Then
                If CStr(objtt.Item(18, ItemsImpresos).Value) <> "" And CStr(objtt.Item(19, ItemsImpresos).Value) <> "" Then
                    genLoteX = "Lote # " & objtt.Item(18, ItemsImpresos).Value & "-" & objtt.Item(19, ItemsImpresos).Value
                End If
            End If

            Dim VersionX As String = ""

            ' Every description gets a demo prefix while Ltrue is False and LdemoX is not 2.
            If Ltrue = False And LdemoX <> 2 Then
                VersionX = "VERSIÓN DEMOSTRATIVA "
            End If

            Dim mystr As String = VersionX & objtt.Item(2, ItemsImpresos).Value
            ' Exact "total" and "TOTAL" become "t*tal"/"T*TAL", while mixed case such as "Total"
            ' is unchanged. The text is cut to Plt_Opciones(42) characters.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mystr.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), Font, Brushes.Black, Plt_Opciones(35), Cory)

            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(objtt.Item(7, ItemsImpresos).Value, Font, Brushes.Black, Plt_Opciones(36), Cory)


            Dim tmTotal As Double
            Dim tmPrecio As Double
            If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then

                ' Column 3 is the unit price, which is converted by LTmonedaCH to the selected
                ' currency and formatted to decTot decimals for display.
                tmTotal = objtt.Item(3, ItemsImpresos).Value
                tmPrecio = tmTotal

                Dim myTotal As Double = objtt.Item(4, ItemsImpresos).Value
                If MyCodeCountry <> 862 Then
                    If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, tmTotal, MonedaSe.ToString()), decTot, 1), Font, Brushes.Black, Plt_Opciones(37), Cory, sf)
                End If

                If IsNumeric(objtt.Item(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And CDbl(objtt.Item(16, ItemsImpresos).Value) > 0 Then
                        Dim vnDesc As Double = objtt.Item(16, ItemsImpresos).Value
                        ' Example: a price of 100 with a 10% discount gives descMonto 10 and
                        ' tmPrecio 90, and the column shows "10%   90". The smaller font (option
                        ' 48 of 10 gives size 7) also applies to the tax cell after it, until the
                        ' next row resets it.
                        Dim descMonto As Double = My_Formati(tmTotal * vnDesc / 100, decTot, 0)
                        tmPrecio = My_Formati(tmTotal - descMonto, decTot, 0)
                        Dim strDescuento As String = My_Formati(CDbl(objtt.Item(16, ItemsImpresos).Value), decTot, 1) & "%   " & My_Formati(LTmonedaCH(LocalVmoneda1, tmPrecio, MonedaSe.ToString()), decTot, 1)
                        myTotal = My_Formati(tmPrecio * CDbl(objtt.Item(0, ItemsImpresos).Value), decTot, 0)
                        Font = New Font("Arial", CInt(Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(strDescuento, Font, Brushes.Black, Plt_Opciones(51), Cory, sf)
                    End If
                End If
            End If

            If Plt_Opciones(32) = 1 Then
                If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                    ' The tax rate comes from DevTaxNowValorDbl on column 5. A zero or negative
                    ' rate prints "(E)".
                    Dim daValor As Double = DevTaxNowValorDbl(objtt.Item(5, ItemsImpresos).Value)
                    Dim vnTipoIV As String = "(E)"
                    If daValor > 0 Then
                        vnTipoIV = My_Formati(daValor, decTot, 0)
                    End If
                    ev.Graphics.DrawString(vnTipoIV, Font, Brushes.Black, Plt_Opciones(39), Cory, sf)
                End If
            End If

            ' Descriptions longer than the width get a second row with the next Plt_Opciones(42)
            ' characters; with a width of 42, characters 43 to 84 are shown. The extra row uses up
            ' a slot in ItemsActuales so page capacity stays correct. Text beyond twice the width
            ' does not print.
            If mystr.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += LngRenglon03
                ev.Graphics.DrawString(Mid(mystr.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), Font, Brushes.Black, Plt_Opciones(35), Cory)
            End If

            ' Advances both counters and the Y position for the next grid row.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += LngRenglon03
        Loop

        ' The coupon line prints after the last row on every page, cut to 90 characters.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CuponDesco.ToString, 90), Font, Brushes.Black, Plt_Opciones(35), Cory)
            Cory += LngRenglon03
        End If

        ' The footer is drawn only when all rows have been consumed. Otherwise the page gets a
        ' continuation note.
        If ItemsImpresos > maximoTotal Then

            'Esto se hace para el codigo de barras.
            Cory += (maxItems - ItemsActuales) * LngRenglon03
            ' Cory was pushed down by the unused row slots, for example 8 slots when 12 of 20 were
            ' used, so the footer sits at the same height on every final page.
            eLinY = Cory - 1

            Font = New Font("Arial", 8, FontStyle.Bold)
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & ItemsImpresos, Font, Brushes.Black, Plt_Opciones(24), Cory)

            '=========================== Codigo Fiscal de la Factura
            If MyCodeCountry = 862 Then
                ' This writes into the shared Plt_Opciones array, so option 55 stays off after
                ' this page when MyCodeCountry is 862.
                Plt_Opciones(55) = 0
            End If
            If Plt_Opciones(55) = 1 Then
                Cory += Lngrenglon
                Dim pnMoverCh As Integer = Math.Abs(30 * Plt_Opciones(53))
            End If
            '==========================================

            If FisMsgDynamic.ToString <> Nothing Then
                ' Each optional message gets its own row and prints only when non-empty.
                Cory += Lngrenglon
                Font = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString("" & FisMsgDynamic.ToString, Font, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If mensajeNuevo1.ToString <> Nothing Then
                Cory += Lngrenglon
                Font = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString("" & mensajeNuevo1.ToString, Font, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If MensajeEnFacturayNotas.ToString <> Nothing Then
                ' Messages print uppercase in a box 760 wide. Text over 100 characters gets a box
                ' two item rows tall so it can wrap.
                Dim py1 As Integer = Lngrenglon
                Cory += Lngrenglon
                If MensajeEnFacturayNotas.ToString.Length > 100 Then
                    py1 = LngRenglon03 * 2
                End If
                Dim Rec1 As New Rectangle(Plt_Opciones(24), Cory, 760, py1)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString.ToUpper, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, Rec1, sf1)
                Cory += py1
            End If

            Cory += Lngrenglon
            ' This notice prints on every final page, whatever the settings.
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)

            If MensajeINAlldocs.ToString <> Nothing Then
                Dim py2 As Integer = Lngrenglon
                Cory += Lngrenglon
                If MensajeINAlldocs.ToString.Length > 100 Then
                    py2 = LngRenglon03 * 2
                End If
                Dim Rec1 As New Rectangle(Plt_Opciones(24), Cory, 760, py2)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString.ToUpper, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, Rec1, sf1)
                Cory += py2
            End If

            If NdetallesExtras.ToString <> Nothing Then
                Cory += Lngrenglon
                Font = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString("Importante: " & NdetallesExtras.ToString, Font, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' The barcode for PedNum1 is drawn 100 wide and 50 tall, centred near the page width:
            ' a margin width of 700 gives sX = 330. Any exception is ignored, so the page still
            ' finishes without the image.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += Lngrenglon

                    Dim alt As Int16 = 100
                    Dim width As Int16 = 50
                    Dim sX As Integer = ((ev.MarginBounds.Width + 60) / 2) - (alt / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + sX, Cory, alt, width)
                Catch ex As Exception
                End Try
            End If

            ' Resets the counters and origin so the next print job starts at grid row 0.
            ' HasMorePages False ends the job.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            ' Keeps ItemsImpresos so the next call continues from the next grid row, and resets
            ' only the per-page count and the Y position.
            If Plt_Opciones(4) = 1 Then
                Cory += Lngrenglon
                ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If

    End Sub

End Class
