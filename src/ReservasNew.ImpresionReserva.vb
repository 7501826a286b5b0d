' Prints one page of a reservation sheet: a title block, a fixed grid of labelled boxes copied
' from the form's controls, and then as many rows of the dbCuentas grid as fit on the page. Paging
' uses form-level state that survives between calls. ItemsImpresos holds the next grid row to
' print, MaximoTotal is the last row index the loop will reach, and page1 is the page number
' handed to the title routine. The printing framework keeps calling the handler while HasMorePages
' is True. The form block is redrawn on every page, but the column titles are drawn only while
' ItemsImpresos is 0.
Imports System.Drawing.Printing
Partial Public Class ReservasNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per printed page as a PrintPage handler. It reads ItemsImpresos, MaximoTotal and
    ''' page1 and leaves them set for the next call, so each page resumes where the previous one
    ''' stopped. ItemsImpresos must be 0 before the first page, so that printing starts at row 0 and
    ''' the column titles appear.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Five fonts are created on each page and disposed at the end. printSubFont is later
        ' replaced with whatever CambiarFuente returns, so the instance disposed at the end is the
        ' last one returned.
        Dim printFont As Font = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim printSubFont As Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        Dim printSubFont2 As Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        Dim printSubFont3 As Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        Dim printFooterFont As Font = New System.Drawing.Font("Arial", 6, System.Drawing.FontStyle.Regular)
        ' Both origins sit 70 units above and to the left of the printer's margin box, so the
        ' sheet reaches into the margin area. Every grid row resets leftMargin to this same value,
        ' called L below.
        Dim topMargin As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = ev.MarginBounds.Left - 70
        Dim format As New StringFormat()
        Dim format2 As New StringFormat(StringFormatFlags.NoClip)
        Dim format3 As New StringFormat(StringFormatFlags.NoClip)
        Dim rectangulo As System.Drawing.Rectangle
        ' format right-aligns text so that it ends at the x given. format2 centres text inside a
        ' rectangle and is used for every field value. Its NoClip flag lets wrapped text run past
        ' the box instead of being cut off.
        format.Alignment = StringAlignment.Far
        format2.Alignment = StringAlignment.Center
        format3.Alignment = StringAlignment.Near
        Dim rec As Rectangle
        ' The value TituloReportes returns becomes the new top, plus a 10-unit gap. page1 tells it
        ' which page is being drawn; the other numeric arguments are fixed constants.
        Dim Fact As Facturacion = New Facturacion

        topMargin = Fact.TituloReportes(ev, topMargin, leftMargin, 1, 0, 0, page1, 1) + 10

        ' The banner rectangle is 155 units wider than the margin box. Starting 70 units left of
        ' the margin, its right edge lands 85 units past the right margin, and the centred title
        ' spans that whole width. The Single coordinates are rounded to Integer when the Rectangle
        ' is built.
        rectangulo = New Rectangle(leftMargin, topMargin, ev.MarginBounds.Width + 155, 20)
        ev.Graphics.DrawString("DATOS DE RESERVA", printFont, Brushes.Blue, rectangulo, format2)
        ' Moves below the banner by its font height plus a 10-unit gap before the section heading.
        topMargin += printFont.GetHeight(ev.Graphics) + 10
        leftMargin = ev.MarginBounds.Left - 70
        'lista de datos
        ev.Graphics.DrawString("Datos de Reserva", printSubFont, Brushes.Black, leftMargin, topMargin)
        topMargin += printSubFont.GetHeight(ev.Graphics) + 5

        ' anchoitem is the fixed height of every value box. anchocol is the box width, and it is
        ' reassigned before each row that uses a different width.
        Dim anchoitem As Integer = 20
        Dim anchocol As Integer = 190
        Dim btop As Integer

        ' Every field follows the same pattern. A gray caption goes at topMargin and a value box
        ' at btop just below it, with the value centred in the box. A gray border is drawn 2 units
        ' up and left of the box, and leftMargin then advances by the width plus 5. With a width
        ' of 190, this row's four boxes start at L, L+195, L+390 and L+585.
        ev.Graphics.DrawString("Número de Reserva - Localizador", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        ' btop is computed once per row and reused by every field on that row, so all boxes share
        ' one baseline whatever their captions are.
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 3
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblIdReservaMain.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Fecha de Reserva", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblFechaReserva.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Status de Reservación", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblStatus.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Moneda de Reserva", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ' Currency and exchange rate share one box, joined with a fixed caption between them.
        ev.Graphics.DrawString(lblMonedaFact.Text + " T. Cambio " + lblTasaCambioGeneral.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)


        ' Each grid row advances by two subheading heights plus the box height. That covers the
        ' caption, the box and a gap, and the same step closes every row below.
        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem

        ' With a width of 250, this row's three boxes start at L, L+255 and L+510.
        anchocol = 250
        '2Renglon Fechas de Ingreso y Estimacion de Salida
        leftMargin = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Fechas de Ingreso y Egreso -  Estimated Check-INN / Check-OUT", printSubFont, Brushes.Black, leftMargin, topMargin)
        topMargin += printSubFont.GetHeight(ev.Graphics) + 5
        ev.Graphics.DrawString("Ingreso / Check-INN", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        ' The gap between caption and box is 4 from this row on, against 3 in the first row.
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblIngreso.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Salida / Check-OUT", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblSalida.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Tiempo Estadía", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ' The stay length combines two labels, separated by a space.
        ev.Graphics.DrawString(lblCuantoEs.Text + " " + lbltnoches.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem

        'Renglon datos de Titular
        leftMargin = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Titular de la Reserva", printSubFont, Brushes.Black, leftMargin, topMargin)
        topMargin += printSubFont.GetHeight(ev.Graphics) + 5
        anchocol = 250
        ev.Graphics.DrawString("Tipo de Titular", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(cmbCustomerorHuesped.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Identificación", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txtRifTitular.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ' The caption follows the holder type chosen in the combo, so it reads "Id" followed by
        ' that type.
        ev.Graphics.DrawString("Id " + cmbCustomerorHuesped.Text, printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblidHuspedorCustomer.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem

        leftMargin = ev.MarginBounds.Left - 70
        ' The holder name gets a 550-wide box, so the phone box that follows starts at L+555 with
        ' its own width of 250.
        anchocol = 550
        ev.Graphics.DrawString("Nombre de Titular", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txtNombreTitular.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        anchocol = 250
        ev.Graphics.DrawString("Teléfono", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lbltelV.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem

        leftMargin = ev.MarginBounds.Left - 70
        ' The address and e-mail row uses the same 550 and 250 split as the name and phone row.
        anchocol = 550
        ev.Graphics.DrawString("Dirección del Titular", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblDirv.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        anchocol = 250
        ev.Graphics.DrawString("E-mail", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(LblEmail.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem
        leftMargin = ev.MarginBounds.Left - 70
        ' Observations get a single 800-wide box of fixed height. Long text wraps within the
        ' width, and because format2 sets NoClip, the extra lines are drawn below the box rather
        ' than cut off.
        anchocol = 800
        ev.Graphics.DrawString("Observaciones", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txtObservaciones.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem

        leftMargin = ev.MarginBounds.Left - 70
        ' This row mixes widths of 300, 200 and 250, so its boxes start at L, L+305 and L+510.
        anchocol = 300
        ev.Graphics.DrawString("Lugar de Procedencia", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txtprocedencia.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        anchocol = 200
        ev.Graphics.DrawString("Ambito de Vuelo", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(cmbambitofly.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        leftMargin += anchocol + 5
        anchocol = 250
        ev.Graphics.DrawString("Aerolinea", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txtaerolinea.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem
        leftMargin = ev.MarginBounds.Left - 70

        anchocol = 250
        ' Flight number, arrival time and luggage share a width of 250, starting at L, L+255 and
        ' L+510.
        ev.Graphics.DrawString("Número de Vuelo", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txtfynumber.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Hora llegada Vuelo", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txthoravuelo.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Datos Equipaje", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txtequipaje.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem


        leftMargin = ev.MarginBounds.Left - 70
        ' The transport box is 700 wide, so the "Otros" box starts at L+705.
        anchocol = 700
        ev.Graphics.DrawString("Transporte al Hotel", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(txttransportehotel.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        anchocol = 180
        ev.Graphics.DrawString("Otros", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ' Always draws an empty string, so the "Otros" box prints as a labelled blank.
        ev.Graphics.DrawString("", printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        'CUarto renglon Huspedes esperados
        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem

        leftMargin = ev.MarginBounds.Left - 70
        ' A section heading uses a 10-unit gap below it instead of the 5 used earlier.
        ev.Graphics.DrawString("Huespedes esperados", printSubFont, Brushes.Black, leftMargin, topMargin)
        topMargin += printSubFont.GetHeight(ev.Graphics) + 10
        anchocol = 180
        ev.Graphics.DrawString("Nro. Huespedes", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(lblTotHuspedes.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Adultos", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ' The guest counts come from numeric controls, and their Value is turned into text with
        ' CStr before drawing.
        ev.Graphics.DrawString(CStr(nadultos.Value), printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Niños", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(CStr(nkids.Value), printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        leftMargin += anchocol + 5

        ev.Graphics.DrawString("Infantes", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ev.Graphics.DrawString(CStr(ninfantes.Value), printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)

        'quinto renglon Habitaciones Requeridas
        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem

        anchocol = 250
        leftMargin = ev.MarginBounds.Left - 70
        ev.Graphics.DrawString("Habitaciones Requeridas", printSubFont, Brushes.Black, leftMargin, topMargin)
        topMargin += printSubFont.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawString("Nro de Habitaciones Requeridas", printSubFont2, Brushes.DarkGray, leftMargin, topMargin)
        btop = topMargin + printSubFont2.GetHeight(ev.Graphics) + 4
        rec = New Rectangle(leftMargin, btop, anchocol, anchoitem)
        ' This single box ends the block of form data, which is redrawn on every page before any
        ' grid rows.
        ev.Graphics.DrawString(lblHabitaciones.Text, printSubFont3, Brushes.Black, rec, format2)
        ev.Graphics.DrawRectangle(Pens.Gray, leftMargin - 2, btop - 2, anchocol, anchoitem)
        'fin parte general del reporte

        'LISTA  DE CUENTAS
        topMargin += printSubFont.GetHeight(ev.Graphics) * 2 + anchoitem
        ' Do...Loop While runs the body before its test, so every page draws at least one grid
        ' row. The row is indexed by ItemsImpresos, which must be a valid row of dbCuentas.
        Do
            leftMargin = ev.MarginBounds.Left - 70

            leftMargin = ev.MarginBounds.Left - 70
            'titutlo de columnas
            If ItemsImpresos = 0 Then
                ' The subheading font is swapped for a 7-point bold one for the titles. From here
                ' on, printSubFont also sets the height of each grid row.
                printSubFont = CambiarFuente(printSubFont, New Font("Arial", 7, FontStyle.Bold))
                ' The columns sit at fixed offsets from L: 0, 60, 120, 180, 250, 300, 400 and 500
                ' for columns 2 to 9. Column 13 ends at L+630 and column 15 starts at L+640. Rows
                ' reuse the same steps, so titles and values line up.
                ev.Graphics.DrawString(dbCuentas.Columns(2).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 60
                ev.Graphics.DrawString(dbCuentas.Columns(3).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 60
                ev.Graphics.DrawString(dbCuentas.Columns(4).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 60
                ev.Graphics.DrawString(dbCuentas.Columns(5).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 70
                ev.Graphics.DrawString(dbCuentas.Columns(6).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 50
                ev.Graphics.DrawString(dbCuentas.Columns(7).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 100
                ev.Graphics.DrawString(dbCuentas.Columns(8).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 100
                ev.Graphics.DrawString(dbCuentas.Columns(9).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 130
                ' Because format is right-aligned, this title ends at L+630 and grows to the left,
                ' like the values below it.
                ev.Graphics.DrawString(dbCuentas.Columns(13).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin, format)
                leftMargin = leftMargin + 10
                ev.Graphics.DrawString(dbCuentas.Columns(15).HeaderText, printSubFont, Brushes.Black, leftMargin, topMargin)
                leftMargin = leftMargin + 60
                topMargin = topMargin + printSubFont.GetHeight(ev.Graphics) + 2

                ' Returns to L so the first data row starts under the first title.
                leftMargin = ev.MarginBounds.Left - 70
            End If
            ' Switches back to a regular 7-point font on each pass, so rows are never drawn in the
            ' bold title font.
            printSubFont = CambiarFuente(printSubFont, New Font("Arial", 7, FontStyle.Regular))
            ' Each cell's Value is passed as an Object and turned into a string by Visual Basic's
            ' implicit conversion when it is drawn.
            ev.Graphics.DrawString(dbCuentas.Item(2, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 60
            ev.Graphics.DrawString(dbCuentas.Item(3, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 60
            ev.Graphics.DrawString(dbCuentas.Item(4, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 60
            ev.Graphics.DrawString(dbCuentas.Item(5, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 70
            ev.Graphics.DrawString(dbCuentas.Item(6, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 50
            ev.Graphics.DrawString(dbCuentas.Item(7, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 100
            ev.Graphics.DrawString(dbCuentas.Item(8, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 100
            ev.Graphics.DrawString(dbCuentas.Item(9, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 130
            ' The right-aligned value ends at L+630, keeping the column's right edge lined up
            ' regardless of text length.
            ev.Graphics.DrawString(dbCuentas.Item(13, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin, format)
            leftMargin = leftMargin + 10
            ev.Graphics.DrawString(dbCuentas.Item(15, ItemsImpresos).Value, printSubFont, Brushes.Black, leftMargin, topMargin)
            leftMargin = leftMargin + 60


            ' Advances by the 7-point line height plus 2, which sets how many rows fit between the
            ' start of the list and the bottom margin.
            topMargin = topMargin + printSubFont.GetHeight(ev.Graphics) + 2
            ' Incrementing here means both the next pass and the next page pick up the first row
            ' not yet printed.
            ItemsImpresos += 1
        Loop While topMargin < ev.MarginBounds.Bottom AndAlso ItemsImpresos <= MaximoTotal
        leftMargin = ev.MarginBounds.Left - 70

        'imprimestatus del viaje
        topMargin = topMargin + printSubFont.GetHeight(ev.Graphics) + 5
        ' ItemsImpresos above MaximoTotal means the last row has been printed. The footer is
        ' drawn, the counter returns to 0 so a later print starts with the first row and its
        ' titles, and no further page is requested.
        If ItemsImpresos > MaximoTotal Then
            topMargin = topMargin + printSubFont.GetHeight(ev.Graphics)
            ' The footer is placed 20 units below the bottom margin, whatever the value of
            ' topMargin.
            ev.Graphics.DrawString("Sistemas DordaBex - Hotel  Versión 1.0.29 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", printFooterFont, Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            topMargin = topMargin + printSubFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", printSubFont, Brushes.Black, leftMargin, topMargin)
            topMargin = topMargin + printSubFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Hotel  Versión 1.0.29 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com", printFooterFont, Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)
            page1 += 1
            ' Setting HasMorePages to True makes the framework call this handler again for another
            ' page.
            ev.HasMorePages = True
        End If
        ' The fonts are released after drawing, and printSubFont here is the last instance
        ' CambiarFuente returned.
        printFont.Dispose()
        printSubFont.Dispose()
        printSubFont2.Dispose()
        printSubFont3.Dispose()
        printFooterFont.Dispose()
    End Sub

End Class
