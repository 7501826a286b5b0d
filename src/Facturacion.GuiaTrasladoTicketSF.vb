' Prints a transfer guide ticket from a PrintPage event. It draws an optional company header, then
' the guide data and client data. It then draws one block per item row of the grid objtt, and
' finally a footer with an optional Code 128 barcode. The vertical pen position lives in the
' shared field Cory and grows by a fixed 15-pixel step per line. The counters ItemsImpresos and
' ItemsActuales, CorX and Cory are reset only after the footer is drawn, so the next job starts
' from item 0 at the top. Flags in Plt_Opciones switch sections on and supply margins and offsets.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Drawing.Text

Imports System.Text
Imports Hotel.ModMain

Partial Public Class Facturacion
#Disable Warning IDE1006 ' Estilos de nombres
    Inherits System.Windows.Forms.Form
#Enable Warning IDE1006 ' Estilos de nombres


    ''' <summary>
    ''' Almost every line is drawn at x = 0. Text is cut with Left to ancho characters rather than
    ''' measured in pixels, so a longer company name or address simply loses its tail.
    ''' </summary>
    Private Sub GuiatrasladoTicket_SF(sender As Object, ev As PrintPageEventArgs)
        Dim nc0 As String = "Arial"
        Dim prnFont As New Font(nc0, 8, FontStyle.Bold)
        Dim espacio As Integer = 15
        ' ancho is a character count, not a width in pixels: 40 when tipoTicket is 0, otherwise
        ' 30. It drives truncation, wrapping and the length of the dashed separators.
        Dim ancho As Short = 40
        If (tipoTicket = 0) Then
            ancho = 40 '40
        Else
            ancho = 30
        End If
        ' The top margin is given in 20-pixel lines. For example, Plt_Opciones(17) = 3 starts the
        ' ticket at Cory = 60.
        Cory = Plt_Opciones(17) * 20
        If (Plt_Opciones(3) = 1) Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, ancho), prnFont, Brushes.Blue, 0, Cory)
            Cory += espacio
            ' Each font change disposes the previous Font before creating the next, so only one
            ' font object is held at a time; the last one is disposed at the end of the method.
            prnFont.Dispose() : prnFont = New Font("Arial", 7, FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left((IDpais.ToString & ": " & RifEmpresa.ToString), ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio ' RIF DE LA EMPRESA
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio ' DIRECCION DE LA EMPRESA
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio ' TELEFONO DE LA EMPRESA
        End If

        ' IMPRIMO EL ENCABEZADO DE LA FACTURA 
        prnFont.Dispose() : prnFont = New Font(nc0, 10, FontStyle.Bold)
        If (Plt_Opciones(8) = 1) Then
            ev.Graphics.DrawString("Guía de Traslado # " & NGuiaDespacho, prnFont, Brushes.Black, 0, Cory)
            Cory += espacio
        End If
        prnFont.Dispose() : prnFont = New Font(nc0, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, prnFont, Brushes.Black, 0, Cory) : Cory += espacio
        ev.Graphics.DrawString("Traslado, No Representa venta", prnFont, Brushes.Black, 0, Cory) : Cory += espacio
        ev.Graphics.DrawString("Motivo: ", prnFont, Brushes.Black, 0, Cory) : Cory += espacio
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio
        ev.Graphics.DrawString(ClienteSTR.ToString, prnFont, Brushes.Black, 0, Cory) : Cory += espacio  ' CODIGO DEL CLIENTE
        prnFont.Dispose() : prnFont = New Font(nc0, 8, FontStyle.Bold)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(clinti1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio   'NOMBRE DEL CLIENTE
        prnFont.Dispose() : prnFont = New Font(nc0, 8, FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & ": " & cii1.ToString, prnFont, Brushes.Black, 0, Cory) : Cory += espacio  ' CEDULA DEL CLIENTE
        ' In Visual Basic a string compared with Nothing is treated as an empty string, so these
        ' optional lines are skipped when the value's text is empty.
        If (tili1.ToString <> Nothing) Then
            ev.Graphics.DrawString("Telefono: " & tili1.ToString, prnFont, Brushes.Black, 0, Cory) : Cory += espacio       ' telefono del clientes
        End If
        If (Vendedor1.ToString <> Nothing) Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Atención: " & Vendedor1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio   ' nombre del vendedor
        End If
        If (diri1.ToString <> Nothing) Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(diri1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio  ' direccion del cliente
            ' An address longer than ancho gets one continuation line of up to 40 more characters.
            ' With ancho = 30 and a 75-character address, characters 1–30 and 31–70 print and the
            ' rest is dropped.
            If (Len(diri1.ToString) > ancho) Then
                ev.Graphics.DrawString(Mid(diri1.ToString, ancho + 1, 40), prnFont, Brushes.Black, 0, Cory) : Cory += espacio  ' CONTINUACION DE LA DIRECCION DEL CLIENTE
            End If
        End If

        If (Plt_Opciones(7) = 1) Then
            If (Transportes1.ToString <> Nothing) Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Transporte: " & Transportes1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio    ' cuando la compañia asume Transporte
            End If
        End If

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Origen: " & det_pago1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Destino: " & FechaVence1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Cantidad de Items: " & prdes1, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Peso Aprox: " & cajasbulticos1.ToString, ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio    ' cajas y bultos

        ev.Graphics.DrawString(StrDup(ancho, "-"), prnFont, Brushes.Black, 0, Cory) : Cory += espacio

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DETALLE DE PRODUCTOS", ancho), prnFont, Brushes.Black, 0, Cory) : Cory += espacio
        ev.Graphics.DrawString(StrDup(ancho, "-"), prnFont, Brushes.Black, 0, Cory) : Cory += espacio

        ' Rows are printed from ItemsImpresos through maximoTotal inclusive, so maximoTotal acts
        ' as the last row index. Each item uses two lines, or three when its description exceeds
        ' ancho.
        While ItemsImpresos <= maximoTotal

            Dim cantstr2 As String = "Cantidad " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value
            ev.Graphics.DrawString(cantstr2, prnFont, Brushes.Black, 0, Cory) : Cory += espacio 'CANTIDAD
            Dim SysStr1 As String = objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(1, ItemsImpresos).Value
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(SysStr1, ancho), prnFont, Brushes.Black, 0, Cory)   'Detalle del producto con el numero o cantidad conjunto
            ' Wrapping shows at most one extra chunk. With ancho = 40 and a 95-character string,
            ' line two shows characters 41–80.
            If (SysStr1.Length > ancho) Then
                Cory += espacio
                ev.Graphics.DrawString(Mid(SysStr1, ancho + 1, ancho), prnFont, Brushes.Black, 0, Cory)  'Detalle del producto con el numero o cantidad conjunto
            End If
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += espacio
        End While
        ' After the loop ItemsImpresos is one past maximoTotal, provided it started at or below
        ' it, so the footer always follows the item list on the same page.
        If (ItemsImpresos >= maximoTotal) Then ''AHORA IMPRIMO EL PIE DE LA GUIA
            prnFont.Dispose() : prnFont = New Font(nc0, 8, FontStyle.Regular)
            If (Plt_Opciones(4) = 1) Then
                ' ItemsImpresos here equals the number of rows printed when counting started at 0.
                ' It is drawn at the x offset held in Plt_Opciones(24).
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, prnFont, Brushes.Black, Plt_Opciones(24), Cory)
                Cory += espacio
            End If
            ev.Graphics.DrawString(StrDup(ancho, "-"), prnFont, Brushes.Black, 0, Cory) : Cory += espacio
            ' These two checks only reserve blank space; neither message is drawn here. VB's And
            ' evaluates both sides.
            If (Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing) Then
                Cory += espacio
            End If
            If (MensajeEnFacturayNotas.ToString <> Nothing) Then
                Cory += espacio
            End If
            If (Plt_Opciones(16) = 1) Then

                ' If the barcode for PedNum1 cannot be built or drawn, the exception is swallowed.
                ' The ticket then finishes without it, keeping the extra espacio but not the
                ' 50-pixel height.
                Try
                    Cory += espacio
                    Dim width As Short = 100
                    Dim height As Short = 50
                    Dim x1 As Integer = 20
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False),
                                          CorX + x1, Cory, width, height)
                    Cory += height
                Catch ButtonEx As Exception

                End Try
            End If
            Cory += espacio
            ' Val reads option 21 as a number of 20-pixel feed lines added below the footer.
            Cory = Cory + Val(Plt_Opciones(21)) * 20 '' SALTO DE LINEAS
            ev.Graphics.DrawString("-", prnFont, Brushes.Black, 0, Cory)     'GUIA DE TRASLADO
            ' Clearing the shared counters and coordinates here is what lets a later print of this
            ' guide start again at row 0 and the top margin.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ' Setting HasMorePages to False ends the print job after this page.
            ev.HasMorePages = False
        End If
        prnFont.Dispose()
    End Sub
End Class
