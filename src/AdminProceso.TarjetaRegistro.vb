' Lays out and prints a one-page guest registration card from the data already loaded on this
' form, and also handles a notice-flashing timer and a menu command that forces an applied account
' back into editing. The print handler reads the reservation grid, the guest grid, the car grid
' and several labels, and draws them as rows of captioned boxes whose x positions add up to 770
' units across. After the boxes it prints a companions list, a blank update box, and regulations
' text loaded through LeerContrato. The force-edit handler runs a confirmation and Seguro, then
' calls ChangueStatusProcessIni and reloads the account with FindCuentaLocal.
Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintPage handler that draws the whole card top to bottom on a single page. Every row
    ''' restarts at the left edge minus 70 and moves right by each box width plus a 5-unit gap. The
    ''' header row, for example, puts boxes of 80, 80, 80, 80, 280 and 145 at offsets 0, 85, 170,
    ''' 255, 340 and 625, so it ends at 770, the same width as the regulations box further down.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim prfont As New Font("Arial", 12, FontStyle.Bold)
        Dim prfontb As New Font("Arial", 8, FontStyle.Bold)
        Dim prfont5 As New Font("Arial", 6, FontStyle.Regular)
        Dim prfont7 As New Font("Arial", 7, FontStyle.Regular)
        ' The drawing starts 70 units above and to the left of the margin rectangle, so the card
        ' uses more of the sheet than the margins allow.
        Dim yy As Single = ev.MarginBounds.Top - 70
        Dim xx As Single = ev.MarginBounds.Left - 70
        Dim r As Rectangle

        ' Despite their names, format is right-aligned (Far) and formatDerecho is left-aligned
        ' (Near). Both NoClip formats let text run past its layout rectangle instead of being cut
        ' off.
        Dim format As New StringFormat
        Dim formatCentrado As New StringFormat(StringFormatFlags.NoClip)
        Dim formatDerecho As New StringFormat(StringFormatFlags.NoClip)
        formatCentrado.Alignment = StringAlignment.Center
        formatDerecho.Alignment = StringAlignment.Near
        format.Alignment = StringAlignment.Far

        Dim myop As New Facturacion
        ' TituloReportes draws the report heading and returns a y position; the card continues 10
        ' units below it.
        yy = myop.TituloReportes(ev, yy, xx, 1, 0, 0, Page1, 1) + 10

        r = New Rectangle(xx, yy, ev.MarginBounds.Width + 155, 20)
        ev.Graphics.DrawString("TARJETA DE REGISTRO /  REGISTRATION CARD", prfont, Brushes.Blue, r, formatCentrado)

        yy += prfont.GetHeight(ev.Graphics) + 10

        ev.Graphics.DrawString("Socio/Membresía", prfont5, Brushes.DarkGray, xx, yy)
        'Caja2
        Dim yy2 As Integer = yy + (prfont5.GetHeight(ev.Graphics) + 1)
        Dim widthcolumn As Integer = 80
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString("", prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5

        ev.Graphics.DrawString("Localizador", prfont5, Brushes.DarkGray, xx, yy)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString("", prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        Dim vv1 As String = ""
        Dim vv3 As String = ""
        ' Joins every reservation row into one comma-separated string, with no separator after the
        ' last item. Rooms from column 0 go into vv1, and columns 4 and 5 (joined by a space) go
        ' into vv3. For two rows with rooms 101 and 102, vv1 becomes "101, 102". With no rows,
        ' both strings stay empty and the boxes print blank.
        For y As Integer = 0 To dbreser.RowCount - 1
            vv1 &= dbreser.Item(0, y).Value
            If y < dbreser.RowCount - 1 Then vv1 &= ", "
            vv3 &= dbreser.Item(4, y).Value & " " & dbreser.Item(5, y).Value
            If y < dbreser.RowCount - 1 Then vv3 &= ", "
        Next

        xx += widthcolumn + 5

        ev.Graphics.DrawString("Room/Habitación", prfont5, Brushes.DarkGray, xx, yy)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ' Every box is drawn 2 units left of its text rectangle so the border does not touch the
        ' centred text.
        ev.Graphics.DrawString(vv1, prfontb, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)

        xx += widthcolumn + 5

        ev.Graphics.DrawString("Rate/Tarifa", prfont5, Brushes.DarkGray, xx, yy)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vv3, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)

        xx += widthcolumn + 5
        widthcolumn = 280

        ev.Graphics.DrawString("Cliente/Customer", prfont5, Brushes.DarkGray, xx, yy)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(lblnombreCliente.Text, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)

        xx += widthcolumn + 5
        widthcolumn = 145

        ev.Graphics.DrawString("Prepared by/Preparado por", prfont5, Brushes.DarkGray, xx, yy)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(OperadorDiariodeTurno, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)

        '<doble linea>
        yy = yy + 30
        ' Second row: each caption takes two lines (Spanish, then English at yy5), and the value
        ' boxes sit below the second line.
        widthcolumn = 80
        xx = ev.MarginBounds.Left - 70

        ev.Graphics.DrawString("Fecha de llegada", prfont5, Brushes.DarkGray, xx, yy)
        Dim yy5 As Integer = yy + (prfont5.GetHeight(ev.Graphics) + 1)
        ev.Graphics.DrawString("Arrive Day", prfont5, Brushes.DarkGray, xx, yy5)
        yy2 = yy5 + prfont5.GetHeight(ev.Graphics)

        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(date1.Text, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5

        ev.Graphics.DrawString("Fecha de Salida", prfont5, Brushes.DarkGray, xx, yy)
        ev.Graphics.DrawString("Departure Day", prfont5, Brushes.DarkGray, xx, yy5)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(date2.Text, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 460


        ev.Graphics.DrawString("Nombre y apellidos /Name and surname", prfont5, Brushes.DarkGray, xx, yy5)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(lblnamehuesp.Text, prfontb, Brushes.Blue, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5

        widthcolumn = 30

        ev.Graphics.DrawString("ID Cust.", prfont5, Brushes.DarkGray, xx, yy5)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(lblidhuesp.Text, prfontb, Brushes.Blue, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5

        ' The occupant counts stack three 12-high boxes, 13 units apart. They start 10 units above
        ' the second caption line, 40 units right of their labels, and fill the last 50 units of
        ' the 770-wide row.
        yy5 -= 10
        Dim xx2 As Integer = xx + 40
        widthcolumn = 50
        ev.Graphics.DrawString("Adultos", prfont5, Brushes.DarkGray, xx, yy5)
        r = New Rectangle(xx2, yy5, widthcolumn, 12)
        ev.Graphics.DrawString(nadultos.Value, prfontb, Brushes.Blue, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx2 - 2, yy5, widthcolumn, 12)

        yy5 += 13

        ev.Graphics.DrawString("Niños", prfont5, Brushes.DarkGray, xx, yy5)
        r = New Rectangle(xx2, yy5, widthcolumn, 12)
        ev.Graphics.DrawString(nkids.Value, prfontb, Brushes.Blue, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx2 - 2, yy5, widthcolumn, 12)

        yy5 += 13

        ev.Graphics.DrawString("Infantes", prfont5, Brushes.DarkGray, xx, yy5)
        r = New Rectangle(xx2, yy5, widthcolumn, 12)
        ev.Graphics.DrawString("01x", prfontb, Brushes.Blue, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx2 - 2, yy5, widthcolumn, 12)
        ' From here the captions use a smaller font; the variable is rebound several more times
        ' below, and the Dispose calls at the end act on whatever font it holds by then.
        prfont5 = CambiarFuente(prfont5, New Font("Arial", 5, FontStyle.Regular))


        ' The personal fields default to "N/A" (the car plate to "No Tiene"), so a guest missing
        ' from the grid still gets a complete card.
        Dim vRIForCi As String = lblcihuesp.Text
        Dim vElCivil As String = "N/A"
        Dim vNage As String = "N/A"
        Dim vNacion As String = "N/A"
        Dim vProfe As String = "N/A"
        Dim vVehicu As String = "No Tiene"
        Dim vCountry As String = "N/A"
        Dim vSeccion As String = "N/A"
        Dim vSeccion2 As String = "N/A"
        Dim vSeccion4 As String = "N/A"
        ' Finds the first dbhuespedes row whose column 15 matches the guest id label, comparing
        ' with Val so "0012" matches 12. Later matching rows are ignored because of Exit For.
        For t As Integer = 0 To dbhuespedes.RowCount - 1
            If Val(lblidhuesp.Text) = Val(dbhuespedes.Item(15, t).Value) Then
                vElCivil = dbhuespedes.Item(9, t).Value
                vNage = dbhuespedes.Item(11, t).Value
                vNacion = dbhuespedes.Item(8, t).Value
                vProfe = dbhuespedes.Item(12, t).Value
                vCountry = dbhuespedes.Item(6, t).Value
                vSeccion = dbhuespedes.Item(17, t).Value
                vSeccion2 = dbhuespedes.Item(18, t).Value
                vSeccion4 = dbhuespedes.Item(19, t).Value
                Exit For
            End If
        Next
        ' Only the first row of the car grid is used, taking the plate from column 1.
        If dbcars.RowCount > 0 Then vVehicu = dbcars.Item(1, 0).Value

        yy += 40

        ' Third row widths 90, 90, 40, 120, 100, 90, 100 and 105, plus 5-unit gaps, also total
        ' 770.
        widthcolumn = 90
        xx = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("C.I. Passport/Id N.", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics) + 1
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vRIForCi, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5

        ev.Graphics.DrawString("E.Civil/Marital State", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vElCivil, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 40

        ev.Graphics.DrawString("Edad/Age", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vNage, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 120

        ev.Graphics.DrawString("Nacionalidad/Nacionality", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vNacion, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 100

        ev.Graphics.DrawString("Profesión/Occupation", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vProfe, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 90

        ev.Graphics.DrawString("Placa vehiculo/Car Plate", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vVehicu, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 100

        ev.Graphics.DrawString("País/Country", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vCountry, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 105

        ev.Graphics.DrawString("Teléfono/Phone", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(lbltelhuesp.Text, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)

        prfont5 = CambiarFuente(prfont5, New Font("Arial", 6, FontStyle.Regular))

        yy += 25
        ' Address row: 400 + 5 + 150 + 5 + 210 again reaches 770. City and state are printed
        ' together as "city - state".
        widthcolumn = 400

        prfont7 = CambiarFuente(prfont7, New Font("Arial", 6, FontStyle.Regular))
        xx = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Dirección/Address", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vSeccion4, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 150

        ev.Graphics.DrawString("Correo/Email", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(lblemailcliente.Text, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)
        xx += widthcolumn + 5
        widthcolumn = 210

        ev.Graphics.DrawString("Ciudad/City - Estado/State", prfont5, Brushes.DarkGray, xx, yy)
        yy2 = yy + prfont5.GetHeight(ev.Graphics)
        r = New Rectangle(xx, yy2, widthcolumn, 15)
        ev.Graphics.DrawString(vSeccion2 & " - " & vSeccion, prfont7, Brushes.Black, r, formatCentrado)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, 15)

        prfont5 = CambiarFuente(prfont5, New Font("Arial", 8, FontStyle.Bold))
        yy += 30
        widthcolumn = 400

        xx = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Acompañantes/Partys", prfont5, Brushes.DarkGray, xx, yy)
        ' yy6 keeps the top of the companions block so the update box can be drawn beside it
        ' afterwards at the same height.
        Dim yy6 As Integer = yy
        yy2 = yy + prfont5.GetHeight(ev.Graphics) + 1
        yy += prfontb.GetHeight(ev.Graphics)
        prfont5 = CambiarFuente(prfont5, New Font("Arial", 6, FontStyle.Bold))
        xx = ev.MarginBounds.Left - 70
        ' The column headers come straight from grid columns 1 to 3, with the second and third cut
        ' to 10 and 20 characters so they fit the fixed 240 and 50 offsets.
        ev.Graphics.DrawString(dbhuespedes.Columns(1).HeaderText, prfont5, Brushes.Black, xx, yy)
        xx += 240
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbhuespedes.Columns(2).HeaderText, 10), prfont5, Brushes.Black, xx, yy)
        xx += 50
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbhuespedes.Columns(3).HeaderText, 20), prfont5, Brushes.Black, xx, yy)
        yy += prfont5.GetHeight(ev.Graphics)
        prfont7 = CambiarFuente(prfont7, New Font("Arial", 6, FontStyle.Regular))

        ' Prints one line per row of dbhuespedes, including the main guest. Each line has a
        ' 401-wide border, the name wrapped into a 230-wide rectangle, and the other two columns
        ' truncated like their headers. With no rows, only the headers appear.
        For x As Integer = 0 To dbhuespedes.RowCount - 1
            xx = ev.MarginBounds.Left - 70

            ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy - 1, widthcolumn + 1, prfont5.GetHeight(ev.Graphics))
            r = New Rectangle(xx, yy, 230, prfont5.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawString(dbhuespedes.Item(1, x).Value, prfont7, Brushes.Black, r, formatDerecho)

            xx += 240
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbhuespedes.Item(2, x).Value, 10), prfont7, Brushes.Black, xx, yy)
            xx += 50
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbhuespedes.Item(3, x).Value, 20), prfont7, Brushes.Black, xx, yy)

            yy += prfont7.GetHeight(ev.Graphics) + 1

        Next

        xx = ev.MarginBounds.Left - 70

        yy += prfont7.GetHeight(ev.Graphics) + 4

        ' The update box starts 405 units from the left, just past the 400-wide companions column,
        ' and is 365 wide, so it also ends at 770.
        xx += widthcolumn + 5
        widthcolumn = 365
        ev.Graphics.DrawString("Actualización de Datos/Information Update", prfont5, Brushes.DarkGray, xx, yy6)
        yy2 = yy6 + prfont5.GetHeight(ev.Graphics) + 1
        ' The border is seven small-font lines tall, which leaves room for the six blank lines
        ' printed inside it.
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy2, widthcolumn, prfont7.GetHeight(ev.Graphics) * 7)
        ev.Graphics.DrawString("Dirección/Address:__________________________________________________________", prfont7, Brushes.Black, xx, yy2)
        yy2 += prfont7.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("_________________________________________________________________________", prfont7, Brushes.Black, xx, yy2)
        yy2 += prfont7.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("_________________________________________________________________________", prfont7, Brushes.Black, xx, yy2)
        yy2 += prfont7.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("_________________________________________________________________________", prfont7, Brushes.Black, xx, yy2)
        yy2 += prfont7.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Telefono/Phone:____________________________________________________________", prfont7, Brushes.Black, xx, yy2)
        yy2 += prfont7.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Correo/Email:______________________________________________________________", prfont7, Brushes.Black, xx, yy2)

        ' The regulations start 20 units below whichever is lower: the end of the companions list
        ' or the last line of the update box.
        If yy < yy2 Then yy = yy2 + 20 Else : yy += 20
        xx = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("REGLAMENTO PARA EL USO DE LAS INSTALACIONES DEL HOTEL / REGULATION OF USE THE FACILITIES AT HOTEL", prfont5, Brushes.DarkGray, xx, yy)
        yy += prfont5.GetHeight(ev.Graphics) + 3

        prfont7 = CambiarFuente(prfont7, New Font("Arial", 5, FontStyle.Regular))
        ' An empty result, from a missing file, an unreadable file or an empty file, is replaced
        ' by a fixed notice so the box is never printed blank.
        Dim TextoR As String = LeerContrato("Reglamento.txt")
        If TextoR = "" Then TextoR = "Reglamento o Clausulas No Disponible (Poner reglamento en archivo don Nombre 'Reglamento.txt' en la ruta: '...DordaBex Hotel\Sede\Servicios')"
        Dim xw As Integer = 770
        Dim rectReglamento As New Rectangle(xx, yy, xw, 500)

        ' The text wraps to the 770-wide box. Because this format has NoClip, lines beyond the
        ' 500-unit height are not cut off and could spill below the border.
        ev.Graphics.DrawString(TextoR, prfont7, Brushes.Black, rectReglamento, formatDerecho)
        ev.Graphics.DrawRectangle(Pens.Gray, xx - 2, yy, xw, 500)

        ' 525 is the 500-unit box plus a 25-unit gap before the signature line.
        yy += 525

        prfontb = CambiarFuente(prfontb, New Font("Arial", 8, FontStyle.Regular))
        r = New Rectangle(xx, yy, xw, prfontb.GetHeight(ev.Graphics) + 3)
        ' The right-aligned format pushes the signature caption toward the right edge of the
        ' 770-wide strip.
        ev.Graphics.DrawString("Firma y Fecha / Signature and Date            ", prfontb, Brushes.Blue, r, format)

        yy += prfontb.GetHeight(ev.Graphics) + 10
        yy += prfontb.GetHeight(ev.Graphics) + 5

        yy += prfontb.GetHeight(ev.Graphics) + 10


        Dim prfontPie As New Font("Arial", 6, FontStyle.Regular)
        ' The footer is placed relative to the bottom margin, not to yy, so it sits at the same
        ' spot however much was printed above.
        ev.Graphics.DrawString("Sistemas DordaBex - Hotel  Versión 1.0.28 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", prfontPie, Brushes.Black, xx, ev.MarginBounds.Bottom + 20)
        prfontPie.Dispose()
        prfont.Dispose()
        prfontb.Dispose()
        prfont5.Dispose()
        prfont7.Dispose()
        format.Dispose()
        formatCentrado.Dispose()
        formatDerecho.Dispose()
        ' Setting this to False ends the print job after this page, so any content beyond the
        ' sheet is lost rather than continued.
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Returns the whole named file as text, read as UTF-8, with each line followed by vbNewLine.
    ''' It returns an empty string if the file is missing or if any exception occurs while reading.
    ''' </summary>
    Private Function LeerContrato(ByVal Ncontrat As String) As String
        ' The path is built by plain concatenation, so RutaMain and EmpFolder must already end
        ' with a path separator for this to form a valid path.
        Dim rutan As String = RutaMain.ToString & EmpFolder & "Servicios\" & Ncontrat
        Dim dato As String = ""
        If My.Computer.FileSystem.FileExists(rutan) = False Then Return dato
        Try
            Dim objReader As New System.IO.StreamReader(rutan, System.Text.Encoding.UTF8)
            Dim linea As String = ""
            Do
                linea = objReader.ReadLine()
                ' ReadLine returns Nothing at end of file. That both ends the loop and stops a
                ' trailing empty line from being appended.
                If linea IsNot Nothing Then dato &= linea & vbNewLine
            Loop Until linea Is Nothing
            objReader.Close()
            objReader.Dispose()
            Return dato
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Flashes lblinforma1 between red and blue, counting ticks in Timer1.Tag. On the 20th tick
    ''' (ten full red/blue cycles) it sets the label to black, stops the timer and resets the
    ''' counter, so the next run starts fresh.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If lblinforma1.ForeColor = Color.Red Then lblinforma1.ForeColor = Color.Blue Else lblinforma1.ForeColor = Color.Red
        ' CInt turns an unset Tag (Nothing) into 0, so the first tick counts as 1.
        Timer1.Tag = CInt(Timer1.Tag) + 1
        If Timer1.Tag = 20 Then
            lblinforma1.ForeColor = Color.Black
            Timer1.Enabled = False
            Timer1.Tag = 0
        End If
    End Sub
    Private Sub ForzarEdiciónPorErrorToolStripMenuItem_Click(sender As Object,
                                                             e As EventArgs) _
                                                             Handles mnuForzar.Click
        ' Only accounts whose status label reads exactly "Aplicada" can be forced; every other
        ' status returns without a prompt.
        If lblstatus.Text <> "Aplicada" Then Exit Sub
        Dim optb As Short = MsgBox("¿Confirme que desea forzar la edición de esta cuenta por proceso en error?", MsgBoxStyle.Question +
                                   MsgBoxStyle.YesNo, "Forzar edición de cuenta")
        If optb = vbNo Then Return
        ' Seguro is called with code 111 and a description naming the account, and the handler
        ' continues only if HRespA is True afterwards.
        Seguro(111, "Forzar edición de cuenta " & lblidcta.Text)
        If HRespA = False Then Exit Sub
        Dim cuanto As Short = 0
        ' The menu item is disabled before the status change and stays disabled whether or not the
        ' change succeeds.
        mnuForzar.Enabled = False
        ' If either hour is undefined, both hours are overwritten with the current time as four
        ' digits, e.g. "14:35:20" becomes "143520" and then "1435".
        If lblhingreso.Text = "No Definido" Or lblhsalida.Text = "No Definido" Then
            lblhingreso.Text = Microsoft.VisualBasic.
                Left(Main.LblHora.Text.Replace(":", ""), 4)
            lblhsalida.Text = Microsoft.VisualBasic.
                Left(Main.LblHora.Text.Replace(":", ""), 4)
        End If
        ' The account id, the total label text and both hours are passed together with the fixed
        ' values 1 and 0. The account is reloaded and a success message shown only when the call
        ' returns True; otherwise nothing else happens.
        If ChangueStatusProcessIni(Val(lblidcta.Text), 1, lbltotaltodo.Text,
                                   lblhingreso.Text,
                                   lblhsalida.Text, 0) Then


            FindCuentaLocal(Val(lblidcta.Text))
            MsgBox("Cuenta forzada a edición Satisfactoriamente",
                   MsgBoxStyle.Information, "forzado Satisfactorio")

        End If

    End Sub

End Class
