' Draws three kinds of printout straight onto a print page's Graphics: a delivery dispatch slip, a
' tip receipt, and company header blocks for invoices and tickets. Text is placed one line at a
' time, and each line moves a vertical cursor down by a fixed step. Delivery_PRT and Propina_PRT
' are PrintPage handlers that read class-level state, and that state must be filled before
' printing starts; PropinaPrint fills it for the tip receipt and then prints. Both handlers reset
' the shared counters and the cursor when they finish, so the next job starts at the top. The
' three Titulo functions draw a header at a given y position and return the y where the caller
' should continue.
Imports System
Imports System.Text
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class Facturacion
    ''' <summary>
    ''' PrintPage handler for the delivery slip. It splits mensajeNuevo1 on "|" and uses field 0 as
    ''' the receiver, 6 as the phone, 2 as the address text and 3 as the dispatcher, so the message
    ''' needs at least seven fields. It then lists the objtt grid rows from ItemsImpresos through
    ''' maximoTotal.
    ''' </summary>
    Private Sub Delivery_PRT(sender As Object, ev As PrintPageEventArgs)
        Dim sf As New StringFormat(StringFormatFlags.NoClip)
        Dim fuente_nombre As String = "Arial"
        Dim fuente As New Font(fuente_nombre, 8, FontStyle.Regular)
        ' Width in characters used for truncation and for the dash rules. tipoTicket 0 gives 40
        ' and 1 gives 30; any other value keeps 40.
        Dim ancho_linea As Short = 40
        ' Pixels that Cory moves down for each printed line.
        Dim tam_espacio As Integer = 15
        If tipoTicket = 0 Then
            ancho_linea = 40
        ElseIf tipoTicket = 1 Then
            ancho_linea = 30
        End If
        ' Strings.Left cuts text at the line width, so over-long text is truncated rather than
        ' wrapped.
        ev.Graphics.DrawString(Strings.Left(fantasia.ToString, ancho_linea), fuente, Brushes.Blue, 0, Cory)
        Cory += tam_espacio
        Dim Ramita As String() = Split(mensajeNuevo1.ToString, "|")
        'INICIO DEL ENCABEZADO
        ev.Graphics.DrawString(Strings.Left("[:: DELIVERY - DESPACHO A DOMICILIO ::]", ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(StrDup(ancho_linea, "-"), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left(" Fecha: " & FechaEmite1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("  Hora: " & PrepararFormatoTimeFree(Main.LblHora.Text), ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ' The "Recibe: " prefix takes 8 of the ancho_linea characters, so only the first
        ' ancho_linea - 8 characters of the name fit on this line.
        ev.Graphics.DrawString(Strings.Left("Recibe: " & Ramita(0), ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("Telef: " & Ramita(6), ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ' For long names, a second line prints Mid from position ancho_linea - 8, and it appears
        ' below the phone line. For example, at width 40 any name longer than 32 characters gets a
        ' continuation line that starts at character 32.
        If Ramita(0).Length > ancho_linea - 8 Then
            ev.Graphics.DrawString(Mid(Ramita(0), ancho_linea - 8, ancho_linea), fuente, Brushes.Black, 0, Cory)
            Cory += tam_espacio
        End If
        ' Adds one blank line of spacing before the address heading.
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("Despachar en: ", ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        'FIN DEL ENCABEZADO
        Dim largo_mensaje As Integer = Len(Ramita(2))
        Dim inicio As Integer = 1
        Dim ojo As String
        Do While inicio <= largo_mensaje
            ojo = Mid(Ramita(2), inicio, ancho_linea - 1)
            ev.Graphics.DrawString(ojo, fuente, Brushes.Black, 0, Cory)
            Cory += tam_espacio
            inicio += ancho_linea - 1
            If inicio > largo_mensaje Then Exit Do
        Loop
        'FIN DEL MENSAJE INICIAL
        ev.Graphics.DrawString(StrDup(ancho_linea, "-"), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("[- Productos Despachados en Pedido -]", ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio

        'inicio contenido
        Do While ItemsImpresos <= maximoTotal
            ' Columns 0 and 2 are joined with "-", padded with spaces, and then cut to the line
            ' width.
            ev.Graphics.DrawString(Strings.Left(objtt.Item(0, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value & Space(ancho_linea - 14), ancho_linea), fuente, Brushes.Black, 0, Cory)
            Cory += tam_espacio
            ' Columns 12, 13 and 14 hold optional "|"-separated notes. When a note is present, its
            ' second field prints after "*** " and is cut to 40 characters whatever the ticket
            ' width.
            If objtt.Item(12, ItemsImpresos).Value <> "" Then
                Dim Ramita12() As String = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(Ramita12(1), 40), fuente, Brushes.Black, 0, Cory)
                Cory += tam_espacio
            End If

            If objtt.Item(13, ItemsImpresos).Value <> "" Then
                Dim Ramita13() As String = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(Ramita13(1), 40), fuente, Brushes.Black, 0, Cory)
                Cory += tam_espacio
            End If

            If objtt.Item(14, ItemsImpresos).Value <> "" Then
                Dim Ramita13() As String = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(Ramita13(1), 40), fuente, Brushes.Black, 0, Cory)
                Cory += tam_espacio
            End If
            ItemsImpresos += 1
        Loop

        ' When the loop exits, ItemsImpresos is maximoTotal + 1, so this footer block runs.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(StrDup(ancho_linea, "-"), fuente, Brushes.Black, 0, Cory)
            Cory += tam_espacio
            ev.Graphics.DrawString(Strings.Left("Total Pedido " & Mone.ToString & " " & montoApagar1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
            Cory += tam_espacio
            ' The underscores leave a blank to fill in the dispatch cost. At width 40 this is 16
            ' underscores, and the whole line is then cut to 40.
            ev.Graphics.DrawString(Strings.Left("Costo del Despacho " & Mone.ToString & StrDup(ancho_linea - 24, "_"), ancho_linea), fuente, Brushes.Black, 0, Cory)
            Cory += tam_espacio
            ev.Graphics.DrawString(Strings.Left("Despachado por: " & Ramita(3).ToUpper, ancho_linea), fuente, Brushes.Black, 0, Cory)
            Cory += tam_espacio
            ' Leaves four blank line heights before a single dash at the bottom of the slip.
            Cory += 4 * tam_espacio
            ev.Graphics.DrawString("-", fuente, Brushes.Black, 0, Cory)

            ' Resets the shared counters so the next print job begins with the first row at the
            ' top. Cory goes back to tam_espacio (15).
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = tam_espacio
            ' The slip is always a single page.
            ev.HasMorePages = False
        End If
    End Sub
    ''' <summary>
    ''' Copies its arguments into class-level state that Propina_PRT reads, then prints. nmeson
    ''' becomes the receiver text, ndoc the document number, TotalpropinaA and TotalpropinaB the two
    ''' per-currency amounts, and TotalpropinaMain the total. Both the success path and the Catch
    ''' return True.
    ''' </summary>
    Public Function PropinaPrint(ByVal ImpresoraAsignada As String, ByVal nmeson As String, ByVal TotalpropinaA As Double, ByVal TotalpropinaB As Double, ByVal TotalpropinaMain As Double, ByVal fechaemite As String, ByVal ndoc As String) As Boolean

        ' This state must be set before RD.Print, because the handler reads it while printing.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20

        ' Setting Length to 0 empties the builder, so text from an earlier job does not stay in
        ' front of the new value.
        FechaEmite1.Length = 0
        FechaEmite1.Append(fechaemite)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(nmeson)

        cajasbulticos1.Length = 0
        cajasbulticos1.Append(ndoc)
        montoApagar1 = TotalpropinaMain
        prdes1 = TotalpropinaA
        prRec1 = TotalpropinaB

        Dim RD As New Printing.PrintDocument
        Try
            AddHandler RD.PrintPage, AddressOf Propina_PRT

            Dim getImpresor1 As String = ImpresoraAsignada
            ' The printer name is set only when ValPrinter accepts it; otherwise the document
            ' keeps its default printer settings.
            If ValPrinter(getImpresor1) Then
                RD.DefaultPageSettings.PrinterSettings.PrinterName = getImpresor1
            End If
            ' StandardPrintController prints without the status dialog of the default WinForms
            ' controller.
            RD.PrintController = New System.Drawing.Printing.StandardPrintController
            RD.Print()
            Return True
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' PrintPage handler for the one-page tip receipt. All of its values come from the state that
    ''' PropinaPrint sets.
    ''' </summary>
    Private Sub Propina_PRT(sender As Object, ev As PrintPageEventArgs)
        Dim sf As New StringFormat(StringFormatFlags.NoClip)
        Dim fuente_nombre As String = "Arial"
        Dim fuente As New Font(fuente_nombre, 8, FontStyle.Regular)

        Dim ancho_linea As Short = 40
        Dim tam_espacio As Integer = 15
        If tipoTicket = 0 Then
            ancho_linea = 40
        ElseIf tipoTicket = 1 Then
            ancho_linea = 30
        End If

        'INICIO DEL ENCABEZADO
        ev.Graphics.DrawString(Strings.Left("[:: RECIBI UNA PROPINA ::]", ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(StrDup(ancho_linea, "-"), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left(" Fecha: " & FechaEmite1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("  Hora: " & PrepararFormatoTimeFree(Main.LblHora.Text), ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("Recibe: " & mensajeNuevo1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        'FIN DEL ENCABEZADO

        ev.Graphics.DrawString(Strings.Left("- Propina en " & Mone.ToString & " " & prdes1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("- Propina en " & Monex1.ToString & " " & prRec1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("Total Propinas " & Mone.ToString & " " & montoApagar1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Strings.Left("Por documento # " & cajasbulticos1.ToString, ancho_linea), fuente, Brushes.Black, 0, Cory)
        Cory += tam_espacio

        Cory += 4 * tam_espacio
        ev.Graphics.DrawString("-", fuente, Brushes.Black, 0, Cory)

        ' Same reset as at the end of Delivery_PRT, so the shared cursor and counters start fresh
        ' for the next job.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = tam_espacio
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Draws the full-page invoice header and returns the y position below it. The logo is drawn
    ''' only when logo.png exists under RutaMain + EmpFolder + "Servicios\" and siIMprimeLogo is 1.
    ''' IubicaLogoX chooses where the logo goes. The text block is drawn only when SinoEncabezado is
    ''' 1.
    ''' </summary>
    Friend Function TituloFactura(ev As System.Drawing.Printing.PrintPageEventArgs, SinoEncabezado As Short, Corey As Integer, Corex As Integer, IubicaLogoX As Short, NsizeLogoH As Integer, NsizeLogoW As Integer, siIMprimeLogo As Byte) As Integer

        Dim FuenteTITULO As New Font("Arial", 12, FontStyle.Bold)
        Dim FuenteLETRA_TITULO As New Font("Arial", 8, FontStyle.Bold)
        Dim sf2 As New StringFormat()
        Dim sf As New StringFormat(StringFormatFlags.NoClip)
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        sf.Alignment = StringAlignment.Center
        sf1.Alignment = StringAlignment.Near
        sf2.Alignment = StringAlignment.Far
        ' extra shifts the text right of the logo, extraw shortens the rule line, and QuieroExtraW
        ' pushes the text below the logo. All stay 0 when no logo is drawn.
        Dim extra As Integer = 0
        Dim extraw As Integer = 0
        Dim QuieroExtraH As Integer = 0
        Dim QuieroExtraW As Integer = 0

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Servicios\logo.png") And siIMprimeLogo = 1 Then
            Dim CoreyNada As Integer = Corex
            ' NsizeLogoH is the drawn logo width and NsizeLogoW the drawn height. In mode 1 the
            ' logo sits at Corex and the text starts NsizeLogoH + 1 pixels to its right, on the
            ' same rows.
            If IubicaLogoX = 1 Then
                extra = CInt(NsizeLogoH + 1)
                CoreyNada = Corex
                QuieroExtraW = 0
            ElseIf IubicaLogoX = 2 Then
                extra = 0
                CoreyNada = Corex
                QuieroExtraW = NsizeLogoW
            ElseIf IubicaLogoX = 3 Then
                extra = 0
                ' In mode 3 the logo is centred. For example, a MarginBounds width of 700 and a
                ' logo width of 100 give x = 760 / 2 - 50 = 330.
                CoreyNada = CInt(((ev.MarginBounds.Width + 60) / 2) - (NsizeLogoH / 2))
                QuieroExtraW = NsizeLogoW
            ElseIf IubicaLogoX = 4 Then
                extra = 0
                ' In mode 4 the logo is right-aligned: x = Width + 160 - logo width. With 700 and
                ' 100 that gives 760, and the text goes below the logo.
                CoreyNada = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
                QuieroExtraW = NsizeLogoW
            Else
                extraw = NsizeLogoH
                QuieroExtraW = 0
                CoreyNada = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
            End If
            ' The logo is drawn at x CoreyNada and y Corey, with size NsizeLogoH by NsizeLogoW.
            ev.Graphics.DrawImage(System.Drawing.Image.FromFile(RutaMain.ToString + EmpFolder + "Servicios\logo.png"), CoreyNada, Corey, NsizeLogoH, NsizeLogoW)
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Corey = Corey + QuieroExtraW
        ' When SinoEncabezado is not 1, the function returns Corey, moved below the logo only in
        ' modes 2, 3 and 4.
        If SinoEncabezado = 1 Then
            ev.Graphics.DrawString(NombreEmpresa.ToString, FuenteTITULO, Brushes.DarkBlue, Corex + extra, Corey)
            Corey = Corey + 20
            ev.Graphics.DrawString(IDpais.ToString + " " + RifEmpresa.ToString, FuenteLETRA_TITULO, Brushes.Black, Corex + extra, Corey)
            Corey = Corey + 15
            ' The rule line ends at MarginBounds.Width + 160, minus extraw when the logo sits
            ' beside it.
            Dim indexZet = (ev.MarginBounds.Width + 160) - extraw
            ev.Graphics.DrawLine(Pens.Blue, Corex + extra, Corey, indexZet, Corey)
            Corey = Corey + 1
            FuenteLETRA_TITULO = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawString(DirEmpresa.ToString, FuenteLETRA_TITULO, Brushes.Black, Corex + extra, Corey)
            Corey = Corey + 10
            ev.Graphics.DrawString("Teléfonos: " + TelEmpresa.ToString, FuenteLETRA_TITULO, Brushes.Black, Corex + extra, Corey)
            Corey = Corey + 10
            ' Only messages longer than one character are printed.
            If (MensajeInAlldocsFiscales.ToString.Length > 1) Then
                ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, FuenteLETRA_TITULO, Brushes.Black, Corex + extra, Corey)
                Corey = Corey + 10
            End If
            Corey = Corey + (10)
        End If

        Return Corey
    End Function
    ''' <summary>
    ''' Draws a narrow ticket header at x 0, with isizes characters per line and tam_espaciado
    ''' pixels between lines, and returns the next y. The name and the address wrap onto at most two
    ''' lines.
    ''' </summary>
    Friend Function TituloFacturaTicket(ev As System.Drawing.Printing.PrintPageEventArgs, corey As Integer, corex As Integer, isizes As Integer, tam_espaciado As Integer) As Integer

        Dim fuente_nombre As String = "Arial"
        Dim fuente As New Font(fuente_nombre, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left(NombreEmpresa.ToString, isizes), fuente, Brushes.Black, 0, corey)
        If NombreEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ' Only characters isizes + 1 through 2 * isizes go on the second line. With isizes 30,
            ' a 70-character name shows characters 1-60.
            ev.Graphics.DrawString(Mid(NombreEmpresa.ToString, isizes + 1, isizes), fuente, Brushes.Black, 0, corey)
        End If

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(Strings.Left(IDpais.ToString + ": " + RifEmpresa.ToString, isizes), fuente, Brushes.Black, 0, corey)
        corey = corey + tam_espaciado
        ev.Graphics.DrawString(Strings.Left(DirEmpresa.ToString, isizes), fuente, Brushes.Black, 0, corey)
        If DirEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(Mid(DirEmpresa.ToString, isizes + 1, isizes), fuente, Brushes.Black, 0, corey)
        End If
        corey = corey + tam_espaciado


        ev.Graphics.DrawString(Strings.Left(TelEmpresa.ToString, isizes), fuente, Brushes.Black, 0, corey)
        corey = corey + tam_espaciado

        ' mensajeOtro is truncated to isizes characters, but the fiscal message below is drawn at
        ' full length.
        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(Strings.Left(mensajeOtro.ToString, isizes), fuente, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado
        End If

        If MensajeInAlldocsFiscales.Length > 1 Then
            ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, fuente, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado
        End If

        ' This message prints when it has any length, while the two above need more than one
        ' character.
        If MensajeINAlldocs.ToString.Length > 0 Then
            ev.Graphics.DrawString(Strings.Left(MensajeINAlldocs.ToString, isizes), fuente, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado
        End If

        ' Adds a fixed 10-pixel gap before the caller's content.
        corey = corey + 10


        Return corey

    End Function
    ''' <summary>
    ''' Draws a centred ticket header and returns the next y. Each block is placed in a rectangle
    ''' tam_ancho wide at corex, and its height comes from font heights measured on ev.Graphics, so
    ''' DrawString wraps text inside the box.
    ''' </summary>
    Friend Function TituloFacturaTicket_Best(ev As System.Drawing.Printing.PrintPageEventArgs, corey As Integer, corex As Integer, isizes As Integer, tam_ancho As Integer, siIMprimeLogo As Byte) As Integer


        Dim FuenteTITULO As New Font("Arial", 10, FontStyle.Bold)
        Dim FuenteLETRA_TITULO As New Font("Arial", 8, FontStyle.Bold)
        Dim sf2 As New StringFormat()
        Dim sf As New StringFormat(StringFormatFlags.NoClip)
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        sf.Alignment = StringAlignment.Center
        sf1.Alignment = StringAlignment.Near
        sf2.Alignment = StringAlignment.Far

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Servicios\logo.png") And siIMprimeLogo = 1 Then
            ' The logo is fixed at 130 by 130 and centred. With tam_ancho 280, x = 140 - 65 = 75.
            ' The cursor then moves down 140, which is the logo height plus a 10-pixel gap.
            Dim CoreyNada As Integer = CInt((tam_ancho / 2) - 65)
            ev.Graphics.DrawImage(System.Drawing.Image.FromFile(RutaMain.ToString + EmpFolder + "Servicios\logo.png"), CoreyNada, corey, 130, 130)
            corey = corey + 140
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim sca As Integer = CInt(FuenteTITULO.GetHeight(ev.Graphics))
        If NombreEmpresa.Length > isizes Then
            sca = CInt(FuenteTITULO.GetHeight(ev.Graphics) * 2)
        End If
        Dim rect As New Rectangle(corex, corey, tam_ancho, sca)
        ev.Graphics.DrawString(NombreEmpresa.ToString, FuenteTITULO, Brushes.Black, rect, sf)
        corey = corey + sca

        rect = New Rectangle(corex, corey, tam_ancho, CInt(FuenteTITULO.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(IDpais.ToString + " " + RifEmpresa.ToString, FuenteTITULO, Brushes.Black, rect, sf)
        corey = CInt(corey + (FuenteTITULO.GetHeight(ev.Graphics) + 2))
        Dim indexZet = tam_ancho
        ' The rule runs from corex to x = tam_ancho.
        ev.Graphics.DrawLine(Pens.Blue, corex, corey, indexZet, corey)
        corey = corey + 1
        FuenteLETRA_TITULO = New Font("Arial", 8, FontStyle.Regular)
        rect = New Rectangle(corex, corey, tam_ancho, CInt(FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(DirEmpresa.ToString, FuenteLETRA_TITULO, Brushes.Black, rect, sf)
        corey = CInt(corey + (FuenteLETRA_TITULO.GetHeight(ev.Graphics) + 2))
        rect = New Rectangle(corex, corey, tam_ancho, CInt(FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString("Teléfonos: " + TelEmpresa.ToString, FuenteLETRA_TITULO, Brushes.Black, rect, sf)
        corey = CInt(corey + FuenteLETRA_TITULO.GetHeight(ev.Graphics))

        If mensajeOtro.Length > 1 Then

            ' Estimates how many line heights the message needs. For example, with isizes 30 and
            ' 70 characters, the loop counts a part at qc 30, 60 and 70, which gives 3, and the +1
            ' makes 4 line heights.
            Dim qc As Integer
            Dim lar As Integer = Len(mensajeOtro.ToString)
            Dim parte As Integer = 0
            Dim cuantas As Integer = 0
            For qc = 0 To lar
                If cuantas = isizes Or qc = mensajeOtro.ToString.Length Then
                    parte += 1
                    cuantas = 0
                Else
                    cuantas += 1
                End If
            Next
            parte = parte + 1
            rect = New Rectangle(corex, corey, tam_ancho, CInt(parte * FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeOtro.ToString, FuenteLETRA_TITULO, Brushes.Black, rect, sf)
            corey = CInt(corey + (parte * FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
        End If

        ' Uses the same line-count estimate as for mensajeOtro to size the wrapping box for this
        ' message.
        If MensajeINAlldocs.Length > 1 Then

            Dim qc As Integer
            Dim lar As Integer = Len(MensajeINAlldocs.ToString)
            Dim parte As Integer = 0
            Dim cuantas As Integer = 0
            For qc = 0 To lar
                If cuantas = isizes Or qc = MensajeINAlldocs.ToString.Length Then
                    parte += 1
                    cuantas = 0
                Else
                    cuantas += 1
                End If
            Next
            parte = parte + 1
            rect = New Rectangle(corex, corey, tam_ancho, CInt(parte * FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(MensajeINAlldocs.ToString, FuenteLETRA_TITULO, Brushes.Black, rect, sf)
            corey = CInt(corey + (parte * FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
        End If

        ' Uses the same estimate again to size the box for the fiscal message.
        If MensajeInAlldocsFiscales.Length > 1 Then

            Dim qc As Integer
            Dim lar As Integer = Len(MensajeInAlldocsFiscales.ToString)
            Dim parte As Integer = 0
            Dim cuantas As Integer = 0
            For qc = 0 To lar
                If cuantas = isizes Or qc = MensajeInAlldocsFiscales.ToString.Length Then
                    parte += 1
                    cuantas = 0
                Else
                    cuantas += 1
                End If
            Next
            parte = parte + 1
            rect = New Rectangle(corex, corey, tam_ancho, CInt(parte * FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, FuenteLETRA_TITULO, Brushes.Black, rect, sf)
            corey = CInt(corey + (parte * FuenteLETRA_TITULO.GetHeight(ev.Graphics)))
        End If
        ' Adds a final gap of one regular line height.
        corey = CInt(corey + FuenteLETRA_TITULO.GetHeight(ev.Graphics))

        Return corey

    End Function
End Class
