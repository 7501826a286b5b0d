' Draws one page of a transfer guide each time a print-page event fires. The page has a header
' block with customer, address, transport, origin and destination, then a table of item rows read
' from the objtt grid, then either a closing footer or a note that the list continues. Positions,
' font sizes and on/off switches all come from Plt_Opciones. The position fields Cory and CorX and
' the counters ItemsImpresos, ItemsActuales and page1 live on the class and keep their values
' between calls, so each page event resumes the item table where the previous page stopped. Once
' the grid rows are exhausted, the method clears that state and ends the job.
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Math
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports ZXing
Imports ZXing.Common

Partial Public Class Facturacion

    ''' <summary>
    ''' The loop treats maximoTotal as the inclusive index of the last grid row to print: with
    ''' maximoTotal = 4, rows 0 through 4 are printed before the job ends.
    ''' </summary>
    Private Sub Guiatraslado1(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim strformat As New StringFormat()
        ' Header line step is the header font size plus 8; for example, Plt_Opciones(47) = 9 gives
        ' 17 units per header line.
        Dim saltoDeLinea1 As Integer = Plt_Opciones(47) + 8 'Saltos de Linea
        Dim saltoDeLinea As Integer = Plt_Opciones(48) + 7 'Saltos de Linea

        Dim productsFont As New Font("Arial", 8, FontStyle.Bold)
        Dim strformat1 As New StringFormat(StringFormatFlags.NoClip)

        strformat1.Alignment = StringAlignment.Near
        strformat.Alignment = StringAlignment.Far
        ' The starting top offset is counted in 20-unit steps, so Plt_Opciones(17) = 3 starts
        ' drawing at 60.
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70
        If Plt_Opciones(58) = 1 Then 'RECUADRO
            ev.Graphics.DrawRectangle(Pens.Black, 5, 5, ev.MarginBounds.Width + 190, ev.MarginBounds.Bottom + 60)
        End If
        ' TituloFactura draws the title and returns the y position below it, and the rest of the
        ' page continues from that value.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))

        ' rtbx keeps the top of the header block so the optional header frame can span from here
        ' down to wherever the header ends.
        Dim rtbx As Integer = Cory + 2
        Cory += saltoDeLinea1 + 5
        If Plt_Opciones(8) = 1 Then
            ' strformat is right-aligned, so Plt_Opciones(23) is the right edge where this text
            ' ends, not where it starts.
            ev.Graphics.DrawString("Guía de Traslado # " & NGuiaDespacho, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, strformat)
        End If

        Cory += saltoDeLinea1 + 5
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString & ",    Traslado, No Representa ninguna venta", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, strformat)

        Cory += saltoDeLinea1
        ev.Graphics.DrawString("Motivo: ", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 60, Cory)

        Cory += saltoDeLinea1
        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)
        Cory += saltoDeLinea1

        ev.Graphics.DrawString(IDpais.ToString & ": ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Cory)

        ' In VB, comparing a String with Nothing using <> treats Nothing as an empty string, so
        ' the phone label and value are drawn only when tili1 has text.
        If tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono:" & "", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Cory)
            ev.Graphics.DrawString(tili1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Cory)
        End If

        If Vendedor1.ToString <> Nothing Then
            ev.Graphics.DrawString("Atención: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 510, Cory)
            ev.Graphics.DrawString(Vendedor1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 580, Cory)
        End If

        Cory += saltoDeLinea1
        ev.Graphics.DrawString("Dirección:", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
        ' The address goes into a box that runs from 90 units right of the label to the right edge
        ' Plt_Opciones(23) and is two font sizes high, so a long address wraps onto a second line;
        ' with size 9 the box is 18 high.
        Dim rec1 As New Rectangle(Plt_Opciones(22) + 90, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", Val(Plt_Opciones(47))), Brushes.Black, rec1, strformat1)

        ' Two header lines are reserved here to make room for a possibly wrapped address.
        Cory += saltoDeLinea1 * 2

        Dim band1 As Boolean = False
        ' This transport line appears only when option 7 is on and a transport is set; band1
        ' records that it was drawn so one extra line is added below it.
        If Plt_Opciones(7) = 1 Then
            Cory += saltoDeLinea1
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString("Transporte: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Cory)
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 50), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 130, Cory)
                band1 = True
            End If
        End If
        If band1 = True Then Cory += saltoDeLinea1

        ev.Graphics.DrawString("Origen:", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(det_pago1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 80, Cory)

        ev.Graphics.DrawString("Destino: ", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 300, Cory)
        ev.Graphics.DrawString(FechaVence1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 380, Cory)

        Cory += 20
        ev.Graphics.DrawString("Cantidad de Items: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 300, Cory)
        ev.Graphics.DrawString(prdes1, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 450, Cory)

        Cory += 20
        ' Transport is drawn again on this row whether or not option 7 printed it above.
        ev.Graphics.DrawString("Transporte: ", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Cory)
        ev.Graphics.DrawString(Transportes1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 100, Cory)

        ev.Graphics.DrawString("Peso Aprox: ", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 350, Cory)
        ev.Graphics.DrawString(cajasbulticos1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 450, Cory)
        Cory += 20

        ' Frame around the header block, from rtbx down to the current position.
        If Plt_Opciones(58) = 1 Then 'RECUADRO
            ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, rtbx, ev.MarginBounds.Width + 140, Cory - rtbx)
        End If

        ' Space before the column headers is 18 units per step of Plt_Opciones(18).
        Cory += 18 * Plt_Opciones(18)
        ev.Graphics.DrawString("Cantidad", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(33), Cory, strformat) 'Horizontal
        If Plt_Opciones(27) = 1 Then
            ev.Graphics.DrawString("Código", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(34), Cory) 'Horizontal
        End If
        ev.Graphics.DrawString("Descripción", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(35), Cory) 'Horizontal

        If Plt_Opciones(30) = 1 Then
            ev.Graphics.DrawString("Costo UNI " & MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(37), Cory, strformat)
        End If
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("Costo Total " & MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(38), Cory, strformat)
        End If
        Cory += 20

        productsFont = New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        ' ItemsActuales counts row slots used on this page, up to maxItems. ItemsImpresos is the
        ' grid row index across all pages. Both persist between page events.
        While ItemsActuales < maxItems
            'chequea si cant. de Items es mayor al total de registros solicitados
            If ItemsImpresos > maximoTotal Then Exit While

            ev.Graphics.DrawString(objtt.Item(2, ItemsImpresos).Value, productsFont, Brushes.Black, Plt_Opciones(33), Cory, strformat)
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(Strings.Left(objtt.Item(0, ItemsImpresos).Value, 15), productsFont, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            Dim prodlote As String = ""
            ' The lot suffix is added only when columns 12 and 13 both have text; for example,
            ' "A1" and "7" give " Lote # A1-7". The And operator evaluates both sides.
            If objtt.Item(12, ItemsImpresos).Value <> "" And objtt.Item(13, ItemsImpresos).Value <> "" Then prodlote = " Lote # " & objtt.Item(12, ItemsImpresos).Value & "-" & objtt.Item(13, ItemsImpresos).Value
            Dim prodctex As String = objtt.Item(1, ItemsImpresos).Value & prodlote
            ' The "total" replacement applies to this first line and to the continuation line.
            ev.Graphics.DrawString(Strings.Left(prodctex.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), productsFont, Brushes.Black, Plt_Opciones(35), Cory)

            ' Descriptions longer than Plt_Opciones(42) take a second row and an extra slot. With
            ' a limit of 40 and a 95-character text, the first row shows characters 1 to 40, the
            ' second row 41 to 80, and 81 onward is not printed. Cory moves before the cost
            ' columns are drawn, so the amounts appear on the second row.
            If Len(prodctex) > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += 15
                ev.Graphics.DrawString(Mid(prodctex.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), productsFont, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            If Plt_Opciones(30) = 1 Then
                ev.Graphics.DrawString(Format(CDbl(objtt.Item(4, ItemsImpresos).Value), "#,##0.00"), productsFont, Brushes.Black, Plt_Opciones(37), Cory, strformat) 'UNITA
            End If
            Dim ddct As Double = 0
            ' A non-numeric total cost prints as 0.00.
            If IsNumeric(objtt.Item(5, ItemsImpresos).Value) = True Then ddct = objtt.Item(5, ItemsImpresos).Value
            If Plt_Opciones(31) = 1 Then
                ev.Graphics.DrawString(Format(ddct, "#,##0.00"), productsFont, Brushes.Black, Plt_Opciones(38), Cory, strformat)
            End If

            ItemsActuales += 1
            ItemsImpresos += 1
            Cory += 15
        End While

        ' Every grid row has been printed, so this page gets the closing footer.
        If ItemsImpresos > maximoTotal Then
            ' Unused row slots are skipped so the footer sits at the same height whatever the item
            ' count; for example, maxItems 20 with 12 slots used adds 120.
            Cory += (maxItems - ItemsActuales) * 15

            rtbx = Cory - 1
            If Plt_Opciones(4) = 1 Then
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If Plt_Opciones(57) = 1 Then
                Cory += saltoDeLinea1 * 2
                productsFont = New Font("Arial", 7, FontStyle.Regular)
                ev.Graphics.DrawString("Responsable: _____________________________________________", productsFont, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            'nuevo
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                Cory += 15
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            'Mensaje
            If MensajeGuiaDespacho.ToString <> Nothing Then
                Cory += 15
                ev.Graphics.DrawString(MensajeGuiaDespacho.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            Cory += 20
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)

            If Plt_Opciones(16) = 1 Then
                ' Any failure while building or drawing the barcode is swallowed. The page then
                ' prints without it, and Cory does not advance by the barcode height.
                Try
                    Cory += saltoDeLinea1

                    Dim PlusBarWid As Int16 = 100
                    Dim PlusBarHei As Int16 = 50
                    ' For example, MarginBounds.Width 650 gives 650 + 60 − 50 = 660, so the
                    ' 100-by-50 barcode is placed at CorX + 660.
                    Dim centreBar As Int32 = ev.MarginBounds.Width + 60 - PlusBarWid / 2
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + centreBar, Cory, PlusBarWid, PlusBarHei)
                    Cory += PlusBarHei
                Catch ex As Exception
                End Try
            End If

            Cory += Val(Plt_Opciones(21)) * 20
            ' Counters and position are reset so a later print job starts again at grid row 0 on
            ' page 1.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            page1 = 1
            ' Setting HasMorePages to False tells the print system the document is complete.
            ev.HasMorePages = False
            Exit Sub
        Else
            'Contador 
            If Plt_Opciones(4) = 1 Then
                Cory += 20
                ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' Only the per-page slot count and the y position are reset. ItemsImpresos keeps its
            ' value, so the next page event continues from the next grid row.
            ItemsActuales = 0
            Cory = 20
            page1 += 1
            ' Setting HasMorePages to True makes the print system call this handler again for
            ' another page.
            ev.HasMorePages = True
            Return
        End If
    End Sub
End Class
