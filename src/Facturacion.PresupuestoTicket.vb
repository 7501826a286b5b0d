' Draws one page of a quotation ticket for narrow roll paper. It runs as a PrintPage handler and
' reads all its data from fields of Facturacion and from the shared Plt_Opciones switches. Each
' call redraws the header block (title, optional message, quotation number, date, client, seller
' and column headings). It then lists grid rows from objtt, starting at ItemsImpresos, until the
' bottom margin is reached or the rows run out. ItemsImpresos, Cory and CorX persist between
' calls, so a job must start with ItemsImpresos at 0 and with maximoTotal as the last row index.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Resources
Imports TfhkaNet.IF


Partial Public Class Facturacion

    ''' <summary>
    ''' The printing framework calls this once per page. The HasMorePages value set at the end
    ''' decides whether it runs again, with ItemsImpresos carried over from this page.
    ''' </summary>
    Private Sub ElPresupuestoTicket(sender As System.Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim _FntTitulos As String = "Arial"
        Dim Fuente As Font = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Bold)
        Dim FuenteP As Font
        ' formatFar is always paired with an x of colimY, so right-aligned text ends at the
        ' ticket's right edge. formatx centres text inside boxes and formatxx left-aligns it;
        ' neither clips text at the bottom of its box.
        Dim formatFar As New StringFormat()
        Dim formatx As New StringFormat(StringFormatFlags.NoClip)
        Dim formatxx As New StringFormat(StringFormatFlags.NoClip)

        formatx.Alignment = StringAlignment.Center
        formatxx.Alignment = StringAlignment.Near
        formatFar.Alignment = StringAlignment.Far

        ' Drawing starts 20 units down for each step of Plt_Opciones(17), so a value of 3 starts
        ' at 60. Cory is the running vertical position, and drawing order is layout order.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        ' colimY is used as the printable width in page units and colimx as the character limit
        ' for truncation and wrap estimates. tipoTicket 1 narrows them to 190 and 30, and any
        ' other value keeps 280 and 40.
        Dim colimx As Integer = 40
        Dim colimY As Integer = 280
        If tipoTicket = 0 Then
            colimY = 280
            colimx = 40

        ElseIf tipoTicket = 1 Then
            colimY = 190
            colimx = 30
        End If

        If Plt_Opciones(3) = 1 Then
            ' The header routine draws from the current position and returns where it ended, so
            ' Cory continues below it.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, colimx, colimY, Val(Plt_Opciones(44)))
        End If

        Dim Cadena As String
        Dim Y As Int32

        Dim p As Int32
        Dim sa As Integer
        Dim rowNUMC As Integer = 0
        Dim i As Integer
        Dim contandoCaracteres_NumCaracteres As Integer = 0

        Dim CajaMensaje As Rectangle
        Dim renglCount As Integer
        Dim NumcarCount As Int32
        Dim ContLetrasMonto As Integer
        Dim MontoSeDecimal As String
        Dim MontoSeEntero As Int64
        Dim MontoSeParcial As Double
        Dim ExchangeA1 As Double
        Dim ExchangeB1 As Double
        Dim Monex_A1 As String
        Dim Monex_B1 As String
        Dim MonTem1 As String
        Dim Mo1 As String
        Dim nml As Integer


        ' Rows are estimated by counting characters in runs of colimx, adding a row at the end of
        ' the text and one spare. For 90 characters with colimx 40, rows are counted at positions
        ' 40, 81 and 90, plus one, giving 4 rows of 9-point height. A message of one character or
        ' none is not printed.
        If mensajeNuevo1.Length > 1 Then
            NumcarCount = Len(mensajeNuevo1.ToString())
            For renglCount = 0 To NumcarCount
                If contandoCaracteres_NumCaracteres = colimx Or renglCount = mensajeNuevo1.ToString().Length Then
                    rowNUMC = rowNUMC + 1
                    contandoCaracteres_NumCaracteres = 0
                Else
                    contandoCaracteres_NumCaracteres = contandoCaracteres_NumCaracteres + 1
                End If
            Next
            rowNUMC = rowNUMC + 1
            Fuente = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            ' The box is as tall as the estimated rows, so the centred, wrapped text fits and Cory
            ' skips exactly past it.
            CajaMensaje = New Rectangle(CorX, Cory, colimY, rowNUMC * Fuente.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeNuevo1.ToString(), Fuente, Brushes.Black, CajaMensaje, formatx)
            Cory += rowNUMC * Fuente.GetHeight(ev.Graphics)
        End If

        Fuente = New System.Drawing.Font(_FntTitulos, 9, FontStyle.Bold)
        Dim ClienteNombreX As String
        ClienteNombreX = ""
        If Plt_Opciones(11) = 1 Then
            ClienteNombreX = Plt_Datos(1)
        End If

        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(("Presupuesto " + PedNum1), colimx), Fuente, Brushes.Black, colimY, Cory, formatFar)
        End If

        ' Cory advances by the title height even when the quotation number is switched off, so the
        ' date line keeps its place.
        Cory += Fuente.GetHeight(ev.Graphics) + 2

        Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(("Fecha: " + FechaEmite1.ToString()), colimx), Fuente, Brushes.Black, colimY, Cory, formatFar)
        Cory += Fuente.GetHeight(ev.Graphics) + 2

        ' VB compares a String with Nothing as if Nothing were an empty string, so this test and
        ' the similar ones below only check that the value is non-empty.
        If clinti1.ToString() <> Nothing Then

            Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ClienteSTR.ToString(), colimx), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
            Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(clinti1.ToString().ToUpper(), colimx), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString + " " + cii1.ToString().ToUpper(), colimx), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2

            If diri1.ToString() <> Nothing Then

                Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Dirección: " + diri1.ToString(), colimx), Fuente, Brushes.Black, 0, Cory)
                Cory += Fuente.GetHeight(ev.Graphics) + 2

                ' "Dirección: " takes 11 of the colimx characters. With colimx 40, the first line
                ' shows address characters 1 to 29. This second line starts at character 30 and
                ' shows up to 40 more, so anything past character 69 is not printed.
                If Len(diri1.ToString()) > colimx - 11 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(diri1.ToString(), colimx - 10, colimx), Fuente, Brushes.Black, 0, Cory)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If
            End If

            If tili1.ToString <> Nothing Then
                Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Teléfono: " + tili1.ToString(), colimx), Fuente, Brushes.Black, 0, Cory)
                Cory += Fuente.GetHeight(ev.Graphics) + 2
            End If

        End If

        Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)

        ' The seller line needs both a non-empty name and Plt_Opciones(5) set to 1.
        If Vendedor1.ToString() <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Vendedor: " + Vendedor1.ToString(), colimx), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
        End If


        ev.Graphics.DrawLine(Pens.Black, 0, Cory, colimY, Cory)
        Dim Renglon As New Rectangle(0, Cory, colimY, 5)
        Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)

        Dim DesImpr As String
        DesImpr = "Descripción"

        ev.Graphics.DrawString(DesImpr, Fuente, Brushes.Black, 0, Cory)
        ' Plt_Opciones(31) switches the whole price column: this heading and the per-item amount
        ' drawn at the right edge.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " + MonedaSe.ToString(), Fuente, Brushes.Black, colimY, Cory, formatFar)
        End If
        Cory += Fuente.GetHeight(ev.Graphics)
        Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, 0, Cory, colimY, Cory)
        Cory += 2

        ' Each pass prints one objtt row. That is a first line from columns 0, 6 and 4, optional
        ' unit prices in two other currencies, the name from columns 1 and 2 with the column 5
        ' amount on the right, and an optional discount line from column 12. The exit test runs
        ' after a row is drawn, so the row that reaches the bottom margin is printed whole.
        Do
            ' If ItemsImpresos already exceeds maximoTotal on entry, no row is read and the page
            ' goes straight to the closing section.
            If ItemsImpresos > maximoTotal Then Exit Do

            Dim KeCantx As String
            Dim ArtiNOM As String
            Dim MontoCura As Double
            Dim EsMontoSeCuras, PreciPP As String
            Dim StrMonX As String
            Dim asg As Short
            Dim NCC1 As String
            Dim TCC1, TCC2 As String
            KeCantx = ""

            If Plt_Opciones(27) = 1 Then
                KeCantx = objtt(1, ItemsImpresos).Value & " "
            End If
            ArtiNOM = KeCantx & objtt(2, ItemsImpresos).Value

            MontoCura = objtt(4, ItemsImpresos).Value
            ' Column 4 is converted from LocalVmoneda1 into MonedaSe by LTmonedaCH, then passed
            ' through My_Formati with decTot. Every amount on the ticket goes through this same
            ' pair of calls.
            EsMontoSeCuras = " " & objtt(0, ItemsImpresos).Value & " " & objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, MontoCura, MonedaSe.ToString()), decTot, 1)

            ev.Graphics.DrawString(EsMontoSeCuras, Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics)

            ' The extra unit prices appear only when MonedaSe equals Mone. Each has its own
            ' option, and each is converted with the rate that DevMonedaValorcambioDeCobroDBL
            ' returns for Monex1 or Monex2.
            If MonedaSe.ToString() = Mone.ToString Then
                If Plt_Opciones(12) = 1 Then
                    MonTem1 = "Precio Unitario en " & Monex1.ToString() & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString()), MontoCura, Monex1.ToString()), decTot, 1)
                    ev.Graphics.DrawString(MonTem1, Fuente, Brushes.Black, 0, Cory)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If
                If Plt_Opciones(13) = 1 Then
                    Mo1 = "Precio Unitario en " & Monex2.ToString() & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString()), MontoCura, Monex2.ToString()), decTot, 1)
                    ev.Graphics.DrawString(Mo1, Fuente, Brushes.Black, 0, Cory)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If
            End If


            ' The name column gets colimx-14 characters, leaving room for the right-aligned price.
            ' With colimx 40 that is 26, and padding with spaces before Left makes every name line
            ' exactly 26 characters long.
            asg = colimx - 14

            Dim Mins As String
            Mins = Microsoft.VisualBasic.Left(ArtiNOM & Microsoft.VisualBasic.Space(asg), asg)

            ev.Graphics.DrawString(Mins, Fuente, Brushes.Black, 0, Cory)

            If Plt_Opciones(31) = 1 Then
                StrMonX = My_Formati(LTmonedaCH(LocalVmoneda1, objtt(5, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1)
                ev.Graphics.DrawString(StrMonX, Fuente, Brushes.Black, colimY, Cory, formatFar)
            End If

            ' A longer name continues on one more line from character asg+1, for example
            ' characters 27 to 66 when colimx is 40. Anything beyond that is not printed.
            If ArtiNOM.Length > asg Then
                Cory += Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(ArtiNOM, asg + 1, colimx), Fuente, Brushes.Black, 0, Cory)
            End If

            ' IsNumeric is tested first, so CDbl only ever sees numeric text. The line also needs
            ' Plt_Opciones(50) set and a value above zero. Format "00.00" pads to two integer
            ' digits, so 5 prints as 05.00.
            If IsNumeric(objtt(12, ItemsImpresos).Value) Then
                If Plt_Opciones(50) = 1 And CDbl(objtt(12, ItemsImpresos).Value) > 0 Then
                    Cory += Fuente.GetHeight(ev.Graphics)
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("** Descuento ** " & Format(CDbl(objtt(12, ItemsImpresos).Value), "00.00"), colimx), Fuente, Brushes.Black, 0, Cory)
                End If
            End If

            Cory += Fuente.GetHeight(ev.Graphics) + 2
            ' ItemsImpresos advances only after the row is fully drawn, so it always points at the
            ' next row to print, which the next page picks up.
            ItemsImpresos += 1

        Loop Until Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal

        Dim SliDtXX As Rectangle

        SliDtXX = New Rectangle(0, Cory, colimY, Fuente.GetHeight(ev.Graphics) * 2)
        ' The light-gray notice is drawn in a centred two-line box on every page, including pages
        ' that are followed by another.
        ev.Graphics.DrawString("PRESUPUESTO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", Fuente, Brushes.LightGray, SliDtXX, formatx)
        Cory += Fuente.GetHeight(ev.Graphics) * 2

        ev.Graphics.DrawLine(Pens.Black, 0, Cory, colimY, Cory)


        ' Totals and closing notes print only on the page where ItemsImpresos passes maximoTotal.
        ' Otherwise the Else branch asks for another page and keeps ItemsImpresos where the loop
        ' stopped.
        If ItemsImpresos > maximoTotal Then
            If Plt_Opciones(4) = 1 Then
                Fuente = New System.Drawing.Font(_FntTitulos, 6, FontStyle.Bold)
                ' At this point ItemsImpresos equals maximoTotal plus 1, which is the number of
                ' rows 0 to maximoTotal. With maximoTotal 4, the ticket shows Total Items 5.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, Fuente, Brushes.Black, 0, Cory)
                Cory += Fuente.GetHeight(ev.Graphics)
                Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
            End If

            ' Plt_Opciones(55) switches the whole summary. Each row draws a 7-point bold label at
            ' the left and an 8-point value ending at colimY on the same line, then advances Cory
            ' once.
            If Plt_Opciones(55) = 1 Then
                Cory += 2

                Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                ev.Graphics.DrawString("SUB TOTAL " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                Cory += Fuente.GetHeight(ev.Graphics)

                ' "(75%)" is fixed label text; the amount shown is retIva as it stands and is not
                ' computed here.
                If retIva > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Monto " + IVApais.ToString() + " a Retener (75%) " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, retIva, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If retIslr > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Monto ISLR a Retener " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, retIslr, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If Tot_Desc1 > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If Tot_Recargo1 > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("RECARGOS " & prRec1 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If be > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL EXENTO " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                ' Each tax band prints two rows, base then tax. A band appears only when its tax
                ' amount (i1, i2 or i3) is above zero, whatever its base.
                If i1 > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva1 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If i2 > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva2 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If i3 > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva3 & " % " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                ' b4 is shown as a single total, labelled with the name that DevTaxNameSTR(4)
                ' returns.
                If b4 > 0 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL " & DevTaxNameSTR(4) & " " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                    Fuente = New System.Drawing.Font(_FntTitulos, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                Fuente = New System.Drawing.Font(_FntTitulos, 10, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                Fuente = New System.Drawing.Font(_FntTitulos, 10, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString()), decTot, 1), Fuente, Brushes.Black, colimY, Cory, formatFar)
                ' Fuente is switched to the 7-point font before Cory advances, so the step below
                ' the 10-point total is one 7-point line height.
                Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Regular)
                Cory += Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("SIN DERECHO A CREDITO FISCAL " + MonedaSe.ToString(), Fuente, Brushes.Black, 0, Cory)
                ' The gap below the notice is Plt_Opciones(60) blank lines plus one more before
                ' the rule. With the option at 2, the rule lies four 7-point lines below the top
                ' of the notice.
                Cory += Fuente.GetHeight(ev.Graphics)
                Cory += Fuente.GetHeight(ev.Graphics) * Plt_Opciones(60)
                Cory += Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawLine(Pens.Black, 0, Cory, colimY, Cory)


                If Plt_Opciones(2) = 1 Then
                    Fuente = New System.Drawing.Font(_FntTitulos, 7, FontStyle.Regular)
                    ' Imprimimos la leyenda
                    Dim RectMonto As New Rectangle(CorX, Cory, colimY, Fuente.GetHeight(ev.Graphics) * 2)
                    ' The amount in words comes from Num2Text of the converted total. Cory skips
                    ' two lines however long the text turns out to be.
                    ev.Graphics.DrawString("Son " + MonedaSe.ToString() & " " & Num2Text(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString())), Fuente, Brushes.Black, RectMonto, formatxx)
                    Cory += Fuente.GetHeight(ev.Graphics) * 2
                End If

                If Plt_Opciones(56) = 1 Then
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Dim Coletillas As String

                    ' ColetillaTasaCambio builds the note from the total, the first tax band's
                    ' base and tax, the exempt amount and LocalTaxIGTF.
                    Coletillas = ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF)
                    Dim posx As Integer
                    posx = 20
                    ' Box height grows with the text: 20 up to 60 characters, 40 up to 80, and 60
                    ' beyond. Cory then moves past the whole box.
                    If Coletillas.Length > 60 Then posx = 40
                    If Coletillas.Length > 80 Then posx = 60

                    ' Imprimimos la coletilla
                    Dim RectMontox As New Rectangle(0, Cory, colimY, posx)
                    Fuente = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(Coletillas, Fuente, Brushes.Black, RectMontox, formatx)
                    Cory += posx
                End If

            End If

            ' This message and the one below sit outside the Plt_Opciones(55) check, so they print
            ' on the last page even with the summary switched off. Cory advances by the current
            ' font's height before the message but not after it.
            If ModMain.FisMsgDynamic.ToString <> Nothing Then
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
                Fuente = New System.Drawing.Font("Arial", 8, FontStyle.Bold)

                ev.Graphics.DrawString(ModMain.FisMsgDynamic.ToString, Fuente, Brushes.Black, 0, Cory)
            End If


            ' Rows are estimated the same way as for the opening message, then the text is drawn
            ' in a centred 9-point box of that height.
            If ModMain.MensajeEnFacturayNotas.ToString <> "" Then
                Dim rowNUMC1 As Integer = 0
                Dim contandoCaracteres_NumCaracteres1 As Integer = 0
                Dim i1 As Integer
                Dim CajaMensaje1 As Rectangle
                Dim renglCount1 As Integer
                Dim NumcarCount1 As Int32
                NumcarCount1 = Len(ModMain.MensajeEnFacturayNotas.ToString())
                For renglCount1 = 0 To NumcarCount1
                    If contandoCaracteres_NumCaracteres1 = colimx Or renglCount1 = ModMain.MensajeEnFacturayNotas.ToString().Length Then
                        rowNUMC1 = rowNUMC1 + 1
                        contandoCaracteres_NumCaracteres1 = 0
                    Else
                        contandoCaracteres_NumCaracteres1 = contandoCaracteres_NumCaracteres1 + 1
                    End If
                Next
                rowNUMC1 = rowNUMC1 + 1
                Fuente = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
                CajaMensaje1 = New Rectangle(CorX, Cory, colimY, rowNUMC1 * Fuente.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(ModMain.MensajeEnFacturayNotas.ToString(), Fuente, Brushes.Black, CajaMensaje1, formatx)
                Cory += rowNUMC1 * Fuente.GetHeight(ev.Graphics)
            End If

            ' The tail feed is Plt_Opciones(21) lines of whichever font was set last. The dash is
            ' drawn at the end of that feed, making it the lowest mark on the page.
            Cory += Val(Plt_Opciones(21)) * Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", Fuente, Brushes.Black, 0, Cory)

            ' Resetting the shared counters here lets the next print job start at the first row
            ' and the top of the page.
            ItemsImpresos = 0

            CorX = 0
            Cory = 0

            ev.HasMorePages = False
        Else
            Fuente = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ' ItemsImpresos stays where the loop stopped, so the next PrintPage call redraws the
            ' header and resumes the item list from that row.
            ev.HasMorePages = True
        End If

    End Sub

End Class
