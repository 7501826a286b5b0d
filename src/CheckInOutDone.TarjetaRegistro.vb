' Prints a single-page guest registration card from the values already shown on the check-in/out
' form, and provides two database helpers used alongside it. Imprime_Detalle is a PrintPage
' handler that walks down the page with a running vertical position (yPos) and lays out bordered
' boxes left to right with a running horizontal position (leftMargin). It pulls guest details from
' the dbhuespedes grid, the plate from dbcars, and the rules text from a file read by
' LeerContrato. The other two functions work against the database through shared connection and
' command objects defined elsewhere in the class or its modules.
Imports System.Drawing.Printing

Partial Public Class CheckInOutDone
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every row of boxes follows the same pattern: a small gray caption at yPos, then a value
    ''' centered in a rectangle just below it. After each box, leftMargin advances by the box width
    ''' plus a 5-unit gap. Most rows add up to 770 units, which is also the width of the rules box.
    ''' For example, 80+80+80+80+280+145 plus six gaps of 5 gives 770. Widths changed in one row
    ''' must be balanced by others to keep the right edges aligned.
    ''' </summary>
    Private Sub Imprime_Detalle(sender As System.Object, ev As PrintPageEventArgs)
        Dim arialFont As New Font("Arial", 12, FontStyle.Bold)
        Dim arialFont8B As New Font("Arial", 8, FontStyle.Bold)
        Dim arialFont6 As New Font("Arial", 6, FontStyle.Regular)
        Dim arialFont7 As New Font("Arial", 7, FontStyle.Regular)

        ' The layout starts 70 units above and to the left of the margin bounds, so it uses more
        ' of the sheet than the printer margins allow. Every row resets leftMargin to this same
        ' origin.
        Dim yPos As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = ev.MarginBounds.Left - 70

        ' Three alignments are used: sFormat centers box values, sFormat2 left-aligns wrapped
        ' text, and Format right-aligns the signature line. NoClip lets text run past the edges of
        ' its layout rectangle instead of being cut off.
        Dim Format As New StringFormat()
        Dim sFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim sFormat2 As New StringFormat(StringFormatFlags.NoClip)

        sFormat.Alignment = StringAlignment.Center
        sFormat2.Alignment = StringAlignment.Near
        Format.Alignment = StringAlignment.Far

        Dim RUTI As New Facturacion
        ' The header is drawn by Facturacion.TituloReportes, and the vertical position it returns,
        ' plus 10, becomes the start of the card body.
        yPos = RUTI.TituloReportes(ev, yPos, leftMargin, 1, 0, 0, Page1, 1) + 10

        ' The title rectangle is 155 units wider than the margin width, so the centered title
        ' spans the widened layout rather than only the margin area.
        Dim textRect As New Rectangle(CInt(leftMargin), CInt(yPos), ev.MarginBounds.Width + 155, 20)
        ev.Graphics.DrawString("TARJETA DE REGISTRO /  REGISTRATION CARD", arialFont, Brushes.Blue, textRect, sFormat)

        ''nuevo
        yPos += arialFont.GetHeight(ev.Graphics) + 10

        ev.Graphics.DrawString("Socio/Membresía", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        Dim top As Integer = CInt(yPos + (arialFont6.GetHeight(ev.Graphics) + 1))
        Dim ancho As Integer = 80
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ' The membership box is given an empty string, so it prints as a blank outlined box.
        ev.Graphics.DrawString("", arialFont7, Brushes.Black, textRect, sFormat)
        ' Outlines start 2 units left of the text rectangle so the text does not touch the left
        ' border. This offset is repeated for every box on the card.
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ev.Graphics.DrawString("Localizador/Cuenta", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblNroCuenta.Text + " - RSV " + lblReservaNro.Text, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        Dim lblayab As String = Me.lblnrohab.Text
        Dim lblangla As String = ""
        leftMargin += ancho + 5
        ev.Graphics.DrawString("Room/Habitación", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblayab, arialFont8B, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ev.Graphics.DrawString("Rate/Tarifa", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblMonedaFact.Text + " " + lbltotcuenta1.Text, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 280
        ev.Graphics.DrawString("Cliente/Customer", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lbltitularReserva.Text, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 145
        ev.Graphics.DrawString("Prepared by/Preparado por", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(OperadorDiariodeTurno, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        ' In the second row, each caption takes two lines (Spanish, then English at topRef), so
        ' the value boxes start one caption height lower than in the first row.
        yPos += 30
        ancho = 100
        leftMargin = ev.MarginBounds.Left - 70

        ev.Graphics.DrawString("Fecha de llegada", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        Dim topRef As Integer = CInt(yPos + (arialFont6.GetHeight(ev.Graphics) + 1))
        ev.Graphics.DrawString("Arrive Day", arialFont6, Brushes.DarkGray, leftMargin, topRef)
        top = CInt(topRef + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblIngreso.Text, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ev.Graphics.DrawString("Fecha de Salida", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        ev.Graphics.DrawString("Departure Day", arialFont6, Brushes.DarkGray, leftMargin, topRef)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblSalida.Text, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 400
        ev.Graphics.DrawString("Nombre y apellidos /Name and surname", arialFont6, Brushes.DarkGray, leftMargin, topRef)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblnamehuesp.Text, arialFont8B, Brushes.Blue, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 30
        ev.Graphics.DrawString("ID Cust.", arialFont6, Brushes.DarkGray, leftMargin, topRef)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblidhuesp.Text, arialFont8B, Brushes.Blue, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        '''' ocupantes(3 titulos: Adultos, Niños, Infantes y 3 Cantidades)
        leftMargin += ancho + 5

        ' The occupant counts form a small column of three 12-high boxes stacked 13 units apart.
        ' The column starts 10 units above topRef so that it fits beside the taller name boxes.
        ' The count boxes sit 40 units right of their captions. With the earlier widths, the
        ' counts start at origin+690 and end at origin+740.
        topRef = topRef - 10
        Dim TamCant As Integer = leftMargin + 40
        ancho = 50
        ev.Graphics.DrawString("Adultos", arialFont6, Brushes.DarkGray, leftMargin, topRef)
        textRect = New Rectangle(TamCant, topRef, ancho, 12)
        ' The counter values are passed straight to DrawString and rely on implicit conversion to
        ' text.
        ev.Graphics.DrawString(nadultos.Value, arialFont8B, Brushes.Blue, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, TamCant - 2, topRef, ancho, 12)
        topRef = topRef + 13
        ev.Graphics.DrawString("Niños", arialFont6, Brushes.DarkGray, leftMargin, topRef)
        textRect = New Rectangle(TamCant, topRef, ancho, 12)
        ev.Graphics.DrawString(nkids.Value, arialFont8B, Brushes.Blue, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, TamCant - 2, topRef, ancho, 12)
        topRef = topRef + 13
        ev.Graphics.DrawString("Infantes", arialFont6, Brushes.DarkGray, leftMargin, topRef)
        textRect = New Rectangle(TamCant, topRef, ancho, 12)
        ev.Graphics.DrawString(ninfantes.Value, arialFont8B, Brushes.Blue, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, TamCant - 2, topRef, ancho, 12)

        ' The font returned by CambiarFuente replaces arialFont6, giving 5-point captions for the
        ' denser second row.
        arialFont6 = CambiarFuente(arialFont6, New Font("Arial", 5, FontStyle.Regular))

        '''' Buscando datos del titular ---------
        Dim lblaya As String = Me.lblcihuesp.Text
        ' Every detail defaults to "N/A", and the plate to "No Tiene", so the boxes still print
        ' something when no grid row matches.
        Dim ec As String = "N/A"
        Dim eda As String = "N/A"
        Dim nac As String = "N/A"
        Dim pro As String = "N/A"
        Dim plate As String = "No Tiene"
        Dim psai As String = "N/A"
        Dim dstad As String = "N/A"
        Dim dctudd As String = "N/A"
        Dim dstre As String = "N/A"

        ' The guest row is found by comparing Val of the displayed guest id with Val of column 15.
        ' The first match wins because of Exit For. Val turns non-numeric or empty text into 0, so
        ' an empty id matches any row whose column 15 also evaluates to 0.
        For i As Integer = 0 To Me.dbhuespedes.RowCount - 1
            If Val(lblidhuesp.Text) = Val(Me.dbhuespedes.Item(15, i).Value) Then
                ec = CStr(dbhuespedes.Item(9, i).Value)
                eda = CStr(dbhuespedes.Item(11, i).Value)
                nac = CStr(dbhuespedes.Item(8, i).Value)
                pro = CStr(dbhuespedes.Item(12, i).Value)
                psai = CStr(dbhuespedes.Item(6, i).Value)
                dstad = CStr(dbhuespedes.Item(17, i).Value)
                dctudd = CStr(dbhuespedes.Item(18, i).Value)
                dstre = CStr(dbhuespedes.Item(19, i).Value)
                Exit For
            End If
        Next

        '''' Buscando datos de laplaca del carro ---------
        If dbcars.RowCount > 0 Then
            ' Only the first row of dbcars is used, so when several vehicles are listed, just one
            ' plate appears on the card.
            plate = CStr(dbcars.Item(1, 0).Value)
        End If

        yPos += 40

        ''''NUEVO SEGUNDO BLOQUESITO DE DATOS

        ancho = 90
        ' Second row widths: 90, 90, 40, 120, 100, 90, 100 and 105, each followed by a 5-unit gap.
        ' That sums to 95+95+45+125+105+95+105+105 = 770, matching the first row.
        leftMargin = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("C.I. Passport/Id N.", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics) + 1)
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblaya, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ev.Graphics.DrawString("E.Civil/Marital State", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(ec, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 40
        ev.Graphics.DrawString("Edad/Age", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(eda, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 120
        ev.Graphics.DrawString("Nacionalidad/Nacionality", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(nac, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 100
        ev.Graphics.DrawString("Profesión/Occupation", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(pro, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 90
        ev.Graphics.DrawString("Placa vehiculo/Car Plate", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(plate, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 100
        ev.Graphics.DrawString("País/Country", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(psai, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 105
        ev.Graphics.DrawString("Teléfono/Phone", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lbltelhuesp.Text, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        ' Captions return to 6 points. Values also drop to 6 points from here on, so the long
        ' address fits in one 15-high box.
        arialFont6 = CambiarFuente(arialFont6, New Font("Arial", 6, FontStyle.Regular))
        ''''PARA EL  THIRD BLOQUESITO DE DATOS

        yPos += 25
        ' Third row: address 400, email 150 and city/state 210, each with its gap, again totaling
        ' 770.
        ancho = 400
        arialFont7 = CambiarFuente(arialFont7, New Font("Arial", 6, FontStyle.Regular))
        leftMargin = ev.MarginBounds.Left - 70

        ev.Graphics.DrawString("Dirección/Address", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(dstre, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 150

        ev.Graphics.DrawString("Correo/Email", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ev.Graphics.DrawString(lblemail.Text, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        leftMargin += ancho + 5
        ancho = 210

        ev.Graphics.DrawString("Ciudad/City - Estado/State", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics))
        textRect = New Rectangle(CInt(leftMargin), top, ancho, 15)
        ' City and state from the matched grid row are joined with " - "; when no row matched,
        ' this prints "N/A - N/A".
        ev.Graphics.DrawString(dctudd + " - " + dstad, arialFont7, Brushes.Black, textRect, sFormat)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, 15)

        ' The companions caption uses a larger 8-point bold font.
        arialFont6 = CambiarFuente(arialFont6, New Font("Arial", 8, FontStyle.Bold))
        yPos += 30
        ancho = 400

        leftMargin = ev.MarginBounds.Left - 70
        '''' capturando datos de las aosiciones'
        ev.Graphics.DrawString("Acompañantes/Partys", arialFont6, Brushes.DarkGray, leftMargin, yPos)

        ' The caption's vertical position is kept in topacompa so that the information-update box
        ' can later be drawn beside the companion list, starting at the same height.
        Dim topacompa As Integer = yPos
        top = CInt(yPos + arialFont6.GetHeight(ev.Graphics) + 1)
        ' The position advances by the height of arialFont8B, which has the same size and style as
        ' the caption font just set.
        yPos += arialFont8B.GetHeight(ev.Graphics)

        arialFont6 = CambiarFuente(arialFont6, New Font("Arial", 6, FontStyle.Bold))
        leftMargin = ev.MarginBounds.Left - 70

        ' The list header reuses the grid's own column titles. Columns sit at offsets 0, 240 and
        ' 290, and the second and third titles are cut to 10 and 20 characters so they fit those
        ' spacings.
        ev.Graphics.DrawString(dbhuespedes.Columns(1).HeaderText, arialFont6, Brushes.Black, leftMargin, yPos)
        leftMargin += 240
        ev.Graphics.DrawString(Strings.Left(dbhuespedes.Columns(2).HeaderText, 10), arialFont6, Brushes.Black, leftMargin, yPos)
        leftMargin += 50
        ev.Graphics.DrawString(Strings.Left(dbhuespedes.Columns(3).HeaderText, 20), arialFont6, Brushes.Black, leftMargin, yPos)

        yPos += arialFont6.GetHeight(ev.Graphics)
        arialFont7 = CambiarFuente(arialFont7, New Font("Arial", 6, FontStyle.Regular))
        ' Every row of dbhuespedes is listed, including the main guest's row. Each row is framed
        ' in a 401-wide rectangle and moves yPos down by one line plus 1 unit. The name is
        ' left-aligned in a 230-wide rectangle so it wraps instead of overlapping the next column.
        For i As Integer = 0 To Me.dbhuespedes.RowCount - 1
            leftMargin = ev.MarginBounds.Left - 70
            ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, yPos - 1, ancho + 1, arialFont6.GetHeight(ev.Graphics))
            textRect = New Rectangle(CInt(leftMargin), CInt(yPos), 230, CInt(arialFont6.GetHeight(ev.Graphics) + 1))

            ev.Graphics.DrawString(CStr(Me.dbhuespedes.Item(1, i).Value), arialFont7, Brushes.Black, textRect, sFormat2)
            leftMargin += 240
            ev.Graphics.DrawString(Strings.Left(CStr(dbhuespedes.Item(2, i).Value), 10), arialFont7, Brushes.Black, leftMargin, yPos)
            leftMargin += 50
            ev.Graphics.DrawString(Strings.Left(CStr(dbhuespedes.Item(3, i).Value), 20), arialFont7, Brushes.Black, leftMargin, yPos)

            yPos += arialFont7.GetHeight(ev.Graphics) + 1
        Next

        '''' Dibujando el area de datos a ser actualizardos
        ''''PARA EL  ULTIMO BLOQUESITO DE DATOS
        '''' Dibujando el area de datos a ser actualizardos

        leftMargin = ev.MarginBounds.Left - 70
        ' The update box goes to the right of the 400-wide companion area, at origin+405. Its
        ' width of 365 ends it at origin+770 like the rows above. Its height is seven text lines,
        ' and six lines of handwriting prompts are written inside it.
        yPos += arialFont7.GetHeight(ev.Graphics) + 4
        leftMargin += ancho + 5
        ancho = 365
        ev.Graphics.DrawString("Actualización de Datos/Information Update", arialFont6, Brushes.DarkGray, leftMargin, topacompa)
        top = CInt(topacompa + arialFont6.GetHeight(ev.Graphics) + 1)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, top, ancho, arialFont7.GetHeight(ev.Graphics) * 7)
        ev.Graphics.DrawString("Dirección/Address:__________________________________________________________", arialFont7, Brushes.Black, leftMargin, top)
        top = CInt(top + arialFont7.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("_________________________________________________________________________", arialFont7, Brushes.Black, leftMargin, top)
        top = CInt(top + arialFont7.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("_________________________________________________________________________", arialFont7, Brushes.Black, leftMargin, top)
        top = CInt(top + arialFont7.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("_________________________________________________________________________", arialFont7, Brushes.Black, leftMargin, top)
        top = CInt(top + arialFont7.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("Telefono/Phone:____________________________________________________________", arialFont7, Brushes.Black, leftMargin, top)
        top = CInt(top + arialFont7.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("Correo/Email:______________________________________________________________", arialFont7, Brushes.Black, leftMargin, top)

        ' The next section must clear whichever is taller: the companion list (yPos) or the update
        ' box's last prompt line (top). For example, with yPos at 350 and top at 380, it starts at
        ' 400; with yPos at 420 and top at 380, it starts at 440.
        If yPos < top Then
            yPos = CInt(top + 20)
        Else
            yPos += 20
        End If
        leftMargin = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("REGLAMENTO PARA EL USO DE LAS INSTALACIONES DEL HOTEL / REGULATION OF USE THE FACILITIES AT HOTEL", arialFont6, Brushes.DarkGray, leftMargin, yPos)
        yPos += arialFont6.GetHeight(ev.Graphics) + 3

        arialFont7 = CambiarFuente(arialFont7, New Font("Arial", 5, FontStyle.Regular))

        ' The rules text comes from a file beside the installation. An empty result, whether the
        ' file is missing, empty or unreadable, is replaced by a notice naming the expected file
        ' name and folder.
        Dim ContratoOK As String = LeerContrato("Reglamento.txt")
        If ContratoOK = "" Then
            ContratoOK = "Reglamento o Clausulas No Disponible (Poner reglamento en archivo don Nombre 'Reglamento.txt' en la ruta: '...DordaBex Hotel\Sede\Servicios')"
        End If

        Dim maXx As Integer = 770
        ' The rules are wrapped to 770 units inside a 500-high box in 5-point text. Because
        ' sFormat2 has NoClip, long text can run below the box outline instead of being cut off.
        textRect = New Rectangle(CInt(leftMargin), CInt(yPos), maXx, CInt(500))
        ev.Graphics.DrawString(ContratoOK, arialFont7, Brushes.Black, textRect, sFormat2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, yPos, maXx, 500)


        '''' FIRMA
        yPos += 525
        Dim arialFont8N As New Font("Arial", 8, FontStyle.Regular)
        textRect = New Rectangle(CInt(leftMargin), CInt(yPos), maXx, CInt(arialFont8N.GetHeight(ev.Graphics) + 3))
        ' The signature caption is right-aligned across the 770 width. Its trailing spaces pull
        ' the visible text slightly in from the right edge.
        ev.Graphics.DrawString("Firma y Fecha / Signature and Date            ", arialFont8N, Brushes.Blue, textRect, Format)
        yPos += arialFont8N.GetHeight(ev.Graphics) + 10
        '''' capturando datos del detalle'
        yPos += arialFont8N.GetHeight(ev.Graphics) + 5

        yPos += arialFont8N.GetHeight(ev.Graphics) + 10
        Dim pieFont As New Font("Arial", 6, FontStyle.Regular)
        ' The footer is placed 20 units below the bottom margin bound, regardless of how far yPos
        ' has advanced.
        ev.Graphics.DrawString("Sistemas DordaBex - Hotel  Versión 1.0.29 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", pieFont, Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)
        pieFont.Dispose()
        arialFont.Dispose()
        arialFont8B.Dispose()
        ' arialFont6 and arialFont7 are disposed as whatever fonts CambiarFuente last returned for
        ' them.
        arialFont6.Dispose()
        arialFont7.Dispose()
        arialFont8N.Dispose()
        Format.Dispose()
        sFormat.Dispose()
        sFormat2.Dispose()
        ' The card is always a single page, so anything laid out below the page edge is not
        ' continued onto another page.
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Builds the path from RutaMain, EmpFolder and the "Servicios" folder, then returns the whole
    ''' file as UTF-8 text. Each line gets CRLF appended, so the result ends with a line break. A
    ''' missing file or any read error returns an empty string, which the caller treats as "no
    ''' rules".
    ''' </summary>
    Private Function LeerContrato(Ncontrat As String) As String
        Dim SearchFile As String = RutaMain.ToString & EmpFolder & "Servicios\" & Ncontrat
        Dim Listat As String = ""
        If My.Computer.FileSystem.FileExists(SearchFile) = False Then
            Return Listat
        Else
            Try
                Dim fichero As New IO.StreamReader(SearchFile, System.Text.Encoding.UTF8)
                Dim lineaTexto As String = ""
                ' Reads until ReadLine returns Nothing. A blank line in the file returns an empty
                ' string rather than Nothing, so it is kept as an empty line in the result.
                Do
                    lineaTexto = fichero.ReadLine
                    If lineaTexto IsNot Nothing Then
                        Listat += lineaTexto & vbCrLf
                    End If
                Loop Until lineaTexto Is Nothing
                fichero.Close()
                fichero.Dispose()
                Return Listat
            Catch ex As Exception
                Return ""
            End Try
        End If
    End Function
    ''' <summary>
    ''' Rewrites the stay record in hostinhab for every row whose hidcta equals idcuenta: the hosted
    ''' flag, both dates and the room number. Dates are converted by FechaDateTimeYYYYMMDDHHmmSS
    ''' before being placed in quotes. The result is simply whether CrearVarios reported success.
    ''' </summary>
    Friend Function UpdateCheckOutHuespedInCtaHabita(idcuenta As Integer, nroHab As String, NdateIngreso As String, NdateEgreso As String, EstaHospedado As Boolean) As Boolean
        ' A Nothing room number becomes an empty string before escaping. The Boolean concatenates
        ' as True or False, which MySQL reads as boolean literals.
        If CrearVarios("update hostinhab set hhospedado=" & EstaHospedado & ",hfecharegistro='" & FechaDateTimeYYYYMMDDHHmmSS(NdateIngreso) & "',hfechasalida='" & FechaDateTimeYYYYMMDDHHmmSS(NdateEgreso) & "',hnrohab='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(nroHab, "")) & "' where hidcta=" & idcuenta, 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the reservation has at least one cuentavinc row and every such row
    ''' has cone equal to 1. For example, rows with cone 1, 1, 0 give a count of 2 against 3 rows,
    ''' so the result is False. A reservation number of 0 returns False without querying the
    ''' database.
    ''' </summary>
    Private Function VerificarSiestaactaParaDejarEnUso(dinu As Integer) As Boolean
        If dinu = 0 Then Return False
        ' Uses the shared connection, command, adapter and MyData table. Any other code using
        ' these same objects at the same time would interfere with this query.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Try
                MyData = New DataTable
                MyCommand.Connection = CoN
                Dim wri As String = ""
                ' A negative reservation number adds no WHERE clause, so the check then runs over
                ' every row of cuentavinc.
                If dinu > 0 Then
                    wri = " where cidreserva=" & dinu
                End If
                ' The ORDER BY does not affect the result, since only the count of cone=1 rows is
                ' compared with the total row count.
                MyCommand.CommandText = "select cone from cuentavinc" & wri & " order by cdatestart asc;"
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim MiOK As Boolean = False
                If MyData.Rows.Count > 0 Then
                    Dim Contar, con As Integer
                    con = 0
                    For Contar = 0 To MyData.Rows.Count - 1
                        ' Val of the text form lets a NULL or non-numeric cone count as 0, so such
                        ' a row makes the check fail.
                        Dim cone As Integer = Val(MyData.Rows(Contar).Item("cone").ToString)
                        If cone = 1 Then con += cone
                    Next
                    If con = MyData.Rows.Count Then
                        MiOK = True
                    End If
                End If
                ' The connection is closed on both the success path and the exception path before
                ' returning.
                CN_Close(CoN)
                Return MiOK
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        Else
            Return False
        End If

    End Function

End Class
