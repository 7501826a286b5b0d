' Prints a payment receipt on a narrow ticket printer through PrintDocument page events. Two
' PrintPage handlers lay out the same receipt in different styles: one uses proportional Arial
' fonts, columns and right-aligned captions, and the other uses fixed-height Consolas lines and
' wraps by character count. Both read captions from a new ReciboDatos and values from
' TemporalObject, move the shared vertical cursor Cory down the page, print optional rows only
' when their value is non-empty, and finish on a single page. ReciboPos puts the payment detail
' into the shared buffer VarIstrD before printing, so the page handler it wires up can read it
' while Print runs.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports Microsoft.VisualBasic.Strings
Partial Public Class Facturacion

    ''' <summary>
    ''' Lays out the whole receipt on one page in Arial. tipoTicket 0 selects a drawing width of 280
    ''' units and any other value selects 190. ancho (40 or 30) is only passed on to the title
    ''' routine.
    ''' </summary>
    Private Sub RecibosTicketBest(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim drawFont As New Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim drawFont3 As Drawing.Font
        Dim drawFontArial10 As Drawing.Font
        Dim drawFontArial8 As New Drawing.Font("Arial", 8, FontStyle.Bold)


        Dim Altura As Single = 0
        Dim StrFormat As New StringFormat()
        Dim StrFormatCentrado As New StringFormat(StringFormatFlags.NoClip)
        Dim StrFormatIzquierdo As New StringFormat(StringFormatFlags.NoClip)
        StrFormatCentrado.Alignment = StringAlignment.Center
        StrFormatIzquierdo.Alignment = StringAlignment.Near
        StrFormat.Alignment = StringAlignment.Far


        ' The top margin comes from option 17 in steps of 20 units, so an option value of 2 starts
        ' the header at y 40. TituloReportesTicket_Best then returns the y just below the header
        ' it draws.
        Cory = (Plt_Opciones(17) * 20)
        CorX = 0
        Dim ancho As Integer = 40
        Dim tam As Integer = 280
        If tipoTicket = 0 Then
            tam = 280
            ancho = 40
        Else
            tam = 190
            ancho = 30
        End If

        Cory = TituloReportesTicket_Best(ev, Cory, CorX, ancho, tam, 1)

        Dim DATOS As New ReciboDatos

        ' The receipt number is centered in a rectangle as wide as the ticket and one 12 pt line
        ' tall. Val keeps only the leading numeric part of NreciboX, and Format pads it to six
        ' digits, so "42" prints as 000042.
        Dim drawrect As New Rectangle(CorX, Cory, tam, drawFont.GetHeight(ev.Graphics))

        ev.Graphics.DrawString(DATOS.reciboNro & Microsoft.VisualBasic.Format(Val(NreciboX), "000000"), drawFont, Brushes.Black, drawrect, StrFormatCentrado)
        ' Advancing by two line heights leaves a blank line under the number.
        Cory += drawFont.GetHeight(ev.Graphics) * 2

        ' intinal is the left x of the captions. Values are drawn 20 units to its right, so each
        ' one reads as indented under its caption.
        Dim intinal As Integer = 0
        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(DATOS.nombre, drawFontArial10, Brushes.Black, intinal, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics)

        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5


        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(DATOS.rifCedula, drawFontArial10, Brushes.Black, intinal, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics)

        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        drawFontArial10 = New Drawing.Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(DATOS.concepto, drawFontArial10, Brushes.Black, intinal, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics)

        drawFontArial10 = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) * 2

        ' From here captions are right-aligned (StrFormat is Far) so that they end at the middle
        ' of the ticket, and values start 20 units past that point, so caption and value share one
        ' row. With tam 280 the caption ends at x 140 and the value begins at x 160. Only the
        ' value font's height advances Cory.
        intinal = tam / 2

        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.fechaEmite, drawFontArial10, Brushes.Black, intinal, Cory, StrFormat)

        drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.fechaEmite, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.horaEmite, drawFontArial10, Brushes.Black, intinal, Cory, StrFormat)


        drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.horaEmite, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        ' Document scope and document number go back to a caption-above-value layout at the left
        ' edge, with the values at a fixed x of 20.
        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.ambitoDocumento, drawFontArial10, Brushes.Black, CorX, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics)

        drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, drawFontArial10, Brushes.Black, 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.numeroDocumento, drawFontArial10, Brushes.Black, CorX, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics)

        drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, drawFontArial10, Brushes.Black, 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.monedaDoc, drawFontArial10, Brushes.Black, intinal, Cory, StrFormat)


        drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.monedaDoc, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.tasaCambioMoneda, drawFontArial10, Brushes.Black, intinal, Cory, StrFormat)


        drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.tasaCambioMoneda, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 5
        ' Each of the following rows prints only when TemporalObject holds a non-empty string for
        ' it, so a missing figure takes no vertical space.
        If TemporalObject.fechaInicio <> "" Then
            drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.fechaInicio, drawFontArial10, Brushes.Black, intinal, Cory, StrFormat)


            drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.fechaInicio, drawFontArial10, Brushes.Black, intinal + 20, Cory)
            Cory += drawFontArial10.GetHeight(ev.Graphics) + 5
        End If
        If TemporalObject.totalDeudaInicial <> "" Then
            drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalDeudaInicial, drawFontArial10, Brushes.Black, intinal, Cory, StrFormat)


            drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeudaInicial, drawFontArial10, Brushes.Black, intinal + 20, Cory)
            Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        End If

        If TemporalObject.totalPagosPrevios <> "" Then
            ' The previous-payments and remaining-debt captions use 8 pt, smaller than the other
            ' captions, while the row still advances by the height of the 10 pt value.
            drawFontArial8 = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalPagosPrevios, drawFontArial8, Brushes.Black, intinal, Cory, StrFormat)

            drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalPagosPrevios, drawFontArial10, Brushes.Black, intinal + 20, Cory)
            Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        End If

        If TemporalObject.totalRecibo <> "" Then
            drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalRecibo, drawFontArial10, Brushes.Black, intinal, Cory, StrFormat)

            drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalRecibo, drawFontArial10, Brushes.Black, intinal + 20, Cory)
            Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        End If

        If TemporalObject.totalDeuda <> "" Then
            drawFontArial8 = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalDeuda, drawFontArial8, Brushes.Black, intinal, Cory, StrFormat)

            drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeuda, drawFontArial10, Brushes.Black, intinal + 20, Cory)
            Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

        End If

        ' The payment list separates records with " -!>" and fields within a record with "|". The
        ' first record prints bold and every later one prints regular, because the font switches
        ' after c = 0.
        If TemporalObject.listadoPagosCodif <> "" Then
            drawFontArial10 = New Drawing.Font("Arial", 11, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.titulodeMediosPagosCobros, drawFontArial10, Brushes.Black, CorX, Cory)
            Cory += drawFontArial10.GetHeight(ev.Graphics) + 5

            drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Bold)
            Dim cadenaX() As String

            cadenaX = Split(TemporalObject.listadoPagosCodif, " -!>")
            For c = 0 To UBound(cadenaX)
                Dim cadena() As String
                cadena = Split(cadenaX(c), "|")
                ' Fields fill three equal columns of tam / 3 each (93 for tam 280, 63 for 190),
                ' each field centered in its cell. After every third field the row wraps back to x
                ' 0.
                Dim tam1 As Integer = CorX
                Dim tamanio As Integer = (tam / 3)
                Dim d As Integer = 0


                For C1 = 0 To UBound(cadena)
                    drawrect = New Rectangle(tam1, Cory, tamanio, drawFontArial10.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(cadena(C1), drawFontArial10, Brushes.Black, drawrect, StrFormatCentrado)
                    tam1 += tamanio
                    ' d counts the columns used in the current row. For example, five fields put
                    ' three on the first row and two on the second.
                    If d = 2 Then

                        d = 0
                        tam1 = 0
                        Cory += drawFontArial10.GetHeight(ev.Graphics)
                    Else

                        d += 1
                    End If
                Next

                If c = 0 Then
                    drawFontArial10 = New Drawing.Font("Arial", 10, FontStyle.Regular)
                End If
                ' This gap follows every record. A record with exactly three fields has already
                ' moved down a row inside the loop, so it gets this gap on top of that.
                Cory += drawFontArial10.GetHeight(ev.Graphics) + 5
            Next
        End If
        intinal = 0
        ' drawFontArial10 here holds whichever font was assigned last, so the spacing under this
        ' rule depends on which optional blocks printed.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, tam, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) + 10

        drawFontArial10 = New Drawing.Font("Arial", 14, FontStyle.Regular)
        ' The receipt total is repeated in 14 pt below the rule, caption above value, whether or
        ' not the optional total row printed earlier.
        ev.Graphics.DrawString(DATOS.totalRecibo, drawFontArial10, Brushes.Black, intinal, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics)

        drawFontArial10 = New Drawing.Font("Arial", 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, drawFontArial10, Brushes.Black, intinal + 20, Cory)
        Cory += drawFontArial10.GetHeight(ev.Graphics) * 2

        drawFont3 = New Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, tam, Cory)
        Cory += drawFont3.GetHeight(ev.Graphics)

        ev.Graphics.DrawString(NombreEmpresa.ToString & " - " & ModMain.RifEmpresa.ToString, drawFont3, Brushes.Gray, CorX, Cory)
        Cory += drawFont3.GetHeight(ev.Graphics)

        ev.Graphics.DrawString("Sistemas DordaBex - Hotel   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com 1.0.29", drawFont3, Brushes.Gray, CorX, Cory)
        Cory += drawFont3.GetHeight(ev.Graphics)


        ' Cory is a shared field. It is set back to 20 after the page, and both handlers reassign
        ' it before they draw.
        Cory = 20

        ' The receipt is always one page, so anything drawn below the bottom of the page is not
        ' carried onto another page.
        ev.HasMorePages = False

    End Sub


    ''' <summary>
    ''' Lays out the same receipt in Consolas. It moves down by a fixed step of tamaFueny (15 units)
    ''' instead of measured font heights, and puts most captions on the same line as their values.
    ''' ancho (40 or 30) is the number of characters per line used when wrapping the payment list.
    ''' </summary>
    Private Sub RecibosTicketSF(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim drawFontA As Font = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        Dim tamaFueny As Integer = 15 'altura de lineas
        Cory = (Plt_Opciones(17) * 20)
        Dim ancho As Integer = 40
        If tipoTicket = 0 Then
            ancho = 40
        Else
            ancho = 30
        End If
        Dim CADENAS(12), CADENAS1, CADENAS2 As String
        CADENAS = Split(VarIstrD.ToString, Chr(9), , )

        Cory = 20
        CorX = 0


        ' The header starts at y 20. TituloReportesTicket receives ancho and the 15-unit line step
        ' and returns the y just below the header.
        Cory = TituloReportesTicket(ev, Cory, CorX, ancho, tamaFueny)

        Dim DATOS As New ReciboDatos
        ' The receipt number is padded to six digits as in the Arial layout, but it is drawn at
        ' the left edge instead of centered.
        ev.Graphics.DrawString(DATOS.reciboNro & Microsoft.VisualBasic.Format(Val(NreciboX), "000000"), drawFontA, Brushes.Black, CorX, Cory)
        Cory += tamaFueny

        Dim intinal As Integer = 0

        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Regular)
        ev.Graphics.DrawString(DATOS.nombre, drawFontA, Brushes.Black, intinal, Cory)
        Cory += tamaFueny
        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, drawFontA, Brushes.Black, intinal + 10, Cory)
        Cory += tamaFueny

        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Regular)
        ev.Graphics.DrawString(DATOS.rifCedula, drawFontA, Brushes.Black, intinal, Cory)
        Cory += tamaFueny
        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, drawFontA, Brushes.Black, intinal + 10, Cory)
        Cory += tamaFueny + 5

        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Regular)
        ev.Graphics.DrawString(DATOS.concepto, drawFontA, Brushes.Black, intinal, Cory)
        Cory += tamaFueny
        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, drawFontA, Brushes.Black, intinal + 10, Cory)
        Cory += tamaFueny + 5

        intinal = 0


        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ' From here each caption and its value are joined into one string with a space between
        ' them, so each pair takes a single line.
        ev.Graphics.DrawString(DATOS.fechaEmite & " " & TemporalObject.fechaEmite, drawFontA, Brushes.Black, intinal, Cory)
        Cory += tamaFueny + 5
        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.horaEmite & " " & TemporalObject.horaEmite, drawFontA, Brushes.Black, intinal + 10, Cory)
        Cory += tamaFueny + 5

        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.ambitoDocumento, drawFontA, Brushes.Black, CorX, Cory)
        Cory += tamaFueny


        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, drawFontA, Brushes.Black, 20, Cory)
        Cory += tamaFueny + 5
        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.numeroDocumento, drawFontA, Brushes.Black, CorX, Cory)
        Cory += tamaFueny

        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, drawFontA, Brushes.Black, 20, Cory)
        Cory += tamaFueny + 5

        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.monedaDoc & " " & TemporalObject.monedaDoc, drawFontA, Brushes.Black, intinal + 10, Cory)
        Cory += tamaFueny + 5

        drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
        ev.Graphics.DrawString(DATOS.tasaCambioMoneda & " " & TemporalObject.tasaCambioMoneda, drawFontA, Brushes.Black, intinal + 10, Cory)
        Cory += tamaFueny + 5


        ' Optional rows print only for non-empty values, as in the Arial layout, with the same
        ' smaller 8 pt font for previous payments and remaining debt.
        If TemporalObject.fechaInicio <> "" Then
            drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.fechaInicio & " " & TemporalObject.fechaInicio, drawFontA, Brushes.Black, intinal + 10, Cory)
            Cory += tamaFueny + 5

        End If

        If TemporalObject.totalDeudaInicial <> "" Then
            drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalDeudaInicial & " " & TemporalObject.totalDeudaInicial, drawFontA, Brushes.Black, intinal + 10, Cory)
            Cory += tamaFueny + 5
        End If

        If TemporalObject.totalPagosPrevios <> "" Then
            drawFontA = New Drawing.Font("Consolas", 8, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalPagosPrevios & " " & TemporalObject.totalPagosPrevios, drawFontA, Brushes.Black, intinal + 10, Cory)
            Cory += tamaFueny + 5
        End If

        If TemporalObject.totalRecibo <> "" Then
            drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalRecibo & " " & TemporalObject.totalRecibo, drawFontA, Brushes.Black, intinal + 10, Cory)
            Cory += tamaFueny + 5
        End If


        If TemporalObject.totalDeuda <> "" Then
            drawFontA = New Drawing.Font("Consolas", 8, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.totalDeuda & " " & TemporalObject.totalDeuda, drawFontA, Brushes.Black, intinal + 10, Cory)
            Cory += tamaFueny + 5
        End If

        If TemporalObject.listadoPagosCodif <> "" Then
            drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)
            ev.Graphics.DrawString(DATOS.titulodeMediosPagosCobros, drawFontA, Brushes.Black, CorX, Cory)
            Cory += tamaFueny + 5

            drawFontA = New Drawing.Font("Consolas", 10, FontStyle.Bold)

            Dim cadtotal() As String
            ' Each record's fields are joined with a "-" after every field, so "A|B|C" becomes
            ' "A-B-C-".
            cadtotal = Split(TemporalObject.listadoPagosCodif, " -!>")
            For cc = 0 To UBound(cadtotal)

                Dim cadena() As String
                cadena = Split(cadtotal(cc), "|")
                Dim r As Integer = CorX
                Dim suma As Integer = 0
                Dim fila As String = ""
                For c = 0 To UBound(cadena)
                    fila += cadena(c) & "-"
                Next


                If fila <> "" Then

                    ' The first ancho characters go on one line, and the loop below prints any
                    ' remainder in further chunks of up to ancho characters.
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(fila, ancho).ToString, drawFontA, Brushes.Black, 0, Cory)
                    Cory += tamaFueny
                    If fila.Length > ancho Then
                        ' Trace with ancho 40 and a 100-character row: j runs from 41 to 100.
                        ' contador reaches 39 at j = 80, which draws Mid(fila, 41, 40), and then
                        ' resets. At j = 100 the text ends with contador at 19, which draws
                        ' Mid(fila, 81, 40), meaning characters 81 to 100.
                        For j = ancho + 1 To fila.Length
                            ' These locals have no initializer inside the loop, so they keep their
                            ' values between iterations, as Visual Basic locals do. They start at
                            ' 0 and reset after every drawn chunk, and the last j always draws, so
                            ' each record begins with them at 0.
                            Dim contador As Integer
                            Dim gt As Integer
                            ' A line is drawn when it holds ancho characters or the text ends;
                            ' it starts contador characters before j.
                            If contador = ancho - 1 Or j = fila.Length Then
                                gt = 1
                            Else
                                contador += 1
                            End If
                            If gt = 1 Then
                                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(fila, j - contador, ancho), drawFontA, Brushes.Black, 0, Cory)
                                Cory += tamaFueny
                                gt = 0
                                contador = 0
                            End If
                        Next
                    End If
                End If
                ' A blank line separates consecutive records.
                Cory += tamaFueny
            Next
        End If
        intinal = 0

        Cory += tamaFueny + 10

        ' The total is printed in 14 pt, caption then value, but spaced by the fixed 15-unit step
        ' instead of the font height.
        drawFontA = New Drawing.Font("Consolas", 14, FontStyle.Regular)
        ev.Graphics.DrawString(DATOS.totalRecibo, drawFontA, Brushes.Black, intinal, Cory)
        Cory += tamaFueny

        drawFontA = New Drawing.Font("Consolas", 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, drawFontA, Brushes.Black, intinal + 10, Cory)
        Cory += tamaFueny * 2

        drawFontA = New Drawing.Font("Consolas", 6, FontStyle.Regular)

        Cory += tamaFueny

        ' The company name and RIF close the ticket in 6 pt gray.
        ev.Graphics.DrawString(NombreEmpresa.ToString & " - " & ModMain.RifEmpresa.ToString, drawFontA, Brushes.Gray, CorX, Cory)


        ' The shared cursor goes back to 20 once the page is done.
        Cory = 20

        ' As in the Arial layout, printing always ends after this page.
        ev.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Prints a POS receipt on ImpresoraAsignada. Returns 1 when Print completes, or 0 after
    ''' showing the error in a message box.
    ''' </summary>
    Public Function ReciboPos(ByVal ImpresoraAsignada As String, ByVal DETPAGO As String) As Integer
        ' The detail is placed in the shared VarIstrD before printing, because the page handler
        ' runs inside pd.Print() and reads it from there. Clearing it first stops text left over
        ' from an earlier receipt from mixing in.
        VarIstrD.Length = 0
        VarIstrD.Append(DETPAGO)
        Try
            Dim pd As New PrintDocument
            ' ReciboPosV is the handler that draws the page; the print job raises its PrintPage
            ' event once for each page.
            AddHandler pd.PrintPage, (New System.Drawing.Printing.PrintPageEventHandler(AddressOf ReciboPosV))

            ' The printer name is set only when ValPrinter accepts it; otherwise the document
            ' prints to its default printer.
            If ValPrinter(ImpresoraAsignada) Then pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            ' StandardPrintController prints without the progress dialog that the default Windows
            ' Forms controller shows.
            pd.PrintController = New StandardPrintController
            pd.Print()

            Return 1
        Catch ex As Exception
            ' Any exception while setting up or printing, including a missing printer, ends up
            ' here. The full exception text is shown to the user, and the caller gets 0 instead of
            ' an exception.
            MsgBox("No se puede imprimir, Error " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
            Return 0
        End Try

    End Function

End Class
