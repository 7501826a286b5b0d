' Two PrintPage handlers of the Facturacion class draw a dispatch guide on a narrow ticket. Each
' draws a header, the guide number, the issue date, the invoice reference, the reason and the
' customer data. Then it draws two lines for each row of the grid objtt, and closes with a footer
' that can hold an item count, an optional Code 128 barcode of PedNum1 and a bottom feed. Both
' share class-level state: Cory is the vertical cursor, CorX the left offset, and ItemsImpresos
' the next grid row to print, which carries over between PrintPage calls. maximoTotal is the last
' row index. GuiaDespachoTicket_SF uses fixed line steps and finishes in one page.
' GuiaDespachoTicket_CF measures font heights and can spread the rows over several pages.
' ItemsImpresos must be 0 before a job starts, and each handler resets it when it finishes.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Text
Imports Hotel.ModMain
Imports Microsoft.VisualBasic.FileIO
Imports MySql.Data.MySqlClient
Partial Public Class Facturacion

    Private Sub GuiaDespachoTicket_SF(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim FuenteX As String = "Arial"
        Dim fuente As New Font(FuenteX, 8, FontStyle.Bold)
        Dim vi = 15
        Dim [let] As Short = 40
        If tipoTicket = 0 Then
            [let] = 40
        Else
            [let] = 30
        End If


        ' Plt_Opciones(17) sets the top margin in steps of 20 units, so a value of 2 puts the
        ' first line at Cory = 40.
        Cory = Plt_Opciones(17) * 20
        ' The company block is printed only when Plt_Opciones(3) is 1, and each of its lines moves
        ' Cory down by vi.
        If Plt_Opciones(3) = 1 Then

            ev.Graphics.DrawString(Strings.Left(NombreEmpresa.ToString, [let]), fuente, Brushes.Blue, 0, Cory)
            Cory += vi

            fuente = New Font("Arial", 7, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & ": " & RifEmpresa.ToString, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += vi
            ev.Graphics.DrawString(Strings.Left(DirEmpresa.ToString, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += vi
            ev.Graphics.DrawString(Strings.Left(TelEmpresa.ToString, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += vi

        End If
        fuente = New Font(FuenteX, 10, FontStyle.Bold)
        ' The guide number line depends on Plt_Opciones(8) and is not cut to [let].
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString("Guía de Despacho # " & NGuiaDespacho, fuente, Brushes.Black, 0, Cory)
            Cory += vi
        End If

        fuente = New Font(FuenteX, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += vi
        ev.Graphics.DrawString("Corresponde a la Factura " & ModMain.NFacturaGeneral, fuente, Brushes.Black, 0, Cory)
        Cory += vi

        ev.Graphics.DrawString("Motivo: ", fuente, Brushes.Black, 0, Cory)
        Cory += vi
        ' The reason line joins NdetallesExtras and mensajeNuevo1 with a comma and cuts the result
        ' to [let] characters.
        ev.Graphics.DrawString(Strings.Left(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
        Cory += vi


        ev.Graphics.DrawString(ClienteSTR.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += vi
        fuente = New Font(FuenteX, 8, FontStyle.Bold)
        ev.Graphics.DrawString(Strings.Left(clinti1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
        Cory += vi
        fuente = New Font(FuenteX, 8, FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & ": " & cii1.ToString, fuente, Brushes.Black, 0, Cory)
        Cory += vi
        ' In VB a string compared with Nothing is compared as an empty string, so blank optional
        ' fields are skipped and take no line.
        If tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono: " & tili1.ToString, fuente, Brushes.Black, 0, Cory)
            Cory += vi
        End If
        If Vendedor1.ToString <> Nothing Then
            ' The seller line needs both a non-empty Vendedor1 and Plt_Opciones(5) = 1.
            If Vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Vendedor: " & Vendedor1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
                Cory += vi
            End If
        End If
        If diri1.ToString <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(diri1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += vi
            ' Addresses longer than [let] continue on a second line of up to 40 more characters.
            ' For example, a 55-character address with [let] = 40 prints characters 1–40 and then
            ' 41–55, and any text past character 80 is dropped.
            If Len(diri1.ToString) > [let] Then
                ev.Graphics.DrawString(Mid(diri1.ToString, [let] + 1, 40), fuente, Brushes.Black, 0, Cory)
                Cory += vi
            End If

        End If
        ' The transport line needs both Plt_Opciones(7) = 1 and a non-empty Transportes1.
        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("Transporte: " & Transportes1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
                Cory += vi
            End If
        End If
        ' The separator is [let] dashes long, so it matches the widest text line.
        ev.Graphics.DrawString(StrDup([let], "-"), fuente, Brushes.Black, 0, Cory)
        Cory += vi
        ev.Graphics.DrawString(Strings.Left("DETALLE DE PRODUCTOS", [let]), fuente, Brushes.Black, 0, Cory)
        Cory += vi
        ev.Graphics.DrawString(StrDup([let], "-"), fuente, Brushes.Black, 0, Cory)
        Cory += vi


        Dim cad1 As String
        Dim cad2 As String
        Dim iniX As Short

        ' Rows are printed from ItemsImpresos through maximoTotal inclusive, so maximoTotal must
        ' be the last row index: for 3 rows it must be 2. Column 0 is the quantity, column 6
        ' follows it, and columns 1 and 2 make up the description.
        While Not ItemsImpresos > maximoTotal

            cad1 = objtt.Item(1, ItemsImpresos).Value & " " & objtt.Item(2, ItemsImpresos).Value
            cad2 = "Cantidad " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value

            ev.Graphics.DrawString(cad2, fuente, Brushes.Black, 0, Cory)
            Cory += vi
            ' The first description line holds [let] - 14 characters (26 or 16), and a second line
            ' holds up to [let] more. A 50-character description with [let] = 40 prints characters
            ' 1–26, then 27–50.
            iniX = [let] - 14
            ev.Graphics.DrawString(Strings.Left(cad1, iniX), fuente, Brushes.Black, 0, Cory)
            If cad1.Length > iniX Then
                Cory += vi
                ev.Graphics.DrawString(Mid(cad1, iniX + 1, [let]), fuente, Brushes.Black, 0, Cory)


            End If
            ItemsImpresos += 1 'Incremento en 1 el contador de items impresos
            ItemsActuales += 1 'Incremento en 1 el contador de items de la pagina actual

            ' The extra 2 units leave a small gap between items.
            Cory += vi + 2 'Aumento el valor de Cory para cambiar de linea

        End While

        ' The loop only ends once ItemsImpresos is above maximoTotal, so this footer runs every
        ' time. HasMorePages is never set to True here, so all rows go on this one page.
        If ItemsImpresos >= maximoTotal Then

            fuente = New Font(FuenteX, 8, FontStyle.Regular)

            If Plt_Opciones(4) = 1 Then
                ' The count is ItemsImpresos, which equals maximoTotal + 1 when printing began at
                ' row 0. Plt_Opciones(24) sets its x position.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, fuente, Brushes.Black, Plt_Opciones(24), Cory)
                Cory += vi

            End If
            ev.Graphics.DrawString(StrDup([let], "-"), fuente, Brushes.Black, 0, Cory)
            Cory += vi

            ' For these two messages only vertical space is added; no text is drawn.
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                Cory += vi
            End If


            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Cory += vi
            End If

            ' The barcode is drawn 100 by 50 at CorX + 20. If building or drawing it throws, the
            ' exception is swallowed: the image is left out and Cory has moved down by only vi.
            If Plt_Opciones(16) = 1 Then 'Codigo de barras

                Try

                    Cory += vi
                    Dim originalAncho As Short = 100
                    Dim originalAlto As Short = 50
                    Dim restaWidth1 As Integer = 20
                    Dim posicionDeImagenAncho As Integer = CorX + restaWidth1
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), posicionDeImagenAncho, Cory, originalAncho, originalAlto)
                    Cory += originalAlto
                Catch ex As Exception

                End Try
            End If
            ' Plt_Opciones(21), read through Val, adds feed lines of 20 units each. A single dash
            ' is then drawn there as the last mark on the ticket.
            Cory += Val(Plt_Opciones(21)) * 20
            ev.Graphics.DrawString("-", New Font(FuenteX, 8, FontStyle.Regular), Brushes.Black, 0, Cory)
            'INICIALIZO VALORES 
            ItemsImpresos = 0
            ' The shared cursor and counters are reset, together with ItemsImpresos above, so the
            ' next job starts at row 0 and at the top of the page.
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            'INDICO QUE AL FINAL NO HAY NADA MAS QUE IMPRIMIR
            ev.HasMorePages = False

        End If

    End Sub
    ''' <summary>
    ''' This version positions lines by the measured font height. ancho is the ticket width (280 or
    ''' 190) used for right-aligned and centred text, and it stops at the bottom margin to ask for
    ''' another page.
    ''' </summary>
    Private Sub GuiaDespachoTicket_CF(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim FuenteX As String = "Arial"
        Dim fuente As New Font(FuenteX, 8, FontStyle.Bold)
        ' With far alignment, text drawn at x = ancho ends at the right edge of the ticket.
        Dim sf As New StringFormat()
        Dim sf_center As New StringFormat(StringFormatFlags.NoClip)
        Dim sf_left As New StringFormat(StringFormatFlags.NoClip)
        sf_center.Alignment = StringAlignment.Center
        sf_left.Alignment = StringAlignment.Near
        ' Asigna alineacion a la derecha 
        sf.Alignment = StringAlignment.Far


        Cory = Plt_Opciones(17) * 20
        CorX = 0

        Dim [let] As Integer = 40
        Dim ancho As Integer = 280
        If tipoTicket = 0 Then
            ancho = 280
            [let] = 40
        Else
            ancho = 190
            [let] = 30
        End If
        If Plt_Opciones(3) = 1 Then
            ' TituloReportesTicket_Best draws the header block and returns the cursor below it,
            ' which becomes the new Cory.
            Cory = TituloReportesTicket_Best(ev, Cory, CorX, [let], ancho, Val(Plt_Opciones(44)))
        End If

        ' Only messages longer than one character are printed. The loop counts one line for every
        ' [let] characters, plus one for the end of the text, and one more line is added after it.
        ' For example, 85 characters with [let] = 40 gives nro = 3, so 4 line heights are
        ' reserved.
        If mensajeNuevo1.Length > 1 Then
            Dim lonMensaje As Integer = Len(mensajeNuevo1.ToString)
            Dim cont As Integer
            Dim der As Integer
            Dim nro As Integer = 0

            'Contar las lineas que ocupa el mensaje
            For cont = 0 To lonMensaje
                If der = [let] Or cont = mensajeNuevo1.ToString.Length Then
                    nro += 1
                    der = 0
                Else
                    der += 1
                End If
            Next

            nro += 1
            fuente = New Font("Arial", 9, FontStyle.Regular)
            ' DrawString wraps and centres the text inside this rectangle, and Cory then moves
            ' down by the full reserved height, however many lines the text really takes.
            Dim crect As New Rectangle(CorX, Cory, ancho, nro * fuente.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeNuevo1.ToString, fuente, Brushes.Black, crect, sf_center)

            Cory += nro * fuente.GetHeight(ev.Graphics)

        End If

        fuente = New Font(FuenteX, 9, FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ' The number is right-aligned against x = ancho. The next line still moves Cory, so
            ' the space is kept even when Plt_Opciones(8) hides the number.
            ev.Graphics.DrawString(Strings.Left("Guía de Despacho # " & NGuiaDespacho, [let]), fuente, Brushes.Black, ancho, Cory, sf)
        End If
        Cory += fuente.GetHeight(ev.Graphics) + 2

        fuente = New Font(FuenteX, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString, [let]), fuente, Brushes.Black, ancho, Cory, sf)
        Cory += fuente.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Corresponde a la Factura " & ModMain.NFacturaGeneral, fuente, Brushes.Black, 0, Cory)
        ' This step calls GetHeight without a Graphics argument, so the height is measured against
        ' the screen and not the printer.
        Cory += fuente.GetHeight + 1

        ev.Graphics.DrawString("Motivo: ", fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics) + 2

        ' The whole customer block depends on clinti1 being non-empty.
        If clinti1.ToString <> Nothing Then
            fuente = New Font(FuenteX, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            fuente = New Font(FuenteX, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString.ToUpper, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & cii1.ToString.ToUpper, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
            If diri1.ToString <> Nothing Then
                fuente = New Font(FuenteX, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & diri1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics) + 2
                ' The first address line spends 11 characters on "DIRECCION: ", which leaves [let]
                ' - 11 characters for the address, so the second line starts at position [let] -
                ' 10. With [let] = 40, characters 1–29 go on the first line and 30–69 on the
                ' second.
                If Len(diri1.ToString) > [let] - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString, [let] - 10, [let]), fuente, Brushes.Black, 0, Cory)
                    Cory += fuente.GetHeight(ev.Graphics)
                End If
            End If
            If tili1.ToString <> Nothing Then
                fuente = New Font(FuenteX, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics) + 2
            End If
        End If


        fuente = New Font(FuenteX, 7, FontStyle.Bold)
        ' The order line appears when Plt_Opciones(61) is 1. It reads "Pedido #" when eTipoDoc is
        ' 0 and "Interno" otherwise.
        If Plt_Opciones(61) = 1 Then


            If eTipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & PedNum1, fuente, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, fuente, Brushes.Black, 0, Cory)
            End If
            Cory += fuente.GetHeight(ev.Graphics) + 2
        End If
        fuente = New Font(FuenteX, 8, FontStyle.Regular)

        If Vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & Vendedor1.ToString, [let]), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics) + 2
        End If

        ' The rectangle is only 5 units high, but the NoClip flag lets the centred dashes draw
        ' outside it at full height.
        Dim rect As New Rectangle(0, Cory, ancho, 5)
        ev.Graphics.DrawString(StrDup([let], "-"), fuente, Brushes.Black, rect, sf_center)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font(FuenteX, 7, FontStyle.Bold)
        Dim texto As String = "Descripción"
        ev.Graphics.DrawString(texto, fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente = New Font(FuenteX, 8, FontStyle.Regular)
        rect = New Rectangle(0, Cory, ancho, 5)
        ev.Graphics.DrawString(StrDup([let], "-"), fuente, Brushes.Black, rect, sf_center)
        Cory += fuente.GetHeight(ev.Graphics)

        Dim cad1 As String
        Dim cad2 As String
        Dim lon As Short
        Dim linea As String
        ' ItemsImpresos carries over between PrintPage calls, so each new page continues from the
        ' first row that was not yet printed.
        Do While Not ItemsImpresos > maximoTotal
            cad1 = objtt.Item(1, ItemsImpresos).Value & " " & objtt.Item(2, ItemsImpresos).Value
            cad2 = "Cantidad " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value
            ev.Graphics.DrawString(cad2, fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics)
            lon = [let] - 14
            ' The first description segment is padded with spaces to exactly lon characters.
            linea = Strings.Left(cad1 & Space(lon), lon)

            ev.Graphics.DrawString(linea, fuente, Brushes.Black, 0, Cory)
            If cad1.Length > lon Then
                Cory += fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(cad1, lon + 1, [let]), fuente, Brushes.Black, 0, Cory)
            End If

            Cory += fuente.GetHeight(ev.Graphics) + 2
            ItemsImpresos += 1

            ' Once the cursor reaches MarginBounds.Bottom, the loop stops after the row it has
            ' just drawn. That row stays on this page and the rest go on the next.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal Then

                Exit Do
            End If
        Loop
        ' The footer and the end of the job come once ItemsImpresos passes maximoTotal; otherwise
        ' another page is requested.
        If ItemsImpresos > maximoTotal Then
            ' The count is drawn in a smaller bold font, and the regular font is restored
            ' afterwards for the lines below.
            If Plt_Opciones(4) = 1 Then
                fuente = New Font(FuenteX, 6, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, fuente, Brushes.Black, 0, Cory)
                Cory += fuente.GetHeight(ev.Graphics)
                fuente = New Font(FuenteX, 8, FontStyle.Regular)
            End If

            ' The dynamic message is printed in bold after one blank line.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += fuente.GetHeight(ev.Graphics)
                fuente = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, fuente, Brushes.Black, 0, Cory)
            End If
            ' Space for this note is estimated the same way as for the header message, then the
            ' note is drawn centred and wrapped.
            If MensajeEnFacturayNotas.ToString <> "" Then
                Dim cont As Integer
                Dim der As Integer
                Dim nro As Integer = 0

                'Contar las lineas que ocupa el mensaje
                Dim lon1 As Integer = Len(MensajeEnFacturayNotas.ToString)
                For cont = 0 To lon1
                    If der = [let] Or cont = MensajeEnFacturayNotas.ToString.Length Then
                        nro += 1
                        der = 0
                    Else
                        der += 1
                    End If
                Next

                nro += 1
                fuente = New Font("Arial", 9, FontStyle.Regular)
                Dim crect As New Rectangle(CorX, Cory, ancho, nro * fuente.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, fuente, Brushes.Black, crect, sf_center)

                Cory += nro * fuente.GetHeight(ev.Graphics)

            End If

            ' The barcode is centred: restaWidth1 = ancho / 2 - 50, which gives 90 for a 280-wide
            ' ticket and 45 for a 190-wide one.
            If Plt_Opciones(16) = 1 Then 'Codigo de barras

                Try

                    Cory += fuente.GetHeight(ev.Graphics)
                    Dim originalAncho As Short = 100
                    Dim originalAlto As Short = 50
                    Dim restaWidth1 As Integer = ancho / 2 - originalAncho / 2
                    Dim posicionDeImagenAncho As Integer = CorX + restaWidth1
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), posicionDeImagenAncho, Cory, originalAncho, originalAlto)
                    Cory += originalAlto
                Catch ex As Exception

                End Try
            End If
            ' The bottom feed is Plt_Opciones(21) lines of the current font height.
            Cory += Val(Plt_Opciones(21)) * fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", fuente, Brushes.Black, 0, Cory)
            'INICIALIZO VALORES 
            ItemsImpresos = 0
            ' Resetting the cursor here, with ItemsImpresos above, lets the next job start from
            ' row 0 at the top of the page.
            CorX = 0
            Cory = 0
            'INDICO QUE AL FINAL NO HAY NADA MAS QUE IMPRIMIR
            ev.HasMorePages = False

        Else
            ' When rows are still left, Cory goes back to the top margin, and HasMorePages = True
            ' makes PrintDocument raise PrintPage again, which resumes at ItemsImpresos.
            fuente = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20

            ev.HasMorePages = True
        End If

    End Sub
End Class
