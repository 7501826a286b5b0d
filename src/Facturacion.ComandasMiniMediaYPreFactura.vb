' Prints kitchen order tickets in two layouts and sends a pre-invoice to a printer or a preview.
' CommandAMinis and CommandAMedia are PrintPage handlers that draw a header from class fields,
' then walk the rows of objtt and print each selected row with its dispatch-priority banner, a
' wrapped quantity and product line, and its note lines. PreFactura loads the print configuration
' and copies its arguments into shared fields such as objtt, FechaEmite1, totals, bases and taxes.
' It then attaches a country-specific PrintPage handler, takes a new sequence number and prints or
' previews the document. Every handler tracks its vertical position in the shared Cory field, so
' objtt, tipoTicket and the header fields must be set before printing starts.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class Facturacion

    ''' <summary>
    ''' Draws the compact order ticket. The header shows the box and address text, sequence, area,
    ''' order ID, date, internal document and operator, and only rows assigned to the current aleCMD
    ''' are listed.
    ''' </summary>
    Private Sub CommandAMinis(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim FormatoCadena As New StringFormat(StringFormatFlags.NoClip)

        Dim TextoCrear As String = "Arial"
        Dim MiFont As New Font(TextoCrear, 8, FontStyle.Regular)


        ' AnchoLinea is the wrap width in characters: 40 for tipoTicket 0 and 30 for tipoTicket 1.
        ' Any other value keeps 40.
        Dim AnchoLinea As Short = 40
        Dim NextLinea As Integer = 15

        If tipoTicket = 0 Then
            AnchoLinea = 40
        ElseIf tipoTicket = 1 Then
            AnchoLinea = 30
        End If

        ' Drawing starts one line step (15) below the top edge, and each drawn line advances Cory
        ' by NextLinea.
        Cory = NextLinea

        Dim StrMsgB1 As String
        StrMsgB1 = cajasbulticos1.ToString & "  " & diri1.ToString

        ' When diri1 is "0" the address is replaced by the workstation name from YoSoy.
        If diri1.ToString = "0" Then StrMsgB1 = cajasbulticos1.ToString & " Equipo: " & YoSoy

        Dim prestring3 As String = ""
        ' When Cond_pago1 is False the header line is prefixed with a cancellation notice;
        ' otherwise prestring3 stays empty and the header starts with a space.
        If Cond_pago1 = False Then prestring3 = "ANULAR ESTA ORDEN ****"
        ev.Graphics.DrawString(prestring3, MiFont, Brushes.Black, 0, Cory)

        ev.Graphics.DrawString(prestring3 + " " + StrMsgB1 + " /// SECUENCIA # " + NlocalDoc1 + " " + "Area: " + icorreo1.ToString.ToUpper, MiFont, Brushes.Black, 0, Cory)

        Cory += NextLinea

        ev.Graphics.DrawString("#: ID UNICO: " + ventas.LblPedido.Text, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString + "   Hora: " + FechaVence1.ToString, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString("Documento Interno: " + cii1.ToString, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ' In VB, comparing a String with Nothing treats an empty string as equal, so an empty
        ' operator name also skips this line.
        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Operador: " & OperadorDiariodeTurno, AnchoLinea), MiFont, Brushes.Black, 0, Cory)
            Cory += NextLinea
        End If

        ev.Graphics.DrawString(StrDup(AnchoLinea, "-"), MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ' These flags ensure each priority banner prints at most once per ticket, even when
        ' several rows share the same priority.
        Dim pl1 As Byte = 0
        Dim pl2 As Byte = 0
        Dim pl3 As Byte = 0

        Dim fuente As Short = 8

        '//INICIO
        Dim n1 As Short
        For n1 = 0 To objtt.RowCount - 1
            ' A row qualifies when column 10 is non-zero and column 11 is not "i". VB's And
            ' evaluates both sides, so column 11 is read even when column 10 is zero.
            If Val(objtt.Item(10, n1).Value) <> 0 And objtt.Item(11, n1).Value <> "i" Then
                ' Only rows whose column 10 value equals aleCMD are printed on this ticket.
                If Val(objtt.Item(10, n1).Value) = aleCMD Then

                    ' Column 16 holds the dispatch priority. Value 3 prints a 14 pt bold banner, 2
                    ' a 12 pt banner and 1 a 10 pt banner, and each adds 6, 4 or 2 extra pixels of
                    ' spacing. Any other value prints no banner.
                    If Val(objtt.Item(16, n1).Value) = 3 Then
                        If pl1 = 0 Then
                            MiFont = CambiarFuente(MiFont, New Font(TextoCrear, fuente + 6, FontStyle.Bold))
                            ev.Graphics.DrawString("DESPACHAR PRIMERO", MiFont, Brushes.Black, 0, Cory)
                            pl1 = pl1 + 1
                            Cory += NextLinea + 6
                        End If
                    ElseIf Val(objtt.Item(16, n1).Value) = 2 Then
                        If pl2 = 0 Then
                            MiFont = CambiarFuente(MiFont, New Font(TextoCrear, fuente + 4, FontStyle.Bold))
                            ev.Graphics.DrawString("DESPACHAR DE SEGUNDO", MiFont, Brushes.Black, 0, Cory)
                            Cory += NextLinea + 4
                            pl2 = pl2 + 1
                        End If
                    ElseIf Val(objtt.Item(16, n1).Value) = 1 Then
                        If pl3 = 0 Then
                            MiFont = CambiarFuente(MiFont, New Font(TextoCrear, fuente + 2, FontStyle.Bold))
                            ev.Graphics.DrawString("DESPACHAR DE ULTIMO", MiFont, Brushes.Black, 0, Cory)
                            Cory += NextLinea + 2
                            pl3 = pl3 + 1
                        End If
                    End If

                    ' Returns to the 8 pt regular font after a banner so the item text is the same
                    ' size on every row.
                    MiFont = CambiarFuente(MiFont, New Font(TextoCrear, 8, FontStyle.Regular))

                    ' The quantity from column 0 is right-aligned in five characters. For example,
                    ' "2" becomes "    2", followed by two spaces and the product name from column
                    ' 2.
                    Dim Lectura As String = Microsoft.VisualBasic.Right(Space(5) & objtt.Item(0, n1).Value, 5) & "  " & objtt.Item(2, n1).Value
                    Dim i As Object = 0
                    ' Splits the line into chunks of AnchoLinea characters, each trimmed and drawn
                    ' on its own line. A 75-character line at width 30 prints chunks starting at
                    ' positions 1, 31 and 61, which gives three lines.
                    Do Until i >= Lectura.Length
                        Dim CadenaLetras As String = Trim(Mid(Lectura, i + 1, AnchoLinea))
                        ev.Graphics.DrawString(CadenaLetras, MiFont, Brushes.Black, 0, Cory)
                        Cory += NextLinea
                        i += AnchoLinea
                    Loop

                    ' Columns 12 to 14 hold pipe-separated pairs, each printed as "(first)second"
                    ' and cut to AnchoLinea characters after a blank line. A pair whose first part
                    ' is empty prints nothing.
                    If objtt.Item(12, n1).Value <> "" Then
                        Dim str2 As String() = New String(5) {}
                        str2 = Split(objtt.Item(12, n1).Value, "|")
                        If str2(0) <> "" Then
                            Cory += NextLinea
                            ev.Graphics.DrawString("  *** " + Microsoft.VisualBasic.Left("(" & str2(0) & ")" & str2(1), AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    If objtt.Item(13, n1).Value <> "" Then
                        Dim str3 As String() = New String(5) {}
                        str3 = Split(objtt.Item(13, n1).Value, "|")
                        If str3(0) <> "" Then
                            Cory += NextLinea
                            ev.Graphics.DrawString("  *** " + Microsoft.VisualBasic.Left("(" & str3(0) & ")" & str3(1), AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    If objtt.Item(14, n1).Value <> "" Then
                        Dim str4 As String() = New String(5) {}
                        str4 = Split(objtt.Item(14, n1).Value, "|")
                        If str4(0) <> "" Then
                            Cory += NextLinea
                            ev.Graphics.DrawString("  *** " + Microsoft.VisualBasic.Left("(" & str4(0) & ")" & str4(1), AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    ' The free-text note in column 15 is wrapped in markers and split into
                    ' AnchoLinea chunks. Because Do…Loop While tests at the end, at least one line
                    ' is drawn.
                    If objtt.Item(15, n1).Value <> "" Then
                        Dim ModoImpresionCocina As String = "<¡- " & objtt.Item(15, n1).Value & "-!>"
                        Dim k As Integer = Len(ModoImpresionCocina)
                        Dim T As Integer = 0
                        Do
                            Cory += NextLinea
                            ev.Graphics.DrawString(Mid(ModoImpresionCocina, T + 1, AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                            T = T + AnchoLinea
                        Loop While T < k
                    End If

                    ' Leaves one blank line between items.
                    Cory += NextLinea
                End If
            End If
        Next

        Cory += NextLinea


        ' Transport text prints in a 6 pt font, which then stays in use for the trailing filler
        ' lines.
        If Transportes1.ToString <> "" Then
            MiFont = New Font(TextoCrear, 6, FontStyle.Regular)
            ev.Graphics.DrawString(Transportes1.ToString, MiFont, Brushes.Black, 0, Cory)
            Cory += NextLinea
        End If

        Cory += NextLinea
        Cory += NextLinea
        ev.Graphics.DrawString(" ", MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString(" ", MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString("-", MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ' Resets the shared coordinates for the next job. HasMorePages False keeps the output to a
        ' single page, so content past the page end is not continued.
        CorX = 0
        Cory = 0
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Draws the larger order ticket. Its header is longer and includes client, phone, server and a
    ''' column heading, and each item line also shows the column 1 value.
    ''' </summary>
    Private Sub CommandAMedia(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim FormatoCadena As New StringFormat(StringFormatFlags.NoClip)

        Dim TextoCrear As String = "Arial"
        Dim MiFont As New Font(TextoCrear, 8, FontStyle.Regular)


        Dim AnchoLinea As Short = 40
        Dim NextLinea As Integer = 15

        If tipoTicket = 0 Then
            AnchoLinea = 40
        ElseIf tipoTicket = 1 Then
            AnchoLinea = 30
        End If

        Cory = NextLinea

        ev.Graphics.DrawString("SECUENCIA # " + NlocalDoc1, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString(("#: ID UNICO: " + ventas.LblPedido.Text), MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString("Area: " + icorreo1.ToString.ToUpper, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ' The default instruction tells staff to prepare the order; it changes to the cancellation
        ' notice when Cond_pago1 is False.
        Dim prestring3 As String = "PREPARAR ESTA ORDEN "
        If Cond_pago1 = False Then prestring3 = "ANULAR ESTA ORDEN ****"
        ev.Graphics.DrawString(prestring3, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        Cory += NextLinea

        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString + "   Hora: " + FechaVence1.ToString, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString("Documento Interno: " + cii1.ToString, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ' Prints the address next to the box value only when diri1 is not "0".
        If diri1.ToString = "0" Then
            ev.Graphics.DrawString(cajasbulticos1.ToString, MiFont, Brushes.Black, 0, Cory)
        Else
            ev.Graphics.DrawString(cajasbulticos1.ToString & "  " & diri1.ToString, MiFont, Brushes.Black, 0, Cory)
        End If

        Cory += NextLinea

        ev.Graphics.DrawString("Equipo: " + YoSoy, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea


        ev.Graphics.DrawString("Cliente: " + clinti1.ToString, MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea


        ' Phone and server lines are printed only when their text is not empty, so the header
        ' height varies.
        If tili1.ToString <> "" Then
            ev.Graphics.DrawString("Telefono: " + tili1.ToString, MiFont, Brushes.Black, 0, Cory)
            Cory += NextLinea
        End If


        If Vendedor1.ToString <> "" Then
            ' The server label comes from MesoneroName rather than fixed text.
            ev.Graphics.DrawString(MesoneroName.ToString + ": " + Vendedor1.ToString, MiFont, Brushes.Black, 0, Cory)
            Cory += NextLinea
        End If

        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Operador: " & OperadorDiariodeTurno, AnchoLinea), MiFont, Brushes.Black, 0, Cory)
            Cory += NextLinea
        End If

        ev.Graphics.DrawString("Cant.  Productos a Preparar", MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString(StrDup(AnchoLinea, "-"), MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        Dim pl1 As Byte = 0
        Dim pl2 As Byte = 0
        Dim pl3 As Byte = 0

        Dim fuente As Short = 8

        Dim n1 As Short
        ' Row selection and priority banners follow the same rules as CommandAMinis. Here banners
        ' create the font directly instead of going through CambiarFuente.
        For n1 = 0 To objtt.RowCount - 1
            If Val(objtt.Item(10, n1).Value) <> 0 And objtt.Item(11, n1).Value <> "i" Then
                If Val(objtt.Item(10, n1).Value) = aleCMD Then


                    If Val(objtt.Item(16, n1).Value) = 3 Then
                        If pl1 = 0 Then
                            MiFont = New Font(TextoCrear, fuente + 6, FontStyle.Bold)
                            ev.Graphics.DrawString("DESPACHAR PRIMERO", MiFont, Brushes.Black, 0, Cory)
                            pl1 = pl1 + 1
                            Cory += NextLinea + 6
                        End If
                    ElseIf Val(objtt.Item(16, n1).Value) = 2 Then
                        If pl2 = 0 Then
                            MiFont = New Font(TextoCrear, fuente + 4, FontStyle.Bold)
                            ev.Graphics.DrawString("DESPACHAR DE SEGUNDO", MiFont, Brushes.Black, 0, Cory)
                            Cory += NextLinea + 4
                            pl2 = pl2 + 1
                        End If
                    ElseIf Val(objtt.Item(16, n1).Value) = 1 Then
                        If pl3 = 0 Then
                            MiFont = New Font(TextoCrear, fuente + 2, FontStyle.Bold)
                            ev.Graphics.DrawString("DESPACHAR DE ULTIMO", MiFont, Brushes.Black, 0, Cory)
                            Cory += NextLinea + 2
                            pl3 = pl3 + 1
                        End If
                    End If


                    MiFont = New Font(TextoCrear, 8, FontStyle.Regular)

                    ' Adds the column 1 value in parentheses. For example, quantity "2", code "A1"
                    ' and name "Pizza" produce "    2  (A1) -Pizza" before wrapping.
                    Dim Lectura As String = Microsoft.VisualBasic.Right(Space(5) & objtt.Item(0, n1).Value, 5) & "  " & "(" & objtt.Item(1, n1).Value & ")" & " -" & objtt.Item(2, n1).Value
                    Dim i As Object = 0
                    Do Until i >= Lectura.Length
                        Dim CadenaLetras As String = Trim(Mid(Lectura, i + 1, AnchoLinea))
                        ev.Graphics.DrawString(CadenaLetras, MiFont, Brushes.Black, 0, Cory)
                        Cory += NextLinea
                        i += AnchoLinea
                    Loop

                    If objtt.Item(12, n1).Value <> "" Then
                        Dim str2 As String() = New String(5) {}
                        str2 = Split(objtt.Item(12, n1).Value, "|")
                        If str2(0) <> "" Then
                            Cory += NextLinea
                            ev.Graphics.DrawString("  *** " + Microsoft.VisualBasic.Left("(" & str2(0) & ")" & str2(1), AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    If objtt.Item(13, n1).Value <> "" Then
                        Dim str3 As String() = New String(5) {}
                        str3 = Split(objtt.Item(13, n1).Value, "|")
                        If str3(0) <> "" Then
                            Cory += NextLinea
                            ev.Graphics.DrawString("  *** " + Microsoft.VisualBasic.Left("(" & str3(0) & ")" & str3(1), AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    If objtt.Item(14, n1).Value <> "" Then
                        Dim str4 As String() = New String(5) {}
                        str4 = Split(objtt.Item(14, n1).Value, "|")
                        If str4(0) <> "" Then
                            Cory += NextLinea
                            ev.Graphics.DrawString("  *** " + Microsoft.VisualBasic.Left("(" & str4(0) & ")" & str4(1), AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    If objtt.Item(15, n1).Value <> "" Then
                        Dim ModoImpresionCocina As String = "<¡- " & objtt.Item(15, n1).Value & "-!>"
                        Dim k As Integer = Len(ModoImpresionCocina)
                        Dim T As Integer = 0
                        Do
                            Cory += NextLinea
                            ev.Graphics.DrawString(Mid(ModoImpresionCocina, T + 1, AnchoLinea), MiFont, Brushes.Black, 0, Cory)
                            T = T + AnchoLinea
                        Loop While T < k
                    End If

                    Cory += NextLinea
                End If
            End If
        Next
        ' Draws a closing rule under the item list at the current font size.
        ev.Graphics.DrawString(StrDup(AnchoLinea, "-"), MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea


        ' The footer switches to 6 pt whether or not transport text exists.
        MiFont = New Font(TextoCrear, 6, FontStyle.Regular)

        If Transportes1.ToString <> "" Then
            ev.Graphics.DrawString(Transportes1.ToString, MiFont, Brushes.Black, 0, Cory)
            Cory += NextLinea
        End If

        Cory += NextLinea
        ev.Graphics.DrawString(" ", MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString(" ", MiFont, Brushes.Black, 0, Cory)
        Cory += NextLinea

        ev.Graphics.DrawString("-", MiFont, Brushes.Black, 0, Cory)

        ' Resets the coordinates as in CommandAMinis so a later print starts from its own origin.
        CorX = 0
        Cory = 0
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Returns True when every copy printed or previewed without an exception, and False otherwise.
    ''' </summary>
    Public Function PreFactura(ByVal ModelodeImpresionDoc As String, _
                               ByVal ImpresoraAsignada As String, _
                               ByVal MesOx As String, ByVal MesOname As String, _
                               ByVal Obji As Object, ByVal SubTotal As Double, ByVal SubEx As Double, _
                               ByVal bas1 As Double, ByVal bas2 As Double, ByVal bas3 As Double, ByVal baspercibe As Double, _
                               ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, _
                               ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal prDes As Double, ByVal Tot_Descuento As Double, ByVal FechaEmite As String, _
                               ByVal pcs As Boolean, ByVal VeroImprimir As Boolean) As Boolean
        Dim ExitoOcurrido As Boolean

        ' Tries a layout named "PF" plus the model name, and falls back to the default "PF" layout
        ' when it cannot be loaded.
        If CargarConfDoc("PF" & ModelodeImpresionDoc) = False Then
            CargarConfDefault("PF")
        End If

        ' Resets counters and position before the handler runs. Cory starts at 20 here, although
        ' the handlers shown set their own start.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        ' objtt holds the rows that the print handlers iterate over.
        objtt = Obji


        ' The StringBuilders are cleared by setting Length to 0 and then refilled. FechaVence1 is
        ' cleared and left empty.
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)

        FechaVence1.Length = 0


        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(MesOx)


        montoSub = SubTotal
        montoApagar1 = TTotal


        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo


        prdes1 = prDes
        Tot_Desc1 = Tot_Descuento


        be = SubEx

        b1 = bas1
        b2 = bas2
        b3 = bas3
        b4 = baspercibe
        i1 = i1a
        i2 = i2a
        i3 = i3a

        Vendedor1.Length = 0
        Vendedor1.Append(MesOname)

        supersquiba = pcs

        ' maximoTotal holds the index of the last row, or -1 when objtt has no rows.
        maximoTotal = objtt.Rows.Count - 1

        Dim pd As New PrintDocument
        Dim CopiasImpresas As Integer = 0

        Try


            ' tipoTicket changes only for "Ticket" and "Ticket Mini". Any other model name keeps
            ' the value from the previous call.
            Select Case ModelodeImpresionDoc
                Case "Ticket"
                    tipoTicket = 0
                Case "Ticket Mini"
                    tipoTicket = 1
            End Select

            ' Code 32 attaches the _ARG handler and 170 attaches the _CO handler. Code 862 and
            ' every other value attach the _VE handler.
            If MyCodeCountry = 32 Then
                AddHandler pd.PrintPage, AddressOf PreliminarTicket_ARG
            ElseIf MyCodeCountry = 170 Then
                AddHandler pd.PrintPage, AddressOf PreliminarTicket_CO
            ElseIf MyCodeCountry = 862 Then
                AddHandler pd.PrintPage, AddressOf PreliminarTicket_VE
            Else
                AddHandler pd.PrintPage, AddressOf PreliminarTicket_VE
            End If


            ' The sequence number is taken before any copy prints, so a failure before the first
            ' copy gives it back in the Catch block.
            NlocalDoc1 = AumentarNumbers("e"c)

            Dim sd As Integer

            ' Runs Localcopias + 1 times, so Localcopias 1 gives two copies. A negative value runs
            ' no iterations and still returns True.
            For sd = 0 To Localcopias
                ' The requested printer is used only when ValPrinter accepts it; otherwise the
                ' document goes to the default printer.
                If ValPrinter(ImpresoraAsignada) = True Then pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                If VeroImprimir = False Then
                    ' StandardPrintController prints without showing the progress dialog.
                    pd.PrintController = New StandardPrintController
                    pd.Print()
                Else
                    ' In preview mode the page settings are replaced with a fresh PageSettings set
                    ' to portrait, and the dialog blocks until the user closes it.
                    Dim pagesetup As New PageSettings
                    Dim vista As New PrintPreviewDialog
                    pd.DefaultPageSettings = pagesetup
                    vista.Document = pd
                    vista.Document.DefaultPageSettings.Landscape = False
                    vista.ShowDialog()
                    vista.Dispose()
                End If
                ' The count lets the Catch block tell whether any copy has already printed.
                CopiasImpresas += 1
            Next
            ExitoOcurrido = True

        Catch ex As Exception
            ' The number is rolled back only when no copy has printed yet.
            If CopiasImpresas = 0 Then DisminuirNumbers("e"c)
            ' Every exception from configuring, printing or previewing ends here and is reported
            ' to the caller only through the False result.
            ExitoOcurrido = False
        End Try

        Return ExitoOcurrido
    End Function


End Class
