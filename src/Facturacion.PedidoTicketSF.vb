' Draws an order ticket onto one print page using values already held on the form. It prints an
' optional company header, the order number and date, an optional customer block, then each grid
' row from ItemsImpresos through maximoTotal, followed by a totals and signature footer. The
' shared Cory field holds the vertical position and advances by molong for each text row. The
' character width ctr drives every truncation and column split. Plt_Opciones entries switch
' sections on or off, and at the end the counters are reset and HasMorePages is set to False.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports TfhkaNet
Imports System.Windows.Forms
Imports System.Web.UI.WebControls
Imports System.Text
Imports ZXing

Partial Public Class Facturacion
    ''' <summary>
    ''' Everything printed comes from class fields and the objtt grid; ev only supplies the page
    ''' Graphics. In every single-line If below, all colon-separated statements after Then,
    ''' including the Cory advance, run only when the condition holds.
    ''' </summary>
    Private Sub PedidoTicketSF(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim pgm As String = "Arial"
        Dim printFont As New System.Drawing.Font(pgm, 8, System.Drawing.FontStyle.Regular)
        ' Row height used for nearly every advance of Cory, in the Graphics' page units.
        Dim molong As Integer = 15
        Dim ctr As Short = 40
        ' ctr is a character budget, not a pixel width: 40 characters for tipoTicket 0 and 30
        ' otherwise.
        If tipoTicket = 0 Then ctr = 40 Else ctr = 30
        ' The top margin is the option value times 20; for example, option 17 set to 2 starts
        ' printing at 40. Cory is reassigned here, so whatever value the previous page left does
        ' not carry over.
        Dim correx As Integer = Plt_Opciones(17) * 20 : Cory = correx

        If Plt_Opciones(3) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, ctr), printFont, System.Drawing.Brushes.Blue, 0, Cory) : Cory += molong
            ' Only the company name uses the 8-point font. When the header is off, the whole
            ' ticket stays at 8 points, because this swap never happens.
            printFont.Dispose()
            printFont = New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & " " & RifEmpresa.ToString, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
        End If
        ev.Graphics.DrawString(det_pago1.ToString & " #" & PedNum1, printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
        ev.Graphics.DrawString("Fecha " & FechaEmite1.ToString, printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
        ' In VB, comparing a String to Nothing with <> treats Nothing as an empty string, so this
        ' test and the similar ones below mean "is not empty".
        If clinti1.ToString <> Nothing Then
            Cory += molong
            ev.Graphics.DrawString(ClienteSTR.ToString, printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(UCase(clinti1.ToString), ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            ev.Graphics.DrawString(IDpais.ToString & " " & UCase(cii1.ToString), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            If diri1.ToString <> Nothing Then
                ' "DIRECCION " takes 10 characters, so with ctr 40 only the first 29 characters of
                ' the address fit on this line.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DIRECCION " & Microsoft.VisualBasic.Left(diri1.ToString, ctr - 11), ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
                ' Mid is 1-based, so the continuation starts at character ctr-10 (character 30
                ' when ctr is 40) and takes up to ctr more. Anything past character 69 is dropped.
                ' This line advances Cory by 20 instead of molong.
                If Len(diri1.ToString) > ctr - 11 Then ev.Graphics.DrawString(Mid(diri1.ToString, ctr - 10, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += 20
            End If
            If tili1.ToString <> Nothing Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TELEFONO " & tili1.ToString, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
        End If
        ' And evaluates both sides, so Vendedor1.ToString runs even when option 6 is off.
        If Vendedor1.ToString <> Nothing And Plt_Opciones(6) = 1 Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MesoneroName.ToString & " " & Vendedor1.ToString, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
        If OperadorDiariodeTurno <> Nothing Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Operador: " & OperadorDiariodeTurno, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
        Cory += molong : ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(ctr, "-"), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
        While ItemsImpresos <= maximoTotal
            Dim ssa, sant As String
            ' Columns 1 and 2 form the description. lc1 is the width left for it beside a
            ' 1-character gap and a 20-character amount column: 19 when ctr is 40, and 9 when ctr
            ' is 30.
            Dim c1 As String = objtt.Item(1, ItemsImpresos).Value & " " & objtt.Item(2, ItemsImpresos).Value : Dim lc1 As Short = ctr - 21
            ' The quantity line appears only for positive quantities, and CDbl throws an exception
            ' if the cell is not numeric. Column 3 is converted with LTmonedaCH and formatted to
            ' decTot decimals.
            If CDbl(objtt.Item(0, ItemsImpresos).Value) > 0 Then
                ssa = "Cant. " & objtt.Item(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString), decTot, 1)
                If Plt_Opciones(30) = 0 Then ssa = "Cantidad " & objtt.Item(0, ItemsImpresos).Value
                ev.Graphics.DrawString(ssa, printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            End If
            ' The padded description, a space and the amount right-aligned in 20 characters fill
            ' exactly ctr characters, for example 19 + 1 + 20 = 40. Right keeps the rightmost 20
            ' characters, so a longer amount loses its leading digits.
            sant = Microsoft.VisualBasic.Left(c1 & Microsoft.VisualBasic.Space(lc1), lc1) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(4, ItemsImpresos).Value, MonedaSe.ToString), decTot, 1), 20)

            ' With option 31 set, the amount column is dropped and the description gets the full
            ' ctr width, which also raises the wrap threshold below.
            If Plt_Opciones(31) = 1 Then lc1 = ctr : sant = Microsoft.VisualBasic.Left(c1 & Microsoft.VisualBasic.Space(lc1), lc1)

            ev.Graphics.DrawString(sant, printFont, System.Drawing.Brushes.Black, 0, Cory)
            ' The part of the description past lc1 goes on a second line. Only ctr characters of
            ' it are kept, so a description longer than lc1+ctr is cut.
            If c1.Length > lc1 Then Cory += molong : ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(c1, lc1 + 1, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory)
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += molong
        End While
        ' The disclaimer is drawn on every call, and it sits at CorX, not at 0.
        ev.Graphics.DrawString("PEDIDO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", printFont, System.Drawing.Brushes.LightGray, CorX, Cory) : Cory += molong
        ' The loop only exits once ItemsImpresos is greater than maximoTotal, so control reaches
        ' this footer whenever the loop has run. A call that starts past maximoTotal skips the
        ' rows and still reaches it.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(ctr, "-"), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            ' Each total row reuses the item layout: the label is padded with spaces and then cut
            ' to ctr-21 characters, and the amount is right-aligned in 20 characters.
            If Plt_Opciones(55) = 1 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("SUB TOTAL " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DESCUENTOS " & prdes1 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("RECARGOS " & prRec1 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                If be > 0 Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("T. EXENTO" & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong


                ' Each of the three rate brackets prints its taxable base and tax amount, and only
                ' when its base is positive.
                If b1 > 0 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("B.I. " & Iva1 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong


                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva1 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                End If
                If b2 > 0 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("B.I. " & Iva2 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva2 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                End If
                If b3 > 0 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("B.I. " & Iva3 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva3 & " % " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                End If
                If b4 > 0 Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Total " & DevTaxNameSTR(4) & " " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong


                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TOTAL    " & Microsoft.VisualBasic.Space(ctr), ctr - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString), decTot, 1), 20), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong

                ' The amount in words starts at the x offset given by option 24, and it is still
                ' cut to ctr characters, so long wording is truncated.
                If Plt_Opciones(2) = 1 Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString)), ctr), printFont, System.Drawing.Brushes.Black, Plt_Opciones(24), Cory) : Cory += molong
            End If
            ' This message depends on the same option that controls the company header.
            If Plt_Opciones(3) = 1 And mensajeNuevo1.ToString <> Nothing Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong


            If MensajeEnFacturayNotas.ToString <> Nothing Then ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajeEnFacturayNotas.ToString, ctr), printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong


            ' Drawing vbCrLf produces no visible text, so this line amounts to a blank row.
            ev.Graphics.DrawString(vbCrLf, printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            ev.Graphics.DrawString("Aprobado  ...................... ", printFont, System.Drawing.Brushes.Black, 0, Cory) : Cory += molong
            ' Option 21 adds extra feed in steps of 20 before the end mark. Val returns 0 for
            ' non-numeric text, which adds none.
            Cory += Val(Plt_Opciones(21)) * 20
            ' The final dash marks the bottom of the printed area; Cory is not advanced past it.
            ev.Graphics.DrawString("-", printFont, System.Drawing.Brushes.Black, 0, Cory)
            ' Resetting the shared counters lets the next print start again from grid row 0.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = molong
            ev.HasMorePages = False
        End If
        ' This disposes whichever font is current, the 7-point one if the header replaced the
        ' original.
        printFont.Dispose()
    End Sub
End Class
