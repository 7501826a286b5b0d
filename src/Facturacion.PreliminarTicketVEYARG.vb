' Both methods are PrintPage handlers that draw a preliminary, non-fiscal account ticket (a quote
' when supersquiba is False) on a narrow receipt printer. They share class state: the grid objtt,
' read row by row from ItemsImpresos through maximoTotal; the cursor fields CorX and Cory; and
' totals and text fields that must be filled before printing starts. Each handler draws a header,
' one line per item with up to three sub-item lines, totals unless supersquiba is set, an optional
' centred message and a blank feed. It then resets the counters and cursor and ends the job on a
' single page. The two layouts differ in line spacing, in where the totals come from, and in which
' extra blocks appear.
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports System.Math
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Script.Serialization
Imports MySql.Data.MySqlClient
Imports Hotel.CLS
Imports System.Windows.Forms.DataVisualization.Charting
Imports ZXing
Imports ZXing.Common
Imports BOLIVIA
Partial Public Class Facturacion

#Region "Impresion POS MATRICIAL"


#End Region

    ''' <summary>
    ''' Lines are advanced by the real font height of ev.Graphics, so spacing follows each font
    ''' change. Cory starts from Plt_Opciones(17), counted in 20-pixel steps.
    ''' </summary>
    Private Sub PreliminarTicket_VE(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fontNameX As String = "Arial"

        Dim FontTitulo = New System.Drawing.Font(fontNameX, 8, FontStyle.Bold)

        Dim rtTitulo As New System.Drawing.Rectangle

        ' Only sfLeft is used for drawing, and its Alignment is set to Center, so text drawn with
        ' it in a rectangle is centred horizontally.
        Dim sfCent As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Dim sfLeft As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim rt As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        sfLeft.Alignment = StringAlignment.Center
        rt.Alignment = StringAlignment.Near
        sfCent.Alignment = StringAlignment.Far


        Cory = Plt_Opciones(17) * 20
        CorX = 0
        ' tipoTicket picks the paper profile: 0 is 40 characters over 280 pixels, 1 is 30
        ' characters over 204 pixels. Any other value keeps the 40/280 defaults.
        Dim MaxChar As Short = 40

        Dim imprimible As Integer = 280
        If tipoTicket = 0 Then
            MaxChar = 40
        ElseIf tipoTicket = 1 Then
            MaxChar = 30
            imprimible = 204
        End If

        ' The optional shop header is drawn by TituloReportesTicket_Best, which returns the Y
        ' position below it. Every following line continues from that value.
        If Plt_Opciones(3) = 1 Then
            Cory = TituloReportesTicket_Best(ev, Cory, CorX, MaxChar, imprimible, Val(Plt_Opciones(44)))
        End If

        '***************************************************SECUENCIA
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" Numero de Secuencia # " & NlocalDoc1, MaxChar),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
        ' Each header line is cut to MaxChar characters with Left, so a long value is truncated
        ' rather than wrapped.
        Cory += FontTitulo.GetHeight(ev.Graphics)
        '&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

        '******************************************************FECHA
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" Fecha: " & FechaEmite1.ToString(), MaxChar),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
        Cory += FontTitulo.GetHeight(ev.Graphics)
        '***************************************************    

        '******************************************************HORA
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" Hora: " & Format(TimeOfDay, "hh:mm tt"), MaxChar),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
        Cory += FontTitulo.GetHeight(ev.Graphics)
        '***************************************************    



        '***************************************************subtitulo
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & mensajeNuevo1.ToString(), MaxChar),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
        Cory += FontTitulo.GetHeight(ev.Graphics)
        '***************************************************

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & MesoneroName.ToString() & " " & Vendedor1.ToString(), MaxChar),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)

        ' The extra 10 pixels leave a gap before the large title.
        Cory += FontTitulo.GetHeight(ev.Graphics) + 10

        Dim MensTitulo As String = "DETALLE DE CUENTA"
        ' The title reads "DETALLE DE CUENTA" when supersquiba is True and "PRESUPUESTO"
        ' otherwise.
        If supersquiba = False Then
            MensTitulo = "PRESUPUESTO"
        End If
        FontTitulo = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)

        ' The 12-point title is centred in a rectangle one line high and as wide as the printable
        ' width.
        rtTitulo = New System.Drawing.Rectangle(CorX, Cory, imprimible, FontTitulo.GetHeight(ev.Graphics))

        ev.Graphics.DrawString(MensTitulo, FontTitulo, Brushes.Black, rtTitulo, sfLeft)
        Cory += FontTitulo.GetHeight(ev.Graphics)
        '******************************************************titulo
        '******************************************************CUERPO    
        FontTitulo = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ' The separator is drawn at the current Cory, and the first item shares that Y position,
        ' so the rule runs through the top of the first line.
        ev.Graphics.DrawLine(System.Drawing.Pens.Black, 0, Cory, imprimible, Cory)
        ' The bound is inclusive: rows ItemsImpresos through maximoTotal are printed. maximoTotal
        ' must therefore be the last row index, not a row count.
        Do While (ItemsImpresos <= maximoTotal)
            '&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
            If Not supersquiba Then
                ' The amount column is fixed width. For MaxChar 40, code-description is padded and
                ' cut to 26 characters, and column 4 is right-aligned in the last 14, giving a
                ' 40-character line.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left((objtt(0, ItemsImpresos).Value) & "-" & objtt(2, ItemsImpresos).Value & Microsoft.VisualBasic.Space(MaxChar - 14), MaxChar - 14) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(14) & objtt(4, ItemsImpresos).Value, 14),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
            Else
                ' With supersquiba set, no amount is shown, so the code-description text may use
                ' the whole MaxChar width.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left((objtt(0, ItemsImpresos).Value) & "-" & objtt(2, ItemsImpresos).Value & Microsoft.VisualBasic.Space(MaxChar - 14), MaxChar),
                                      FontTitulo,
                                      Brushes.Black, 0,
                                      Cory)
            End If


            Cory += FontTitulo.GetHeight(ev.Graphics)
            'subitem
            If objtt(12, ItemsImpresos).Value <> "" Then
                ' Columns 12 to 14 hold optional sub-items as pipe-separated text. Only the second
                ' field is printed, cut to 40 characters whatever MaxChar is. A non-empty value
                ' therefore needs at least one "|", or element 1 does not exist.
                Dim minititulo1 As String() = Microsoft.VisualBasic.Split(objtt(12, ItemsImpresos).Value, "|")

                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(minititulo1(1), 40),
                                    FontTitulo,
                                    Brushes.Black, 0,
                                    Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
            End If
            'subitem
            If objtt(13, ItemsImpresos).Value <> "" Then
                Dim minititulo12 As String() = Microsoft.VisualBasic.Split(objtt(13, ItemsImpresos).Value, "|")

                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(minititulo12(1), 40),
                                    FontTitulo,
                                    Brushes.Black, 0,
                                    Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
            End If
            'subitem
            If objtt(14, ItemsImpresos).Value <> "" Then
                Dim minititulo13 As String() = Microsoft.VisualBasic.Split(objtt(14, ItemsImpresos).Value, "|")

                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(minititulo13(1), 40),
                                    FontTitulo,
                                    Brushes.Black, 0,
                                    Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
            End If

            ' ItemsImpresos is a class field, so the position survives between PrintPage calls
            ' until it is reset at the end.
            ItemsImpresos += 1
            ItemsActuales += 1
            '***************************************************


        Loop
        ' The loop exits only once ItemsImpresos is past maximoTotal, so the footer is drawn in
        ' the same call, right after the last item.
        If ItemsImpresos >= maximoTotal Then

            ev.Graphics.DrawLine(System.Drawing.Pens.Black, 0, Cory, imprimible, Cory)
            Cory += FontTitulo.GetHeight(ev.Graphics)


            If Not supersquiba Then
                ' The subtotal adds montoSub and i1, each formatted with mode 0 and parsed back to
                ' Double, then formats the sum with mode 1. The label takes MaxChar-16 characters
                ' and the figure is right-aligned in 16. With MaxChar 30, that is a 14-character
                ' label and a 16-character amount.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" SUB TOTAL " & Microsoft.VisualBasic.Space(MaxChar - 16), MaxChar - 16) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) + My_Formati(CType(My_Formati(montoSub, decTot, 0), Double) + CType(My_Formati(i1, decTot, 0), Double), decTot, 1), 16),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
                '******************************************************
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" DESCUENTO " & prdes1 & " % " & Microsoft.VisualBasic.Space(MaxChar - 16), MaxChar - 16) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) + My_Formati(Tot_Desc1, decTot, 1), 16),
                                        FontTitulo,
                                        Brushes.Black, 0,
                                        Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
                ' The discount line above uses prdes1 and Tot_Desc1 as supplied, and this service
                ' line uses prRec1 and Tot_Recargo1. Nothing here computes them from the subtotal.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" SERVICIO " & prRec1 & " % " & Microsoft.VisualBasic.Space(MaxChar - 16), MaxChar - 16) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) + My_Formati(Tot_Recargo1, decTot, 1), 16),
                        FontTitulo,
                        Brushes.Black, 0,
                        Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
                '****************************************************************************
                FontTitulo = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
                ' TOTAL is drawn in 9-point bold to stand out and shows montoApagar1 as supplied.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" TOTAL " & Microsoft.VisualBasic.Space(MaxChar - 16), MaxChar - 16) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) + My_Formati(montoApagar1, decTot, 1), 16),
                                        FontTitulo,
                                        Brushes.Black, 0,
                                        Cory)
                ' The font goes back to 8 points before Cory moves, so the step after TOTAL is the
                ' smaller 8-point height.
                FontTitulo = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                Cory += FontTitulo.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(MaxChar, "-"),
                                                  FontTitulo,
                                                  Brushes.Black, 0,
                                                  Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" No valido como factura ", MaxChar),
                                                 FontTitulo,
                                                 Brushes.Black, 0,
                                                 Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)


                ' The dash string is MaxChar-8 long, plus the 9-character label, so Left trims it
                ' to exactly MaxChar.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" Cliente " + Microsoft.VisualBasic.StrDup(MaxChar - 8, "-"), MaxChar),
                                                 FontTitulo,
                                                 Brushes.Black, 0,
                                                 Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
                ' IDpais plus two spaces plus MaxChar-Length+2 underscores gives MaxChar+4
                ' characters, which Left trims to MaxChar. StrDup needs a count of zero or more,
                ' so IDpais may be at most MaxChar+2 characters long.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & IDpais.ToString() & " " & Microsoft.VisualBasic.StrDup(MaxChar - IDpais.Length + 2, "_"), MaxChar),
                                                           FontTitulo,
                                                           Brushes.Black, 0,
                                                           Cory)
                Cory += FontTitulo.GetHeight(ev.Graphics)
            End If


            '************************************************************************mensaje 1
            If mensajePre.Length > 1 Then
                ' The number of lines to reserve is estimated from the character count. A new line
                ' is counted every time linCount reaches MaxChar, plus one at the end of the text.
                Dim lonStr As Integer = Len(mensajePre.ToString())
                Dim linCount As Integer = 0
                Dim canBar As Integer = 0
                ' The loop runs to lonStr inclusive, and the reset step counts no character.
                ' Tracing 50 characters with MaxChar 40: the first line is counted at Xa 40, the
                ' second at Xa 50, and one more is added after the loop, so canBar is 3.
                For Xa As Integer = 0 To lonStr
                    If linCount = MaxChar Or Xa = mensajePre.Length Then
                        canBar += 1
                        linCount = 0
                    Else
                        linCount += 1
                    End If

                Next
                canBar += 1


                FontTitulo = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
                ' The rectangle is canBar lines of 9-point text high. DrawString wraps by pixel
                ' width inside it and centres each line. The spare line gives room when pixel
                ' wrapping needs more lines than the character estimate.
                rtTitulo = New System.Drawing.Rectangle(CorX, Cory, imprimible, canBar * FontTitulo.GetHeight(ev.Graphics))

                ev.Graphics.DrawString(mensajePre.ToString(), FontTitulo, Brushes.Black, rtTitulo, sfLeft)
                Cory += canBar * FontTitulo.GetHeight(ev.Graphics)
            End If
            '******************************************************************FIN MENSAJE
            If supersquiba Then
                ' The fixed legal notice appears only in the supersquiba layout, where item
                ' amounts are hidden. It uses the same line estimate and centring as mensajePre,
                ' but in 8 points.
                Dim mensajeAR As String = "En cumplimiento Art. 49 de la Providencia SENIAT 0071, publicada en G.O. 39795 de fecha 08/11/2011, está prohibido detallar los montos de consumo de cuenta en cualquier documento distinto a la " & "Factura fiscal."

                Dim lonStr As Integer = Len(mensajeAR)
                Dim linCount As Integer = 0
                Dim canBar As Integer = 0
                For Xa As Integer = 0 To lonStr
                    If linCount = MaxChar Or Xa = mensajeAR.Length Then
                        canBar += 1
                        linCount = 0
                    Else
                        linCount += 1
                    End If

                Next
                canBar += 1


                FontTitulo = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
                rtTitulo = New System.Drawing.Rectangle(CorX, Cory, imprimible, canBar * FontTitulo.GetHeight(ev.Graphics))

                ev.Graphics.DrawString(mensajeAR, FontTitulo, Brushes.Black, rtTitulo, sfLeft)
                Cory += canBar * FontTitulo.GetHeight(ev.Graphics)
            End If


            '*********************************
            Cory += Val(Plt_Opciones(21)) * FontTitulo.GetHeight(ev.Graphics)
            ' Before this mark, Cory moves down by Plt_Opciones(21) lines of whatever font was
            ' last set, either 8 or 9 points. The printed "-" marks the end of the feed, so the
            ' blank space is not dropped.
            ev.Graphics.DrawString("-",
                                            FontTitulo,
                                            Brushes.Black, 0,
                                            Cory)


            ' The counters and cursor are shared fields, so they are cleared here. The next print
            ' job then starts at row 0 and at the top of the page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ' Everything is drawn in one call, so the job always stops after this page.
            ev.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' This layout uses a fixed 15-pixel step instead of font heights. It takes Cory as it stands
    ''' when called, with no starting offset of its own. Amounts are recalculated with tax from the
    ''' grid.
    ''' </summary>
    Private Sub PreliminarTicket_ARG(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim st As StringFormat = New StringFormat(StringFormatFlags.NoClip)


        Dim fontNameX As String = "Arial"


        Dim FontTitulo = New System.Drawing.Font(fontNameX, 8, FontStyle.Regular)

        Dim MaxChar As Short = 40
        ' lineJmp is the fixed vertical step in pixels. It is used for almost every line, except
        ' after the waiter line, which uses the font height.
        Dim lineJmp As Integer = 15

        Dim imprimible As Integer = 280
        If tipoTicket = 0 Then
            MaxChar = 40
        ElseIf tipoTicket = 1 Then
            MaxChar = 30
            imprimible = 204
        End If


        ' Same optional header as the other layout. The returned Y position replaces Cory.
        If Plt_Opciones(3) = 1 Then
            Cory = TituloReportesTicket_Best(ev, Cory, CorX, MaxChar, imprimible, Val(Plt_Opciones(44)))
        End If

        '***********************************************************************NOMBRE LOCAL

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(fantasia.ToString(), MaxChar),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
        Cory += lineJmp
        '***********************************************************************FECHA

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" Fecha: " & FechaEmite1.ToString(), MaxChar),
                              FontTitulo,
                              Brushes.Black, 0,
                              Cory)
        Cory += lineJmp
        '*************************************************************************HORA
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), MaxChar),
                                      FontTitulo,
                                      Brushes.Black, 0,
                                      Cory)
        Cory += lineJmp
        '***************************************************

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & mensajeNuevo1.ToString(), MaxChar),
                                        FontTitulo,
                                        Brushes.Black, 0,
                                        Cory)
        Cory += lineJmp

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & MesoneroName.ToString() & " " & Vendedor1.ToString(), MaxChar),
                                        FontTitulo,
                                        Brushes.Black, 0,
                                        Cory)
        ' Only this step uses the measured 8-point height instead of lineJmp.
        Cory += FontTitulo.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(MaxChar, "-"),
                                        FontTitulo,
                                        Brushes.Black, 0,
                                        Cory)
        Cory += lineJmp
        '&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
        '&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
        Dim totalBruto As Double = 0
        ' Same inclusive row range as the other layout. Each row's tax-inclusive amount is added
        ' to totalBruto for the subtotal.
        Do While (ItemsImpresos <= maximoTotal)
            '&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

            Dim Precio As Double = 0
            Dim iva As Double = 0
            ' Column 4 is the net price and column 5 is the tax name.
            Precio = objtt(4, ItemsImpresos).Value
            ' The tax name is matched against DevTaxNameSTR(1) to (3), and the matching Iva1 to
            ' Iva3 is applied as a percentage. A name that matches none adds no tax. For example,
            ' a price of 100 with a 21 rate gives 121.
            If objtt(5, ItemsImpresos).Value = DevTaxNameSTR(1) Then
                iva = Precio * Iva1 / 100
            ElseIf objtt(5, ItemsImpresos).Value = DevTaxNameSTR(2) Then
                iva = Precio * Iva2 / 100
            ElseIf objtt(5, ItemsImpresos).Value = DevTaxNameSTR(3) Then
                iva = Precio * Iva3 / 100
            End If

            ' Mode 0 of My_Formati turns the gross amount into text that is later converted back
            ' to a number.
            Dim TotalPrecioItem As String = My_Formati(Precio + iva, decTot, 0)

            ' The printed string is parsed back and added, so the subtotal is the sum of the
            ' per-item figures as formatted. The conversion follows the current culture's number
            ' format.
            totalBruto += CType(TotalPrecioItem, Double)
            ' Unlike the other layout, the amount column is printed even when supersquiba is set:
            ' 26 characters of text and 14 for the amount when MaxChar is 40.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left((objtt(0, ItemsImpresos).Value) & "-" & objtt(2, ItemsImpresos).Value & Microsoft.VisualBasic.Space(MaxChar - 14), MaxChar - 14) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(14) & TotalPrecioItem, 14),
                                 FontTitulo,
                                Brushes.Black, 0,
                                Cory)
            Cory += lineJmp
            'subitem
            If objtt(12, ItemsImpresos).Value <> "" Then
                ' Same sub-item rule: the second pipe-separated field is printed, cut to 40
                ' characters, so a non-empty value needs a "|".
                Dim minititulo1 As String() = Microsoft.VisualBasic.Split(objtt(12, ItemsImpresos).Value, "|")

                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(minititulo1(1), 40),
                                        FontTitulo,
                                        Brushes.Black, 0,
                                        Cory)
                Cory += lineJmp
            End If
            'subitem
            If objtt(13, ItemsImpresos).Value <> "" Then
                Dim minititulo12 As String() = Microsoft.VisualBasic.Split(objtt(13, ItemsImpresos).Value, "|")

                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(minititulo12(1), 40),
                                    FontTitulo,
                                    Brushes.Black, 0,
                                    Cory)
                Cory += lineJmp
            End If
            'subitem
            If objtt(14, ItemsImpresos).Value <> "" Then
                Dim minititulo13 As String() = Microsoft.VisualBasic.Split(objtt(14, ItemsImpresos).Value, "|")

                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(minititulo13(1), 40),
                                    FontTitulo,
                                    Brushes.Black, 0,
                                    Cory)
                Cory += lineJmp
            End If


            ' Advancing the shared row counter is what ends the loop once maximoTotal has been
            ' printed.
            ItemsImpresos += 1
            ItemsActuales += 1
            '***************************************************


        Loop
        ' Reached right after the loop, since ItemsImpresos is then past maximoTotal. The totals
        ' are drawn in the same call.
        If ItemsImpresos >= maximoTotal Then

            ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(MaxChar, "-"),
                                             FontTitulo,
                                             Brushes.Black, 0,
                                             Cory)
            Cory += lineJmp

            If Not supersquiba Then
                ' The subtotal is the totalBruto accumulated from the printed item amounts, not
                ' montoSub.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" SUB TOTAL " & Microsoft.VisualBasic.Space(MaxChar - 16), MaxChar - 16) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) + My_Formati(totalBruto, decTot, 1), 16),
                                      FontTitulo,
                                      Brushes.Black, 0,
                                      Cory)
                Cory += lineJmp
                ' The discount is worked out here from totalBruto. For example, 121 at a prdes1 of
                ' 10 gives 12.1, which is then formatted with mode 1.
                Dim montoDesc As Double = totalBruto * prdes1 / 100
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" DESCUENTO " & prdes1 & " % " & Microsoft.VisualBasic.Space(MaxChar - 16), MaxChar - 16) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) + My_Formati(montoDesc, decTot, 1), 16),
                                       FontTitulo,
                                       Brushes.Black, 0,
                                       Cory)
                ' The TOTAL line that follows prints montoApagar1 as supplied. It is not derived
                ' from totalBruto minus montoDesc, and there is no service line in this layout.
                Cory += lineJmp
                '******************************************************
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" TOTAL " & Microsoft.VisualBasic.Space(MaxChar - 16), MaxChar - 16) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) + My_Formati(montoApagar1, decTot, 1), 16),
                                        FontTitulo,
                                        Brushes.Black, 0,
                                        Cory)
                Cory += lineJmp
                '****************************************************************************
                ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(MaxChar, "-"),
                                                FontTitulo,
                                                Brushes.Black, 0,
                                                Cory)
                Cory += lineJmp
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" No valido como factura ", MaxChar),
                                               FontTitulo,
                                               Brushes.Black, 0,
                                               Cory)
                Cory += lineJmp
            End If


            '************************************************************************mensaje 1
            If mensajePre.Length > 1 Then
                ' Same character-count estimate as the other layout: one counted line per MaxChar
                ' characters plus a spare, for example 3 lines for 50 characters at MaxChar 40.
                Dim lonStr As Integer = Len(mensajePre.ToString())
                Dim linCount As Integer = 0
                Dim canBar As Integer = 0
                For Xa As Integer = 0 To lonStr
                    If linCount = MaxChar Or Xa = mensajePre.Length Then
                        canBar += 1
                        linCount = 0
                    Else
                        linCount += 1
                    End If

                Next
                canBar += 1


                FontTitulo = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
                Dim rtTitulo2 = New System.Drawing.Rectangle(CorX, Cory, imprimible, canBar * FontTitulo.GetHeight(ev.Graphics))

                ' st has the default Near alignment, so here the message wraps inside the
                ' rectangle and is left-aligned rather than centred.
                ev.Graphics.DrawString(mensajePre.ToString(), FontTitulo, Brushes.Black, rtTitulo2, st)
                Cory += canBar * FontTitulo.GetHeight(ev.Graphics)
            End If
            '******************************************************************FIN MENSAJE

            '*********************************
            Cory += Val(Plt_Opciones(21)) * FontTitulo.GetHeight(ev.Graphics)
            ' The feed is Plt_Opciones(21) lines of the last font used, which is 9 points if a
            ' message was drawn and 8 points otherwise. The "-" keeps the blank space on the
            ' paper.
            ev.Graphics.DrawString("-",
                                            FontTitulo,
                                            Brushes.Black, 0,
                                            Cory)


            ' The shared counters are cleared so the next job starts again from row 0.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            ' Cory is left one lineJmp down rather than at 0. Because this layout never sets a
            ' starting Y, the next ARG ticket begins 15 pixels from the top.
            Cory = lineJmp
            ev.HasMorePages = False
        End If

    End Sub

End Class
