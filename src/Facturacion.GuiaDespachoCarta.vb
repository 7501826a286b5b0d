' Draws one letter-size page of a dispatch guide in a PrintPage event. Layout positions, font
' sizes and on/off switches come from the Plt_Opciones array, and item rows come from the objtt
' grid. State shared across calls lives in class fields: CorX and CorY hold the drawing position,
' ItemsImpresos is the next grid row, ItemsActuales counts row slots used on this page, and page1
' counts pages. Each call draws the header, then rows until the page is full or the rows run out,
' and sets HasMorePages so printing calls it again. Only the last page gets the footer, after
' which the counters reset.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing


Imports System.Windows.Forms
Imports System.Text
Imports System.Math
Imports System.Drawing.Font

Partial Public Class Facturacion


    ''' <summary>
    ''' Reads and advances the class counters rather than taking rows as arguments. The last page
    ''' sets them back to zero and page1 to 1, so the next print job starts from the first row.
    ''' </summary>
    Private Sub GuiaDespacho1(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim m_StrFormat As StringFormat
        Dim m_TypeFont As Font


        ' Header lines step by the configured body font size plus 8, so option 47 = 9 gives 17
        ' points between lines.
        Dim Linea As Integer = Plt_Opciones(47) + 8
        Dim SaltoLinea As Integer = Plt_Opciones(48) + 7

        m_TypeFont = New Font("Arial", 8, FontStyle.Bold)

        Dim StringWraping As New StringFormat(StringFormatFlags.NoClip)
        StringWraping.Alignment = StringAlignment.Near
        m_StrFormat = New StringFormat
        m_StrFormat.Alignment = StringAlignment.Far

        ' The top offset is option 17 in units of 20, so 3 gives 60. CorX sits 70 left of the left
        ' margin, so a margin of 100 gives 30.
        Me.CorY = Plt_Opciones(17) * 20

        Me.CorX = ev.MarginBounds.Left - 70

        ' Option 58 = 1 draws a border around the whole page, and later a box around the header
        ' block.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, 5, 5, ev.MarginBounds.Width + 190, ev.MarginBounds.Bottom + 60)

        ' TituloFactura draws the title block and returns the Y below it. NorY keeps that spot as
        ' the top of the header box.
        Me.CorY = TituloFactura(ev, Me.Plt_Opciones(3), Me.CorY, Me.CorX, Val(Me.Plt_Opciones(9)), Val(Me.Plt_Opciones(40)), Val(Me.Plt_Opciones(41)), Val(Me.Plt_Opciones(44)))

        Dim NorY As Integer = CorY + 2
        CorY += Linea + 5

        ' m_StrFormat is right-aligned, so with a point origin these lines end at the x from
        ' option 23 rather than starting there.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString("Guía de Despacho # " & ModMain.NGuiaDespacho, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Me.CorY, m_StrFormat)

        Me.CorY += Linea + 5

        If itipocon1.ToString <> "" Then

            ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString & ",    Correspondiente al Documento # " & itipocon1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Me.CorY, m_StrFormat)
        Else
            ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Me.CorY, m_StrFormat)
        End If

        Me.CorY += Linea
        ev.Graphics.DrawString("Motivo: ", New System.Drawing.Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22), Me.CorY)
        ev.Graphics.DrawString(NdetallesExtras.ToString & ", " & mensajeNuevo1.ToString, New System.Drawing.Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 60, Me.CorY)

        Me.CorY += Linea
        ev.Graphics.DrawString(ModMain.ClienteSTR.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Me.CorY)

        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Me.CorY)

        Me.CorY += Linea
        ev.Graphics.DrawString(ModMain.IDpais.ToString & ": ", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Me.CorY)
        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 90, Me.CorY)


        ' An empty phone or vendor value skips both its label and its value. The vendor also needs
        ' option 5 = 1.
        If tili1.ToString <> vbNullString Then
            ev.Graphics.DrawString("Telefono:", New System.Drawing.Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 250, Me.CorY)
            ev.Graphics.DrawString(tili1.ToString, New System.Drawing.Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 330, Me.CorY)
        End If

        If Vendedor1.ToString <> vbNullString Then
            If Vendedor1.ToString <> vbNullString And Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString("Vendedor:", New System.Drawing.Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + 520, Me.CorY)
                ev.Graphics.DrawString(Vendedor1.ToString, New System.Drawing.Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 590, Me.CorY)
            End If
        End If

        Me.CorY += Linea
        ev.Graphics.DrawString("Dirección:", New System.Drawing.Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Me.CorY)
        ' The value box runs from the value column to option 23 and is twice the font size tall,
        ' e.g. 18 for size 9. NoClip lets text past the box still show, and Y then moves down
        ' three font sizes.
        Dim rectF1 As New Rectangle(Plt_Opciones(22) + 90, Me.CorY, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(diri1.ToString, New System.Drawing.Font("Arial", Val(Plt_Opciones(47))), Brushes.Black, rectF1, StringWraping)

        Me.CorY += Val(Plt_Opciones(47)) * 3
        ev.Graphics.DrawString("Despacho:", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Me.CorY)
        Dim rectF2 As New Rectangle(Plt_Opciones(22) + 90, Me.CorY, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(diri2.ToString, New Font("Arial", Val(Plt_Opciones(47))), Brushes.Black, rectF2, StringWraping)

        Me.CorY += Val(Plt_Opciones(47))

        Dim Continu As Boolean = False


        If Plt_Opciones(7) = 1 Then

            Me.CorY += Linea
            If Transportes1.ToString <> vbNullString Then
                ev.Graphics.DrawString("Transporte: ", New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), Me.CorY)
                ' The transport name is cut to 50 characters and only shown when option 7 = 1.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Transportes1.ToString, 50), New Font("Arial", CSng(Val(Plt_Opciones(47))), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 130, Me.CorY)
                Continu = True
            End If
        End If

        Me.CorY += 20
        ' The header box spans from NorY to the current Y. Option 18 then adds blank 18-point
        ' steps before the column titles.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, NorY, ev.MarginBounds.Width + 140, CorY - NorY)

        Me.CorY += (18 * Plt_Opciones(18))

        ev.Graphics.DrawString("Cantidad", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(33), Me.CorY, m_StrFormat)

        If Plt_Opciones(27) = 1 Then
            ev.Graphics.DrawString("Código", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(34), Me.CorY)
        End If
        ev.Graphics.DrawString("Descripción", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(35), Me.CorY)

        Me.CorY += 20

        m_TypeFont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)

        ' ItemsImpresos indexes grid rows and carries over across pages, while ItemsActuales
        ' counts slots on this page. The loop stops at maxItems slots or once the index passes
        ' maximoTotal, so rows 0 through maximoTotal print.
        While ItemsActuales < maxItems
            If ItemsImpresos > maximoTotal Then Exit While

            ' The quantity, with its optional suffix, is drawn only when positive. Code and
            ' description print regardless.
            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then

                Dim GramajeIt As String = ""

                ' gramajes 
                If Plt_Opciones(49) = 1 Then
                    GramajeIt = "  " & objtt(6, Me.ItemsImpresos).Value 'txtTamano 
                    ' With option 49 on, the suffix is column 6, replaced by column 22 when column
                    ' 23 is above 1.
                    If Val(objtt(23, Me.ItemsImpresos).Value) > 1 Then GramajeIt = "  " & objtt(22, Me.ItemsImpresos).Value ' Marca 
                End If

                ev.Graphics.DrawString(objtt(0, Me.ItemsImpresos).Value & GramajeIt, m_TypeFont, Brushes.Black, Plt_Opciones(33), Me.CorY, m_StrFormat)

            End If

            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt(1, Me.ItemsImpresos).Value, 15), m_TypeFont, Brushes.Black, Plt_Opciones(34), Me.CorY)
            End If

            Dim Desc1 As String = objtt(2, Me.ItemsImpresos).Value
            ' String.Replace is case-sensitive, so only "total" and "TOTAL" are rewritten and
            ' "Total" passes unchanged.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Desc1.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), m_TypeFont, Brushes.Black, Plt_Opciones(35), Me.CorY)

            ' A long description takes a second row and an extra slot. With option 42 = 40, a
            ' 55-character text prints characters 1-40, then 41-55 below, and characters past 80
            ' are not drawn.
            If Len(objtt(2, Me.ItemsImpresos).Value) > Plt_Opciones(42) Then
                Me.ItemsActuales += 1
                Me.CorY += 15
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(Desc1.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), m_TypeFont, Brushes.Black, Plt_Opciones(35), Me.CorY)
            End If

            Me.ItemsActuales += 1
            Me.ItemsImpresos += 1
            Me.CorY += 15

        End While


        ' Passing maximoTotal means every row is out, so this is the last page. Otherwise the page
        ' is full and another follows.
        If Me.ItemsImpresos > Me.maximoTotal Then

            ' Padding Y by the unused slots puts the footer at the same height on every last page.
            ' For example, maxItems 20 with 12 slots used moves it down 120.
            Me.CorY += (Me.maxItems - Me.ItemsActuales) * 15
            NorY = CorY - 1
            If Plt_Opciones(4) = 1 Then ev.Graphics.DrawString("Total Items " & Me.ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Me.CorY)


            If ModMain.MyCodeCountry = 862 Then Plt_Opciones(55) = 0 ' apagamos nota para el estado 

            If Plt_Opciones(57) = 1 Then

                Me.CorY += Linea * 2

                m_TypeFont = New Font("Arial", 7, FontStyle.Regular)
                ev.Graphics.DrawString("Responsable: _____________________________________________", m_TypeFont, Brushes.Black, Plt_Opciones(24), Me.CorY)

            End If


            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> vbNullString Then
                Me.CorY += 15
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Me.CorY)
            End If

            If ModMain.MensajeGuiaDespacho.ToString <> vbNullString Then
                Me.CorY += 15
                ev.Graphics.DrawString(ModMain.MensajeGuiaDespacho.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Me.CorY)
            End If

            Me.CorY += 20

            ' MENSAJE : 
            ev.Graphics.DrawString("¡Sin Derecho a Credito Fiscal!", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Me.CorY)

            'codigos barras 

            If Plt_Opciones(16) = 1 Then

                Try
                    Me.CorY += 20
                    Dim tam1 As Integer = 100
                    Dim tam2 As Integer = 50
                    ' Centers a 100 by 50 barcode across the margin width plus 60: a width of 650
                    ' gives 355 - 50 = 305 from CorX. Any exception is swallowed, so the rest of
                    ' the footer still prints.
                    Dim contar As Integer = (((ev.MarginBounds.Width + 60) / 2) - (tam1 / 2))
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Me.PedNum1, False), CorX + contar, Me.CorY, tam1, tam2)
                Catch ex As Exception

                End Try

            End If

            Me.CorY += Val(Plt_Opciones(21)) * 20

            ' Resets the shared counters and position so a later job starts at the first grid row
            ' on page 1.
            Me.ItemsImpresos = 0
            Me.ItemsActuales = 0
            Me.CorX = 0
            Me.CorY = 20

            Me.page1 = 1
            ev.HasMorePages = False


        Else

            If Plt_Opciones(4) = 1 Then
                Me.CorY += 20
                ev.Graphics.DrawString("Items Impresos " & Me.ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Me.CorY)
            End If

            ' ItemsImpresos is kept so the next call resumes at the following grid row. Only the
            ' per-page slot count and Y restart.
            Me.ItemsActuales = 0
            Me.CorY = 20

            Me.page1 += 1
            ev.HasMorePages = True

        End If


    End Sub


End Class
