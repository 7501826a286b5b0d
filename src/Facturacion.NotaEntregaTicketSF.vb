' Lays out a delivery note on a narrow receipt roll as a PrintPage handler. It draws the company
' header, note number, dates and payment terms, then customer, staff and address lines, one or two
' lines per row of the objtt grid, and a footer with item count, optional barcode and a fixed
' notice. Text is drawn top-down at x 0 by advancing the shared vertical cursor Cory, mostly by a
' 15-unit step, and is cut with Left to a per-line character budget. Flags in Plt_Opciones switch
' sections on or off. The row position persists in ItemsImpresos between calls, and the footer
' resets ItemsImpresos, ItemsActuales, CorX and Cory and sets HasMorePages to False.
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32.Registry
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Drawing
Imports System.Drawing.Imaging.ImageFormat
Imports System.Drawing.Imaging
Imports System.Text
Imports System.Web.Script.Serialization

Partial Public Class Facturacion

    ''' <summary>
    ''' Starts drawing rows at the current ItemsImpresos value, so that field must point at the
    ''' first row to print when printing begins.
    ''' </summary>
    Private Sub NotadeEntrega_PRT_Ticket_SF(sender As Object, ev As Printing.PrintPageEventArgs)
        Dim FontVariable As String = "Arial"
        Dim fuente As Font = New Font(FontVariable, 8, FontStyle.Bold)
        Dim incremento As Integer = 15
        ' The budget is 40 characters for tipoTicket 0 and 30 for any other value; it limits
        ' truncated text and sets the width of the dash rules.
        Dim CaracteresPorLinea As Short = 40

        If tipoTicket = 0 Then
            CaracteresPorLinea = 40
        Else
            CaracteresPorLinea = 30
        End If

        ' The top margin is a number of text lines taken from option 17, for example 3 lines × 15
        ' = 45.
        Cory = Plt_Opciones(17) * incremento

        ' The four-line company header is printed only when option 3 is 1.
        If Plt_Opciones(3) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString(), CaracteresPorLinea), fuente, Brushes.Blue, 0, Cory)
            Cory += incremento

            fuente = CambiarFuente(fuente, New Font("Arial", 7, FontStyle.Regular))
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString() & ": " & RifEmpresa.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
            Cory += incremento
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
            Cory += incremento
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
            Cory += incremento
        End If

        fuente = CambiarFuente(fuente, New Font(FontVariable, 10, FontStyle.Bold))
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString("Orden de Entrega # " & NNotadeEntrega, fuente, Brushes.Black, 0, Cory)
            Cory += incremento
        End If


        fuente = CambiarFuente(fuente, New Font(FontVariable, 8, FontStyle.Regular))

        ev.Graphics.DrawString("Fecha Emisión: " + FechaEmite1.ToString(), fuente, Brushes.Black, 0, Cory)
        Cory += incremento

        If Cond_pago1 = True Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("CREDITO - Vence: " + FechaVence1.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
        Else
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("CONTADO", CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
        End If
        ' The double step leaves one blank line after the payment-terms line.
        Cory += incremento * 2
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NdetallesExtras.ToString() & ", " & mensajeNuevo1.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
        Cory += incremento
        ' The customer label is drawn without Left, so it is not cut to the character budget.
        ev.Graphics.DrawString(ClienteSTR.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += incremento

        fuente = CambiarFuente(fuente, New Font(FontVariable, 8, FontStyle.Bold))
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(clinti1.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
        Cory += incremento

        fuente = CambiarFuente(fuente, New Font(FontVariable, 8, FontStyle.Regular))
        ev.Graphics.DrawString(IDpais.ToString() & ": " + cii1.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += incremento

        ' In VB a string compared with vbNullString is equal when it is empty, so an empty phone
        ' value is skipped as well.
        If tili1.ToString <> vbNullString Then
            ev.Graphics.DrawString("Telefono: " + tili1.ToString(), fuente, Brushes.Black, 0, Cory)
            Cory += incremento
        End If

        If Vendedor1.ToString <> vbNullString Then
            ' Credit notes always show the salesperson as "Atención"; cash notes show it as
            ' "Vendedor" only when option 5 is 1.
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Atención: " + Vendedor1.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
                Cory += incremento
            Else
                If Vendedor1.ToString <> vbNullString And Plt_Opciones(5) = 1 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Vendedor: " + Vendedor1.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
                    Cory += incremento
                End If
            End If

        End If
        If OperadorDiariodeTurno <> vbNullString Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Operador: " + OperadorDiariodeTurno, CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
            Cory += incremento
        End If

        fuente = CambiarFuente(fuente, New Font(FontVariable, 7, FontStyle.Bold))
        ev.Graphics.DrawString("Hora: " + Lahora1.ToString(), fuente, Brushes.Black, 0, Cory)
        Cory += incremento

        fuente = CambiarFuente(fuente, New Font(FontVariable, 7, FontStyle.Bold))

        If Plt_Opciones(61) = 1 Then
            ' eTipoDoc 0 labels the reference as an order number, and any other value labels it as
            ' internal.
            If eTipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " + PedNum1, fuente, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " + PedNum1, fuente, Brushes.Black, 0, Cory)
            End If
            Cory += incremento
        End If

        If diri1.ToString() <> vbNullString Then
            fuente = CambiarFuente(fuente, New Font(FontVariable, 7, FontStyle.Bold))
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Dirección:", CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
            Cory += incremento

            fuente = CambiarFuente(fuente, New Font(FontVariable, 8, FontStyle.Regular))
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(diri1.ToString(), CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
            Cory += incremento
            ' A second address line is drawn only when the address is longer than CaracteresPorLinea.
            ' It holds up to 40 characters starting at position CaracteresPorLinea + 1.
            If Len(diri1.ToString()) > CaracteresPorLinea Then
                ' With a 30-character budget and a 75-character address, the first line holds
                ' characters 1–30 and the second holds 31–70, so characters 71–75 are not printed.
                ev.Graphics.DrawString(Mid(diri1.ToString(), CaracteresPorLinea + 1, 40), fuente, Brushes.Black, 0, Cory)
                Cory += incremento
            End If

        End If

        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> vbNullString Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Transporte: " & Transportes1.ToString, CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
                Cory += incremento
            End If
        End If


        ev.Graphics.DrawString(StrDup(CaracteresPorLinea, "-"), fuente, Brushes.Black, 0, Cory)
        ' This step uses the font's real line height plus 2 instead of the fixed increment.
        Cory += fuente.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DETALLE DE PRODUCTOS", CaracteresPorLinea), fuente, Brushes.Black, 0, Cory)
        Cory += incremento
        ev.Graphics.DrawString(StrDup(CaracteresPorLinea, "-"), fuente, Brushes.Black, 0, Cory)
        Cory += incremento

        ' Every remaining row is drawn on this page, because the loop never checks the page
        ' bounds; the loop includes the row whose index equals maximoTotal.
        Do While ItemsImpresos <= maximoTotal
            Dim StrNLob As String = ""


            If Plt_Opciones(10) = 1 Then
                If CStr(objtt.Item(18, ItemsImpresos).Value) <> "" And CStr(objtt.Item(19, ItemsImpresos).Value) <> "" Then
                    StrNLob = "Lote # " & objtt.Item(18, ItemsImpresos).Value & "-" & objtt.Item(19, ItemsImpresos).Value
                End If
            End If

            Dim COdigo As String = ""
            ' Option 27 puts the product code from column 1 in front of the description from
            ' column 2.
            If Plt_Opciones(27) = 1 Then
                COdigo = objtt.Item(1, ItemsImpresos).Value & " "
            End If
            Dim strb As String = COdigo & objtt.Item(2, ItemsImpresos).Value

            If Plt_Opciones(26) = 1 Then
                ' The price line holds the quantity (column 0), the unit (column 6) and the column
                ' 3 price. That price is converted with LTmonedaCH into MonedaSe and formatted
                ' with decTot decimals.
                Dim Precio As String = " " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1)
                ' Option 30 set to 0 replaces the price line with the quantity and unit only.
                If Plt_Opciones(30) = 0 Then
                    Precio = "Cantidad " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value
                End If
                ev.Graphics.DrawString(Precio, fuente, Brushes.Black, 0, Cory)
                Cory += incremento
            End If

            Dim Mitam As Short = CaracteresPorLinea
            Dim StrIndicadorImp As String = ""
            Dim strIndicadorImp2 As String = ""
            ' Rows with a positive quantity get " G" when DevTaxNowValorDbl of column 5 returns
            ' more than 0, and " E" otherwise.
            If Plt_Opciones(32) = 1 Then
                If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                    Dim ExentoSTR As Double = DevTaxNowValorDbl(objtt.Item(5, ItemsImpresos).Value)
                    StrIndicadorImp = " E"
                    If ExentoSTR > 0 Then
                        StrIndicadorImp = " G"
                    End If
                End If
            End If

            Dim strb1 As String = ""
            Dim strb2 As String = ""
            ' With no tax mark, the description wraps onto at most two lines. For example, with a
            ' 30 budget a 70-character text prints characters 1–30 and 31–60, and drops 61–70.
            If StrIndicadorImp = "" Then
                strb1 = Microsoft.VisualBasic.Left(strb, Mitam)
                If strb.Length > Mitam Then
                    strb2 = Mid(strb, Mitam + 1, Mitam)
                End If
            Else
                If strb.Length > Mitam Then
                    strb1 = Microsoft.VisualBasic.Left(strb, CaracteresPorLinea)
                    ' The text is padded with spaces before Mid, so the second line is always
                    ' exactly one budget wide and the mark falls at the same column. For example,
                    ' 35 characters with a budget of 30 give characters 31–35, then 25 spaces,
                    ' then the mark.
                    strb2 = Mid(strb & Space(CaracteresPorLinea), CaracteresPorLinea + 1, Mitam) & StrIndicadorImp
                Else
                    ' A short description is padded to the full budget so the mark lines up on the
                    ' right.
                    strb1 = Microsoft.VisualBasic.Left((strb + Space(Mitam)), Mitam) & StrIndicadorImp
                End If
            End If


            If strb1 <> "" Then ev.Graphics.DrawString(strb1, fuente, Brushes.Black, 0, Cory)
            If strb2 <> "" Then
                Cory += incremento
                ev.Graphics.DrawString(strb2, fuente, Brushes.Black, 0, Cory)

            End If

            ItemsImpresos += 1
            Cory += incremento
        Loop
        ' This holds after the loop ends from any starting value, so the footer is always drawn.
        ' For example, with maximoTotal 4, rows 0–4 are printed and "Total Items 5" is shown.
        If ItemsImpresos >= maximoTotal Then
            fuente = CambiarFuente(fuente, New Font(FontVariable, 7, FontStyle.Bold))
            If Plt_Opciones(4) = 1 Then
                ' Unlike the other lines, this one is drawn at CorX rather than 0.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, fuente, Brushes.Black, CorX, Cory)
                Cory += incremento
            End If

            fuente = CambiarFuente(fuente, New Font(FontVariable, 8, FontStyle.Regular))
            ev.Graphics.DrawString(StrDup(CaracteresPorLinea, "-"), fuente, Brushes.Black, 0, Cory)
            Cory += incremento

            ' Country code 862 clears option 55 in the shared array, so later readers see it as 0.
            If MyCodeCountry = 862 Then
                Plt_Opciones(55) = 0
            End If

            ' Vertical space is kept for the message lines, but no text is drawn there.
            If mensajeNuevo1.ToString() <> vbNullString Then
                Cory += incremento
            End If
            '**MENSAJE EN FACTURA **
            Cory += incremento
            If MensajeEnFacturayNotas.ToString <> vbNullString Then
                Cory += incremento
            End If

            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += incremento
                    Dim wCB As Short = 100
                    Dim hCB As Short = 50

                    ' Centres the 100-wide barcode using the margin width plus 60. For example, a
                    ' width of 200 gives 130 − 50 = 80.
                    Dim TV As Integer = CInt(((ev.MarginBounds.Width + 60) / 2) - (wCB / 2))

                    ' The barcode encodes PedNum1. Any exception from making or drawing it is
                    ' swallowed, so the footer still completes.
                    ev.Graphics.DrawImage((ax.ReturnCodeBarCode128(PedNum1, False)), CorX + TV, Cory, wCB, hCB)
                    Cory += hCB
                Catch ex As Exception
                End Try
            End If

            Cory += incremento
            fuente = CambiarFuente(fuente, New Font("Arial", 10, FontStyle.Regular))
            ' The x position of the notice comes from option 24, not from 0.
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", fuente, Brushes.Black, Plt_Opciones(24), Cory)
            ' The feed after the notice is option 21 × 20, for example 3 → 60, and a single dash
            ' is then drawn at that depth.
            Cory += CInt(Val(Plt_Opciones(21)) * 20)
            fuente = CambiarFuente(fuente, New Font(FontVariable, 8, FontStyle.Regular))
            ev.Graphics.DrawString("-", fuente, Brushes.Black, 0, Cory)
            ' Resets the shared row index and coordinates so the next print job starts from the
            ' first row at the top.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        End If
        ' Only the last font in use is disposed here.
        fuente.Dispose()
    End Sub

End Class
