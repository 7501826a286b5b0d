Imports System.Data.SqlClient
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Data.Odbc
Imports System.Text
Imports Hotel.ModMain
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Net.Mail


Imports System.Security.Cryptography
Imports Hotel.Facturacion
Imports Hotel.frmFacturacion_New

Partial Public Class Facturacion
    ''' <summary>
    ''' PrintPage handler for the service-order ticket. It is called once per page and draws
    ''' header, client, contact, reference, features, then as many item rows as fit.
    ''' </summary>
    Private Sub OrdendeServicio_PrintTicket(sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        'EN ESTE MODULO SOLO VAMOS A CONFIGURAR LAS FUENTES Y ESTILOS QPUEDEM TENER LOS DATOS que vamos a imprimir
        'Establecemos la fuente que vamos a utiluzar en este ticket
        Dim FuenteNormal As String
        FuenteNormal = "Arial"
        'Fuente para los títulos
        Dim FuenteBold As New System.Drawing.Font(FuenteNormal, 8, FontStyle.Bold)
        'Formato para el contenido justificado a la derecha
        Dim drawFormat1 As New System.Drawing.StringFormat
        'Formato para el contenido centrado
        Dim drawFormat2 As New StringFormat(StringFormatFlags.NoClip)
        'Formato par el contenido justificado izquierda
        Dim drawFormat3 As New StringFormat(StringFormatFlags.NoClip)
        'Establecemos la alineación
        drawFormat2.Alignment = StringAlignment.Center
        drawFormat3.Alignment = StringAlignment.Near
        'Justificado a la derecha
        drawFormat1.Alignment = StringAlignment.Far

        'PARA EL ANCHO USAMos:TANTO EN TOTALS COMO EN DETALLES  OBSERVAR BIEN LOS IMPORTES EN CADA lINEA
        'SI SOLO TENMEOS UN IMPORTE AL FINAL, por eso usamos dos lineas, una en cada columna, los que tenemos dos importes usan tres columnas
        'En primer lugar, y de forma muuy importante vamos a sumaR al eje Y, el numero de lineas que vamos a saltar para comenzar a leer los productos
        'Si no lo hacemos, pisaremos la cabecera, es el eje y que comienza detrás de nuetra cabecera, con un valor  de 150, multiplicamos 20 x 7,
        Cory = Plt_Opciones(17) * 20 'glego añadir máximo 10 x 20 con 10 +: QDA POR CONFIGURAR ESTADAR

        'Establezco el puntoX donde se inicia a escribir el contenido izquierdo
        CorX = 0

        'Establezco el puntoX final, el ancho maximo
        Dim mayorAncho As Integer = 280
        Dim mayorAnchoText As Integer = 40
        ' Type 0 is the wide ticket (280 wide, 40 characters) and type 1 the mini (190 wide,
        ' 30 characters). Any other value keeps the wide defaults.
        If tipoTicket = 0 Then
            mayorAncho = 280
            mayorAnchoText = 40
        ElseIf tipoTicket = 1 Then
            mayorAncho = 190
            mayorAnchoText = 30
        End If
        'ESTO FUNCIONO PARA IMPRIMIR 40 CARACTERES 
        'TITULO:NUMERO DE SERIE PARA ESTA FACTURA
        '        debe corresponder al rango
        Cory = TituloFacturaTicket_Best(ev, Cory, CorX, mayorAnchoText, mayorAncho, 1)
        '=============
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        FuenteBold = New System.Drawing.Font(FuenteNormal, 9, FontStyle.Bold)
        ' With right alignment the x position is the right edge, so the text ends at
        ' mayorAncho. Left cuts the text to mayorAnchoText characters.
        ev.Graphics.DrawString(Strings.Left("Orden de Servicio # " + PedNum1, mayorAnchoText), FuenteBold, Brushes.Black, mayorAncho, Cory, drawFormat1)
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
        '=============
        FuenteBold = New System.Drawing.Font(FuenteNormal, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " + FechaEmite1.ToString, mayorAnchoText), FuenteBold, Brushes.Black, mayorAncho, Cory, drawFormat1)
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
        '=============
        If Transportes1.ToString.Length > 0 Then
            ev.Graphics.DrawString(Transportes1.ToString, FuenteBold, Brushes.Black, CorX, Cory)
            'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
            'LO IMPORTANTE ES ACTUALCIOR LA CoY
            Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
            '=============
        End If

        FuenteBold = New System.Drawing.Font(FuenteNormal, 7, FontStyle.Bold)
        ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString, mayorAnchoText), FuenteBold, Brushes.Black, 0, Cory)
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
        '=============

        FuenteBold = New System.Drawing.Font(FuenteNormal, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left(clinti1.ToString().ToUpper, mayorAnchoText), FuenteBold, Brushes.Black, 0, Cory)
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
        '=============
        ev.Graphics.DrawString(Strings.Left(IDpais.ToString + " " + cii1.ToString.ToUpper, mayorAnchoText), FuenteBold, Brushes.Black, 0, Cory)
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
        '=============
        If diri1.ToString <> Nothing Then
            FuenteBold = New System.Drawing.Font(FuenteNormal, 7, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left("Dirección: " + diri1.ToString, mayorAnchoText), FuenteBold, Brushes.Black, 0, Cory)
            'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
            'LO IMPORTANTE ES ACTUALCIOR LA CoY
            Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
            '=============
            If Len(diri1.ToString) > mayorAnchoText - 11 Then
                ev.Graphics.DrawString(Mid(diri1.ToString, mayorAnchoText - 10, mayorAnchoText), FuenteBold, Brushes.Black, 0, Cory)
                'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
                'LO IMPORTANTE ES ACTUALCIOR LA CoY
                Cory += FuenteBold.GetHeight(ev.Graphics)
                '=============
            End If
        End If

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", FuenteBold, Brushes.Black, 0, Cory)
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        Cory += (FuenteBold.GetHeight(ev.Graphics))
        '=============

        FuenteBold = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(tili1.ToString, FuenteBold, Brushes.Black, 0, Cory)
        'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
        'LO IMPORTANTE ES ACTUALCIOR LA CoY
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)
        '=============
        If Vendedor1.ToString.Length > 0 Then
            ev.Graphics.DrawString(Vendedor1.ToString, FuenteBold, Brushes.Black, 0, Cory)
            'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
            'LO IMPORTANTE ES ACTUALCIOR LA CoY
            Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)
            '=============
        End If

        '========SEPARADOR
        ev.Graphics.DrawLine(Pens.Black, 0, Cory, mayorAncho, Cory)
        '===============
        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        If cajasbulticos1.ToString.Length > 0 Then
            ev.Graphics.DrawString("Persona de Contacto", FuenteBold, Brushes.Black, CorX, Cory)
            'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
            'LO IMPORTANTE ES ACTUALCIOR LA CoY
            Cory += (FuenteBold.GetHeight(ev.Graphics))
            '=============

            FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(cajasbulticos1.ToString.ToString, FuenteBold, Brushes.Black, CorX, Cory)
            'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
            'LO IMPORTANTE ES ACTUALCIOR LA CoY
            Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)
            '=============
        End If
        If mensajeNuevo1.ToString.Length > 0 Then
            FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("Referencia", FuenteBold, Brushes.Black, CorX, Cory)
            'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
            'LO IMPORTANTE ES ACTUALCIOR LA CoY
            Cory += (FuenteBold.GetHeight(ev.Graphics))
            '=============
            FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(mensajeNuevo1.ToString, FuenteBold, Brushes.Black, 0, Cory)
            'REPETIMOS ESTRUCTURA PARA CADA ZONA QUE QUERAMOS IMPRIMIR
            'LO IMPORTANTE ES ACTUALCIOR LA CoY
            Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)
            '=============
        End If

        Dim rect As New Drawing.Rectangle(0, Cory, mayorAncho, Val(FuenteBold.GetHeight(ev.Graphics)) * 2)

        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' The box is one line high, but the text rectangle is two lines high. Centre alignment
        ' is horizontal only, so the title sits at the top of the box.
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, mayorAncho, FuenteBold.GetHeight(ev.Graphics) + 2)
        rect = New Drawing.Rectangle(CorX, Cory, mayorAncho, Val(FuenteBold.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString("Caracteristicas del " + FechaVence1.ToString(), FuenteBold,
                               Brushes.Black, rect, drawFormat2)

        Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
        '=======================DATOS DEL DETALLE
        Dim det_pago11 As String() = Split(det_pago1.ToString + Replace(Space(10), " ", "|~|"), "|~|")
        Dim det_pago12 As String() = Split(NdetallesExtras.ToString + Replace(Space(10), " ", "|~|"), "|~|")
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' Eight features are always read, indexes 0 to 7. Each has a bold title from det_pago1
        ' over a regular line from NdetallesExtras, both split on "|~|".
        ev.Graphics.DrawString(det_pago11(0), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(0), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)

        '==============
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(det_pago11(1), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(1), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)
        '==========================
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(det_pago11(2), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(2), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)
        '=====================
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(det_pago11(3), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(3), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)

        '==========================

        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(det_pago11(4), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(4), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)

        '========================
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(det_pago11(5), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(5), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)

        '========================
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(det_pago11(6), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(6), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)
        '=========================
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(det_pago11(7), FuenteBold, Brushes.Black, CorX, Cory)

        Cory += FuenteBold.GetHeight(ev.Graphics)

        FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(det_pago12(7), FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 3)

        '======================================
        FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)


        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, mayorAncho, FuenteBold.GetHeight(ev.Graphics) + 2)
        Cory += (2)
        ev.Graphics.DrawString("Descripciones, Comentarios y Costos", FuenteBold, Brushes.Black, CorX, Cory)
        Cory += (FuenteBold.GetHeight(ev.Graphics) + 7)
        'Recorremos el grid
        Do
            FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            rect = New Drawing.Rectangle(CorX, Cory, mayorAncho, FuenteBold.GetHeight(ev.Graphics))

            ev.Graphics.DrawString(objtt(0, ItemsImpresos).Value, FuenteBold, Brushes.Black, rect, drawFormat2)
            '===================================
            If CDbl(objtt(2, ItemsImpresos).Value) > 0 Then
                Cory += (FuenteBold.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(My_Formati(objtt(2, ItemsImpresos).Value, decTot, 1) + " " & objtt(1, ItemsImpresos).Value, FuenteBold, Brushes.Black, 0, Cory)
            End If
            '====================================

            ItemsImpresos += 1

            Cory += (FuenteBold.GetHeight(ev.Graphics) + 4)

        Loop Until Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal

        'opcional si queremos poner algo mas abajo, como el total de importe, en un dis prviado de hotel por ej
        If ItemsImpresos > maximoTotal Then
            Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
            CorX = 0
            FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("Total Descripciones " & ItemsImpresos, FuenteBold, Brushes.Black, CorX, Cory)
            Cory += (FuenteBold.GetHeight(ev.Graphics) + 1)

            FuenteBold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)

            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, mayorAncho, Cory)
            ' Half a line of space under the separator before the total label.
            Cory += (FuenteBold.GetHeight(ev.Graphics) / 2)

            ev.Graphics.DrawString("TOTAL MONTO ESTIMADO ", FuenteBold, Brushes.Black, CorX, Cory)

            FuenteBold = New System.Drawing.Font("Arial", 12, FontStyle.Bold)

            Cory += (FuenteBold.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawString(MonedaSe.ToString + " " + My_Formati(montoApagar1, decTot, 1), FuenteBold, Brushes.Black, CorX, Cory)

            Cory += (FuenteBold.GetHeight(ev.Graphics) + 5)
            CorX = 0
            FuenteBold = New System.Drawing.Font("Arial", 8, FontStyle.Regular)

            rect = New Drawing.Rectangle(CorX, Cory, mayorAncho, Val(FuenteBold.GetHeight(ev.Graphics)) * 2)
            ' The disclaimer is centred in a rectangle two lines tall at 8 points.
            ev.Graphics.DrawString("El total Estimado esta sujeto a cambios por los detalles de servicio, por lo que no representa un precio definitivo sino solo una estimación aproximada del servicio a realizar.", FuenteBold,
                                   Brushes.Black, rect, drawFormat2)


            If Plt_Opciones(16) = 1 Then 'codigo de barra
                ' Any error while building or drawing the barcode is dropped, and the rest of
                ' the ticket is still printed.
                Try
                    Cory += (FuenteBold.GetHeight(ev.Graphics))

                    Dim Iwith As Short = 100
                    Dim Iheight As Short = 50

                    ' Centres the 100 by 50 barcode. For example, a width of 280 gives 140 -
                    ' 50 = 90; the mini width of 190 gives 45.
                    Dim positionfoX As Integer = (mayorAncho / 2) - (Iwith / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + positionfoX, Cory, Iwith, Iheight)
                    Cory += Iheight
                Catch ex As Exception
                End Try
            End If

            Cory += (FuenteBold.GetHeight(ev.Graphics) + 2)
            'Flush all data
            ItemsImpresos = 0
            CorX = 0
            Cory = 20
            ' Setting HasMorePages to zero (False) ends the job, so PrintPage is not raised
            ' again.
            ev.HasMorePages = 0
        Else
            ev.Graphics.DrawString("Continua en la siguiente página ", New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)

            ' ItemsImpresos is deliberately kept, so the next call continues the item list.
            ' The whole header and the eight features are drawn again on every page before the
            ' remaining items.
            ItemsActuales = 0
            Cory = 20
            page1 += 1
            ' Setting HasMorePages to 1 (True) makes PrintDocument raise this handler again
            ' for another page.
            ev.HasMorePages = 1 'Enviamos a imprimir la siguiente página
        End If
    End Sub

    ''' <summary>
    ''' Prints a receipt in the format named by TipodePrintin. A number of zero means the next
    ''' receipt number is drawn here.
    ''' </summary>
    Public Function RecibosAll(TipodePrintin As String, NroRecibo As Integer, alldata As Object) As Boolean
        'WE WILL CHECK THE PRINT RECEIBO
        'EVERy ONE OF THEM, we have to send the number of the Number of RECEIB
        'We don't open the dilog box because we have to kmonew if the number is cancelled or not
        'alwasys we call for the receib with 155, if the user want to change the numnbers then we will send toe number of the receib and Alexnro=false
        NreciboX = NroRecibo

        ' Kept at class level so the page handlers can read the receipt data.
        TemporalObject = alldata

        RecibosAll = False
        Try
            Dim Recibo As New PrintDocument
            Dim PrintPreviewDialog1 As New PrintPreviewDialog
            Dim page_settings As New PageSettings
            Dim PrintDialog111 As New PrintDialog

            PrintDialog111.UseEXDialog = True
            Recibo.DefaultPageSettings = page_settings
            PrintDialog111.Document = Recibo
            Dim result As DialogResult = PrintDialog111.ShowDialog()
            If result = DialogResult.OK Then
                'Call the incremelte only if the user check the prints and if tha diloag is ok
                'Why because the user can canceled alwasy
                If NroRecibo = 0 Then
                    NreciboX = AumentarNumbers("g")
                End If
                ' The names must match exactly. Any other name prints the letter format, and
                ' tipoTicket keeps whatever value it had before.
                If TipodePrintin = "Ticket" Then
                    tipoTicket = 0
                    AddHandler Recibo.PrintPage, New PrintPageEventHandler(AddressOf RecibosTicketBest)
                ElseIf TipodePrintin = "Ticket Mini" Then
                    tipoTicket = 1
                    AddHandler Recibo.PrintPage, New PrintPageEventHandler(AddressOf RecibosTicketBest)
                ElseIf TipodePrintin = "Ticket SF 40" Then
                    tipoTicket = 0
                    AddHandler Recibo.PrintPage, New PrintPageEventHandler(AddressOf RecibosTicketSF)
                ElseIf TipodePrintin = "Ticket SF 30" Then
                    tipoTicket = 1
                    AddHandler Recibo.PrintPage, New PrintPageEventHandler(AddressOf RecibosTicketSF)
                Else
                    AddHandler Recibo.PrintPage, New PrintPageEventHandler(AddressOf RecibosHojaCarta)
                End If

                ' StandardPrintController prints without the progress dialog that
                ' PrintDocument shows by default.
                Recibo.PrintController = New StandardPrintController
                ' Print raises the page handlers on this thread, so their exceptions reach the
                ' Catch below.
                Recibo.Print()
                RecibosAll = True
            End If
        Catch ex As Exception

            ' A number drawn by this call is given back on failure, so the sequence does not
            ' skip it. A number passed in by the caller is left alone.
            If NroRecibo = 0 Then
                DisminuirNumbers("g")
            End If
            MsgBox("No se puede imprimir, Error: " + ex.ToString, +MsgBoxStyle.Critical, "Error de impresora")
            Return False
        End Try
    End Function
End Class
