' Prints a one-page reservation sheet from the values currently shown on the reservations form,
' and also holds a print-all toolbar handler, a schedule-dialog handler and a room-picture loader.
' The print handler keeps a single running vertical position, `fila`, which moves down after every
' line it draws. Each section starts with a small blue caption and then a run of label/value rows:
' grey labels end at one x position, black values start just to the right, and a grey vertical
' divider between them spans the section. The two grids are copied cell by cell into fixed-width
' columns, and a footer line is drawn last.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D


Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' PrintPage handler that lays out the whole reservation in one pass, reading only the form's
    ''' controls and the two grids. It does no database access. Every field follows the same steps:
    ''' choose a bold label font, draw the label right-aligned, switch to a regular font, draw the
    ''' value, then add the value font's height plus a small gap to `fila`. A row's height therefore
    ''' comes from the value font, not the label font.
    ''' </summary>
    Private Sub ImprimeReservaciones(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim printFont As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        ' This 8 pt bold font is replaced before its first use; `printFont1` is reassigned before
        ' most drawing steps, so each label and value gets its own size and weight.
        Dim printFont1 As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' Running top coordinate for the next line, in the same units as `MarginBounds`. Nothing
        ' resets it, so every step builds on the one before.
        Dim fila As Single
        'TAMAÑO DE LAS COLUMNAS
        Dim TX1 As Single = ev.MarginBounds.Top - 70
        ' Both origins sit 70 units outside the margins. With 100-unit margins, `TX1` and `TX2`
        ' are both 30. The table code later moves `TX2` right cell by cell and resets it to this
        ' value.
        Dim TX2 As Single = ev.MarginBounds.Left - 70

        ' When text is drawn at a point rather than in a rectangle, Far alignment makes the text
        ' end at the given x. This is how every label lines up against one right edge.
        Dim format As New StringFormat() ' FORMATO DEL TEXTO
        Dim format2 As New StringFormat(StringFormatFlags.NoClip) ' FORMATO DEL TEXTO CON CENTRADO SIN RECORTE EN AMBOS SENTIDOS
        Dim format1 As New StringFormat(StringFormatFlags.NoClip) 'FORMATO PARA ALINEACION A LA IZQUIERDA
        format2.Alignment = StringAlignment.Center 'CENTRADO
        format1.Alignment = StringAlignment.Near 'ALINEACION A LA IZQ
        format.Alignment = StringAlignment.Far ' A LA DERECHA
        Dim fact As New Facturacion

        ' The caller supplies the page, the two origins and other fixed arguments. The returned
        ' value is used as the y where the body starts, plus a 10-unit gap.
        fila = fact.TituloReportes(ev, TX1, TX2, 0, 0, 0, Page1, 1) + 10

        ' The title box starts at `TX2` and is the margin width plus 155 wide, so `format2`
        ' centres the text across it. For example, with width 650 and `TX2` 30 the box runs from x
        ' 30 to 835.
        Dim rec1 As New Rectangle(TX2, fila, ev.MarginBounds.Width + 155, 20)
        ev.Graphics.DrawString("RESERVACION NRO. " & lblidreserva.Text, printFont, Brushes.Blue, rec1, format2)

        ' Moves below the 12 pt title and adds 15 units of space before the header lines.
        fila = fila + printFont.GetHeight(ev.Graphics) + 15

        'FECHA DE EMISION
        printFont1 = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ' Right-aligned at x = margin width + 160, for example 810 when the width is 650. Both
        ' header lines use this x, so their right ends line up.
        ev.Graphics.DrawString("Fecha de Proceso de Reserva (Booking Process)  " & lblfechareserva.Text, printFont1, Brushes.Gray, ev.MarginBounds.Width + 160, fila, format)
        fila = fila + printFont1.GetHeight(ev.Graphics)
        printFont1 = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ' `fila` is not advanced after the operator line. The blue caption drawn next therefore
        ' shares this row, at the left edge.
        ev.Graphics.DrawString("Operador de Turno de Reservaciones " & lbloperador.Text, printFont1, Brushes.Gray, ev.MarginBounds.Width + 160, fila, format)

        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Datos de Check-IN y Check-Out", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)
        ' `fillinea` marks the top of the current section and `filnea2` its bottom. The divider
        ' drawn between them at `TX2 + 155` separates labels, which end at `TX2 + 150`, from
        ' values, which start at `TX2 + 160`. With `TX2` = 30 these are at 180, 185 and 190.
        Dim fillinea As Integer = fila
        Dim filnea2 As Integer = fila

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' Label and value share the same `fila`. The label grows leftward from `TX2 + 150` and the
        ' value grows rightward from `TX2 + 160`.
        ev.Graphics.DrawString("Fecha de Ingreso (IN):", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(date1.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Fecha de Egreso (OUT)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(date2.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawString("Vencimiento (Booking Expiration)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(date1.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Total de Noches (Nights)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(lbltnoches.Text, printFont1, Brushes.Black, TX2 + 160, fila)


        ' Adds an extra 4 units below the nights row so the section ends with a little space
        ' before the divider is closed.
        fila = fila + printFont1.GetHeight(ev.Graphics) + 4
        filnea2 = fila
        ' The divider covers only this section's rows, from `fillinea` down to the current `fila`.
        ev.Graphics.DrawLine(Pens.Gray, TX2 + 155, fillinea, TX2 + 155, filnea2)

        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Datos del Cliente a Facturar - Contratante (Customer Data)", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)
        ' Starts the customer section's divider below its caption, so the line never crosses a
        ' caption.
        fillinea = fila

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Cédula - Pasaporte (ID)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' Customer fields are printed in upper case. An empty text box simply leaves the value
        ' cell blank.
        ev.Graphics.DrawString(UCase(txtci.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre (Customer Name)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtnombre.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Teléfono (Phone)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txttelcliente.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Correo (Email)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtemailcliente.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Dirección (Address)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' A layout rectangle makes the address wrap inside a box that is two value-lines tall and
        ' `MarginBounds.Width - TX2` wide (620 for width 650 and `TX2` 30). Text beyond two lines
        ' falls outside the box and is clipped.
        Dim rec1_ As New Rectangle(TX2 + 160, fila, ev.MarginBounds.Width - TX2, printFont1.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(UCase(txtdir.Text), printFont1, Brushes.Black, rec1_)
        ' Always advances by two full lines whether or not the address wrapped, so the next
        ' section starts at the same height every time.
        fila = fila + (printFont1.GetHeight(ev.Graphics) * 2) + 4

        filnea2 = fila
        ev.Graphics.DrawLine(Pens.Gray, TX2 + 155, fillinea, TX2 + 155, filnea2)


        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Datos del Huesped - Titular de Reserva", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)
        ' The default notice says the guest is the customer. Only a checked `rdbut1` switches it
        ' to the "different guest" wording.
        Dim TextA As String = "*** El Huesped es el mismo Cliente que hizo la reservación (Customer is the host)"
        printFont1 = New System.Drawing.Font("Arial", 9, FontStyle.Regular)

        If rdbut1.Checked Then
            TextA = "*** El huesped es diferente del cliente que hizo la reservación (Customer is diferent host)"
        End If

        ev.Graphics.DrawString(TextA, printFont1, Brushes.Gray, TX2, fila)

        fila = fila + printFont1.GetHeight(ev.Graphics) + 2
        ' The divider for the guest section starts below the notice, so it spans only the four
        ' guest fields.
        fillinea = fila

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Cédula - Pasaporte (ID)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtcihuesped.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre del Huesped (Name)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtnhuesped.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Teléfono (Phone)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txttel.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Correo (Email)", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(txtemail.Text), printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 4

        filnea2 = fila
        ev.Graphics.DrawLine(Pens.Gray, TX2 + 155, fillinea, TX2 + 155, filnea2)



        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Datos del Hospedaje", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)
        fillinea = fila

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Habitaciones Requeridas", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' The counter's `Value` is passed straight to `DrawString`, relying on implicit conversion
        ' to text. These counts are not upper-cased.
        ev.Graphics.DrawString(nhabitaciones.Value, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Adultos", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(nadultos.Value, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Niños", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(nkids.Value, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Total Huespedes", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(lblthuespedes.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Observaciones", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' Observations use the same two-line wrapping box as the address, but the text is printed
        ' as typed, with no upper-casing.
        Dim rec1_a As New Rectangle(TX2 + 160, fila, ev.MarginBounds.Width - TX2, printFont1.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(txtextras.Text, printFont1, Brushes.Black, rec1_a)
        ' As with the address, the row advances by two lines regardless of how much text was
        ' drawn.
        fila = fila + (printFont1.GetHeight(ev.Graphics) * 2) + 2

        filnea2 = fila
        ev.Graphics.DrawLine(Pens.Gray, TX2 + 155, fillinea, TX2 + 155, filnea2)


        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Datos del Pago / Monto / Abonos", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)
        fillinea = fila


        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' The payment values are copied from their labels exactly as displayed; no number
        ' formatting is applied here.
        ev.Graphics.DrawString("Moneda de Reserva", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(LblmonedaProceso.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Total Reserva", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(lbltreserva.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Total Abonado / Pagado", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(lblabonado.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 4

        filnea2 = fila
        ev.Graphics.DrawLine(Pens.Gray, TX2 + 155, fillinea, TX2 + 155, filnea2)

        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Reserva de Habitaciones", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' Resets the x origin, because the header row below moves `TX2` to the right after each
        ' cell.
        TX2 = ev.MarginBounds.Left - 70

        ' Header cells come from grid columns 0, 1, 2 and 4, then a fixed "Total x Noches"
        ' heading, then column 5. Their offsets from the start are 0, 100, 250, 400, 500 and 600;
        ' with `TX2` 30 that is x 30, 130, 280, 430, 530 and 630. Column 3 is not printed.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Columns(0).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 100
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Columns(1).HeaderText, 51), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 150
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Columns(2).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 150
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Columns(4).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 100
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Total x Noches", 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 100
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Columns(5).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        ' Returns the x origin to the left edge after the header row and before the data rows.
        TX2 = ev.MarginBounds.Left - 70
        fila = fila + printFont1.GetHeight(ev.Graphics)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        Dim tot As Double

        ' Walks every grid row by index. For an empty grid the loop body never runs and only the
        ' header appears.
        For i = 0 To dbreser.RowCount - 1


            ' Cell text is cut to at most 10 characters in this column and 50 or 51 in the others.
            ' `Left` returns shorter text unchanged.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Item(0, i).Value, 10), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 100
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Item(1, i).Value, 51), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 150
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Item(2, i).Value, 50), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 150
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Item(4, i).Value, 50), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 100
            ' The computed column multiplies column 4, which is printed, by column 7, which is
            ' not: 3 and 45.5 give 136.5. `CDbl` needs both cells to hold numbers; an empty or
            ' non-numeric cell raises an exception that ends the page handler.
            tot = CDbl(dbreser.Item(4, i).Value) * CDbl(dbreser.Item(7, i).Value)
            ' The product is formatted through `My_Formati` with `decTot` before drawing, unlike
            ' the other cells, which print raw cell text.
            ev.Graphics.DrawString(My_Formati(tot, decTot, 1), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 100
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbreser.Item(5, i).Value, 50), printFont1, Brushes.Black, TX2, fila)

            ' Each row advances one regular line height, with no extra gap between rows.
            fila = fila + printFont1.GetHeight(ev.Graphics)
        Next

        TX2 = ev.MarginBounds.Left - 70
        ' Leaves one blank line plus 4 units after the room table before the services caption.
        fila = fila + printFont1.GetHeight(ev.Graphics) + 4
        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Otros Servicios Adicionales", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        TX2 = ev.MarginBounds.Left - 70

        ' The services header uses consecutive columns 0 to 5 at offsets 0, 100, 200, 500, 600 and
        ' 700. Column 2 gets 300 units, the widest cell.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Columns(0).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 100
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Columns(1).HeaderText, 51), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 100
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Columns(2).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 300
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Columns(3).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 100
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Columns(4).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = TX2 + 100
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Columns(5).HeaderText, 50), printFont1, Brushes.Black, TX2, fila)
        TX2 = ev.MarginBounds.Left - 70
        fila = fila + printFont1.GetHeight(ev.Graphics)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)


        ' Services rows are copied as text, truncated the same way as the room rows. Nothing is
        ' computed here.
        For i = 0 To dbservicios.RowCount - 1


            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Item(0, i).Value, 10), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 100
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Item(1, i).Value, 51), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 100
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Item(2, i).Value, 50), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 300
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Item(3, i).Value, 50), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 100
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Item(4, i).Value, 50), printFont1, Brushes.Black, TX2, fila)
            TX2 = TX2 + 100
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbservicios.Item(5, i).Value, 50), printFont1, Brushes.Black, TX2, fila)
            fila = fila + printFont1.GetHeight(ev.Graphics)
        Next

        ' Resets the x origin after the services rows moved it, so the next captions and labels
        ' use the usual left edge.
        TX2 = ev.MarginBounds.Left - 70
        fila = fila + printFont1.GetHeight(ev.Graphics) + 4
        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString("Otros Datos Relevantes", printFont1, Brushes.Blue, TX2, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics)
        ' The last divider starts below this caption and runs to the end of the travel details.
        fillinea = fila

        ' Only the hour labels use 7 pt bold; the other labels in this section are 8 pt.
        printFont1 = New System.Drawing.Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawString("Hora estimada de Ingreso", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(txthoraingreso.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Hora estimada de Salida", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString(txthorasalida.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Lugar de Procedencia", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(txtprocedencia.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Aerolinea", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(txtaerolinea.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Vuelo Nro.", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' `fila` is not advanced after the flight number, so the next label/value pair shares this
        ' row. Its label ends at `TX2 + 550` and its value starts at `TX2 + 560` (580 and 590 when
        ' `TX2` is 30).
        ev.Graphics.DrawString(txtfynumber.Text, printFont1, Brushes.Black, TX2 + 160, fila)

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Ambito de Vuelo", printFont1, Brushes.Gray, TX2 + 550, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(cmbambitofly.Text, printFont1, Brushes.Black, TX2 + 560, fila)
        ' The row advances only after both pairs on it have been drawn.
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Hora de Llegada", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(txthoravuelo.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Transporte al Hotel", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(txttransportehotel.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        fila = fila + printFont1.GetHeight(ev.Graphics) + 2

        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Equipaje", printFont1, Brushes.Gray, TX2 + 150, fila, format)
        printFont1 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(txtequipaje.Text, printFont1, Brushes.Black, TX2 + 160, fila)
        ' A 5-unit gap, larger than the 2 used between rows, separates the last field from the end
        ' of the divider.
        fila = fila + printFont1.GetHeight(ev.Graphics) + 5

        filnea2 = fila
        ev.Graphics.DrawLine(Pens.Gray, TX2 + 155, fillinea, TX2 + 155, filnea2)


        fila = fila + printFont1.GetHeight(ev.Graphics) + 5

        fila = fila + printFont1.GetHeight(ev.Graphics) + 10

        printFont1 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        ' The footer ignores `fila` and is placed at a fixed y, 20 units below the bottom margin
        ' line (1020 when the bottom is 1000). It therefore always sits in the bottom margin,
        ' however long the body is.
        ev.Graphics.DrawString("Sistemas DordaBex - Hotel  Versión 1.0.28 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", printFont1, Brushes.Black, TX2, ev.MarginBounds.Bottom + 20)
        ' Setting `HasMorePages` to False ends the print job after this page, so the whole
        ' reservation is drawn as one page and this handler runs once per job.
        ev.HasMorePages = False
    End Sub


    ''' <summary>
    ''' Print-all button: does nothing when `db1` has no rows. Otherwise it passes 0 and True to
    ''' `Imprimirtodos`.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub

    Private Sub tlcronogramareserva_Click(sender As Object, e As EventArgs) Handles tlcronogramareserva.Click

        ' `PreparaEntornoCalendarhab` is called with two empty strings. The schedule form is shown
        ' modally only when it returns True; otherwise a warning message explains that no room has
        ' a schedule.
        If PlaningHab.PreparaEntornoCalendarhab("", "") = True Then
            PlaningHab.ShowDialog()
        Else
            MsgBox("¡No existen cronograma de reservas para ninguna habitación!", MsgBoxStyle.Exclamation, "Habitaciones sin cronograma")
        End If
    End Sub


    Private Sub TabPage2_Click(sender As System.Object, e As System.EventArgs) Handles TabReserva3.Click

    End Sub
    ''' <summary>
    ''' Shows the picture for the room in `lblnrohab`, or leaves the picture box empty when there is
    ''' no room number, no file or a load error.
    ''' </summary>
    Friend Sub MostrarPictureHabitacion()
        ' Clears the picture first, so a room without a photo never keeps showing the previous
        ' room's image.
        pbpicture.Image = Nothing
        If lblnrohab.Text = "" Then Exit Sub

        ' The path is `RutaMain`, `EmpFolder`, `Places\`, the room number and `.jpg`, joined with
        ' no separator between the first two parts. For room 104 the file name ends in
        ' `Places\104.jpg`. A missing file exits quietly.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Places\" & lblnrohab.Text & ".jpg") = False Then Exit Sub

        Try
            ' The room number, folder and extension are passed separately to `Returnimage`. Any
            ' exception while loading leaves the box empty instead of reaching the user.
            pbpicture.Image = Returnimage(lblnrohab.Text, RutaMain.ToString & EmpFolder & "Places\", ".jpg")
        Catch ex As Exception
            pbpicture.Image = Nothing
        End Try
    End Sub

End Class
