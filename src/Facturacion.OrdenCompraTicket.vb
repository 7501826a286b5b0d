' Draws a purchase-order ticket as a PrintPage handler, keeping its position and data in
' class-level fields shared across calls. Each call draws the header (optional title block, order
' number, date, supplier details, time, seller, notes), then item rows from the grid objtt
' starting at row ItemsImpresos. Every drawn line moves the vertical cursor Cory down. When Cory
' reaches the bottom margin, the item loop stops and HasMorePages is set, so the print engine
' calls again; that call redraws the header before the remaining rows. Once every row up to
' maximoTotal is drawn, the footer with totals is added and ItemsImpresos, CorX and Cory are
' reset; Plt_Opciones entries switch sections on or off.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports TfhkaNet.IF.VE
Imports System.IO.Ports
Imports DPFP
Imports DPFP.Capture
Imports DFiscalCOM
Imports ZXing
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Printing
Imports PrtFiscal_DevPrSeInst
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography


Imports Microsoft.Win32
Imports Merchant


Partial Public Class Facturacion


#Region "ENCABEZADO FACTURA"

    ''' <summary>
    ''' Runs once per printed page, so it must leave ItemsImpresos pointing at the next undrawn row
    ''' whenever it asks for another page.
    ''' </summary>
    Private Sub OrdendeCompraTicket_legal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fontFamily = "Arial"
        Dim myfont As New System.Drawing.Font(fontFamily, 8, FontStyle.Bold)
        Dim StrF As New StringFormat
        Dim strFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim strLeft As New StringFormat(StringFormatFlags.NoClip)
        strFormat.Alignment = StringAlignment.Center
        strLeft.Alignment = StringAlignment.Near
        ' StrF is the right-aligned format: together with x = anchoRec, text ends at the right
        ' edge of the ticket instead of starting there.
        StrF.Alignment = StringAlignment.Far

        ' Top offset is option 17 times 20 page units, so option 17 = 2 starts drawing at y = 40.
        ' The same value is restored at the end when another page is requested.
        Cory = Plt_Opciones(17) * 20

        ' CorX is the left end of every separator line drawn below.
        CorX = 0


        Dim totLn As Integer
        Dim anchoRec As Integer

        totLn = 40
        anchoRec = 280

        ' tipoTicket picks the paper width and the character limit used to cut text. Type 0 gives
        ' 280 units and 40 chars, type 1 gives 190 units and 30 chars, and any other value keeps
        ' the 280/40 defaults set just above.
        If tipoTicket = 0 Then

            anchoRec = 280
            totLn = 40


        ElseIf tipoTicket = 1 Then
            anchoRec = 190
            totLn = 30


        End If


        '***********************************ENCABEZADO FACTURA

        If Plt_Opciones(3) = 1 Then
            ' The title block is drawn by TituloFacturaTicket_Best, and the value it returns
            ' becomes the new vertical position.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, totLn, anchoRec, CByte(Val(Plt_Opciones(44))))
        End If

        myfont = New System.Drawing.Font(fontFamily, 9, FontStyle.Bold)


        If Plt_Opciones(8) = 1 Then


            ' The order number is right-aligned at anchoRec and cut to totLn characters.
            ev.Graphics.DrawString(Strings.Left("Orden de Compra # " & PedNum1, totLn), myfont, Brushes.Black, anchoRec, Cory, StrF)

        End If


        ' The cursor advances even when option 8 hides the order number, so that line's space
        ' stays reserved.
        Cory += (myfont.GetHeight(ev.Graphics) + 2)


        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString(), totLn), myfont, Brushes.Black, anchoRec, Cory, StrF)
        Cory += (myfont.GetHeight(ev.Graphics) + 2)


        ' In VB a string compared to Nothing is equal when empty, so the supplier block is skipped
        ' when clinti1 is an empty string.
        If clinti1.ToString() <> Nothing Then


            'NOMBRE COMPLETO Y CEDULA********
            myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left("Proveedor", totLn), myfont, Brushes.Black, 0, Cory)
            Cory += (myfont.GetHeight(ev.Graphics) + 2)
            myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)

            ev.Graphics.DrawString(Strings.Left(clinti1.ToString().ToUpper, totLn), myfont, Brushes.Black, 0, Cory)

            Cory += (myfont.GetHeight(ev.Graphics) + 2)

            ' Prints IDpais followed by the upper-cased cii1 on one line, cut to totLn characters.
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString & " " & cii1.ToString.ToUpper, totLn), myfont, Brushes.Black, 0, Cory)
            Cory += (myfont.GetHeight(ev.Graphics) + 2)




            'NOMBRE COMPLETO Y CEDULA********

            If diri1.ToString() <> Nothing Then
                myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & diri1.ToString(), totLn), myfont, Brushes.Black, 0, Cory)


                Cory += (myfont.GetHeight(ev.Graphics) + 2)

                ' The first address line holds "DIRECCION: " (11 chars) plus totLn-11 address
                ' characters. With totLn = 40, an address longer than 29 chars continues on a
                ' second line from character 30 (Mid is 1-based), up to 40 more characters;
                ' anything past character 69 is not printed.
                If Len(diri1.ToString()) > totLn - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString(), totLn - 10, totLn), myfont, Brushes.Black, 0, Cory)
                    ' This continuation line adds no 2-unit gap, unlike the other lines.
                    Cory += (myfont.GetHeight(ev.Graphics))
                End If


            End If



            If tili1.ToString() <> Nothing Then
                myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)

                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString(), totLn), myfont, Brushes.Black, 0, Cory)


                Cory += (myfont.GetHeight(ev.Graphics) + 2)
            End If

        End If

        myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Regular)
        ev.Graphics.DrawString("Hora: " & Lahora1.ToString(), myfont, Brushes.Black, 0, Cory)
        Cory += (myfont.GetHeight(ev.Graphics) + 2)

        myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)

        myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)


        ' The seller line needs both a non-empty Vendedor1 and option 5 set to 1.
        If Vendedor1.ToString() <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & Vendedor1.ToString(), totLn), myfont, Brushes.Black, 0, Cory)
            Cory += (myfont.GetHeight(ev.Graphics) + 2)
        End If


        ' This heading is always printed, even when neither of the two optional lines below has
        ' text.
        ev.Graphics.DrawString(Strings.Left("Acuerdos y/o Metodos de Pago", totLn), myfont, Brushes.Black, 0, Cory)
        Cory += (myfont.GetHeight(ev.Graphics) + 2)

        '/***********************Datos Extras****************************

        If Transportes1.ToString() <> "" Then
            ev.Graphics.DrawString(Strings.Left(Transportes1.ToString() & " " & cajasbulticos1.ToString(), totLn), myfont, Brushes.Black, 0, Cory)
            Cory += (myfont.GetHeight(ev.Graphics) + 2)
        End If

        If NdetallesExtras.ToString() <> "" Then
            ev.Graphics.DrawString(Strings.Left(NdetallesExtras.ToString(), totLn), myfont, Brushes.Black, 0, Cory)
            Cory += (myfont.GetHeight(ev.Graphics) + 2)
        End If


        '************************************Items
        Dim Linea As New System.Drawing.Rectangle(0, Cory, anchoRec, 5)

        ' Option 58 controls only this separator and the one under TOTAL; the line under the
        ' column header is drawn unconditionally.
        If Plt_Opciones(58) = 1 Then
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, anchoRec, Cory)
        End If

        Cory += 2

        myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
        Dim cadLn As String

        cadLn = "Descripción"

        ev.Graphics.DrawString(cadLn, myfont, Brushes.Black, 0, Cory)

        If Plt_Opciones(31) = 1 Then
            ' Option 31 adds a right-aligned cost heading labelled with the currency in MonedaSe.
            ev.Graphics.DrawString("COSTOS " & MonedaSe.ToString(), myfont, Brushes.Black, anchoRec, Cory, StrF)
        End If
        Cory += (myfont.GetHeight(ev.Graphics) + 2)


        myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)


        Linea = New System.Drawing.Rectangle(0, Cory, anchoRec, 5)


        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, anchoRec, Cory)


        Cory += 2


        Dim strIt1, strIt2 As String
        Dim anchoSIt2 As Int16
        Dim strIt2Rf1 As String
        ' maximoTotal is an inclusive last row index: rows 0 through maximoTotal are printed,
        ' continuing from wherever the previous page stopped.
        While ItemsImpresos <= maximoTotal

            strIt1 = ""

            If Plt_Opciones(27) = 1 Then
                ' With option 27 on, the column 1 value is put in front of the description text.
                strIt1 = objtt.Item(1, ItemsImpresos).Value & " "
            End If


            strIt2 = strIt1 & objtt.Item(2, ItemsImpresos).Value

            ' The first line of an item joins grid columns 0 and 6, an "X", the currency and
            ' column 3. Column 3 is converted by LTmonedaCH and then formatted by My_Formati with
            ' decTot.
            cadLn = " " & objtt.Item(0, ItemsImpresos).Value & " " & objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1)

            ev.Graphics.DrawString(cadLn, myfont, Brushes.Black, 0, Cory)

            Cory += myfont.GetHeight(ev.Graphics)

            ' The description is kept to totLn-14 characters (26 when totLn = 40), leaving room on
            ' the same line for the right-aligned amount.
            anchoSIt2 = totLn - 14

            ' Padding with spaces before cutting makes the string exactly anchoSIt2 characters
            ' long, even when the description is shorter.
            strIt2Rf1 = Strings.Left(strIt2 & Space(anchoSIt2), anchoSIt2)
            ev.Graphics.DrawString(strIt2Rf1, myfont, Brushes.Black, 0, Cory)


            Dim sTot As String
            Dim sPorc As String


            sPorc = objtt.Item(10, ItemsImpresos).Value & "%"

            ' The right-hand figure is column 6, converted and formatted like the other amounts,
            ' followed by column 10 and a percent sign.
            sTot = My_Formati(LTmonedaCH(LocalVmoneda1, objtt.Item(6, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1) & sPorc

            ev.Graphics.DrawString(sTot, myfont, Brushes.Black, anchoRec, Cory, StrF)


            ' A longer description continues on one more line from character anchoSIt2+1, up to
            ' totLn characters. With totLn = 40, characters 27-66 go there and the rest is
            ' dropped.
            If strIt2.Length > anchoSIt2 Then
                Cory += myfont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(strIt2, anchoSIt2 + 1, totLn), myfont, Brushes.Black, 0, Cory)
            End If

            Cory += myfont.GetHeight(ev.Graphics) + 5

            ' The row counts as printed before the page check, so the next page starts with the
            ' following row.
            ItemsImpresos += 1

            ' The check runs only after a whole item is drawn, so the last item on a page can
            ' extend past the bottom margin.
            If Cory >= ev.MarginBounds.Bottom Then
                'set more pages to true so you will be called again'
                Exit While
            End If

        End While

        ''''''''SI SE TERMINO DE IMPRIMIR LOS ITEMS IMPRIMO EL PIE DE PAGINA********************
        '****CAMBIO
        'ItemsImpresos++, el ultimo item impreso es Total_items-1, por el incremento en la lectura
        'se debe validar el Total_items incll la descripcion extra del ultimo item
        If ItemsImpresos > maximoTotal Then


            ' The footer is reached only once ItemsImpresos is past maximoTotal. Otherwise the
            ' Else branch requests another page.
            Linea = New System.Drawing.Rectangle(0, Cory, anchoRec, 5)

            ' The footer follows the last item on the same page; only the item loop checks the
            ' bottom margin.
            If Plt_Opciones(58) = 1 Then
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, anchoRec, Cory)
            End If


            Cory += 1

            If Plt_Opciones(4) = 1 Then
                myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Bold)
                ' Here ItemsImpresos equals maximoTotal+1, which is the number of rows 0 through
                ' maximoTotal. For example, maximoTotal = 4 prints "Total Items 5".
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, myfont, Brushes.Black, 0, Cory)

                myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                Cory += myfont.GetHeight(ev.Graphics) + 5
            End If

            If CuponDesco.ToString() <> "" Then
                ' The coupon text is cut to 90 characters rather than totLn.
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString(), 90), myfont, Brushes.Black, 0, Cory)
                Cory += myfont.GetHeight(ev.Graphics)
            End If

            ' Option 55 controls the whole totals block: subtotal, discounts, surcharges, tax
            ' lines, TOTAL and the amount in words.
            If (Plt_Opciones(55) = 1) Then

                myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)
                myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                ' Every amount in the footer goes through LTmonedaCH with LocalVmoneda1 and
                ' MonedaSe, then My_Formati with decTot, and is drawn right-aligned at anchoRec.
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                Cory += myfont.GetHeight(ev.Graphics)


                ' Discount and surcharge lines appear only when their totals are positive; a zero
                ' or negative total prints nothing.
                If Tot_Desc1 > 0 Then
                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)
                End If


                If Tot_Recargo1 > 0 Then
                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)
                End If

                ''//////////////TOTAL EXENTOS////////////////


                If be > 0 Then

                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, be, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)
                End If


                ''//////////////TOTAL EXENTOS////////////////

                If i1 > 0 Then

                    ' Each of the three tax rates prints two lines (base and tax), but only when
                    ' its tax amount (i1, i2, i3) is positive. A rate with a base but zero tax is
                    ' not shown.
                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva1 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b1, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)


                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva1 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i1, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)

                End If




                If i2 > 0 Then

                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva2 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b2, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)


                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva2 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i2, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)

                End If


                If i3 > 0 Then

                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & Iva3 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b3, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)


                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString(IVApais.ToString() & " " & Iva3 & " % " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, i3, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)

                End If

                ' The fourth base has no tax line and is labelled by DevTaxNameSTR(4) instead of a
                ' percentage.
                If b4 > 0 Then
                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & DevTaxNameSTR(4) & " " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                    myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                    Cory += myfont.GetHeight(ev.Graphics)
                End If



                myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString(), myfont, Brushes.Black, 0, Cory)

                myfont = New System.Drawing.Font(fontFamily, 8, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString()), decTot, 1), myfont, Brushes.Black, anchoRec, Cory, StrF)
                Cory += myfont.GetHeight(ev.Graphics)
                If Plt_Opciones(58) = 1 Then
                    ev.Graphics.DrawLine(Pens.Black, CorX, Cory, anchoRec, Cory)
                End If
                Cory += 2
                If Plt_Opciones(2) = 1 Then
                    myfont = New System.Drawing.Font(fontFamily, 7, FontStyle.Regular)
                    Dim TxTot2line As New System.Drawing.Rectangle(CorX, Cory, anchoRec, myfont.GetHeight(ev.Graphics) * 2)
                    ' The amount in words uses the same conversion, but passes 0 as the last
                    ' argument to My_Formati instead of 1. It starts at the x position given by
                    ' option 24.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString() & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, montoApagar1, MonedaSe.ToString()), decTot, 0)), myfont, Brushes.Black, Plt_Opciones(24), Cory)
                    ' Two line heights are reserved so the amount in words can wrap onto a second
                    ' line.
                    Cory += myfont.GetHeight(ev.Graphics) * 2
                End If
            End If



            '''''''''''''**********************************CREA ESPACIO EN BLANCO 
            Cory += Val(Plt_Opciones(21)) * myfont.GetHeight(ev.Graphics)
            ' The blank gap is option 21 times the height of the font last set. The dash is drawn
            ' at the end of that gap.
            ev.Graphics.DrawString("-", myfont, Brushes.Black, 0, Cory)


            ''''''Parametros iniciales EN ZERO NUEVAMENTE PORQUE SI NO AUMENTA EL ESPACIO
            ItemsImpresos = 0
            ' These fields are class-level and persist between PrintPage calls, so they must be
            ' cleared here or the next job would start mid-list and lower on the page.
            CorX = 0
            Cory = 0
            ''''''NO MAS PAGINAS
            ev.HasMorePages = False
        Else
            CorX = 0
            ' The next page starts at the same top offset as the first. ItemsImpresos is left as
            ' is, so printing resumes at the first row not yet drawn.
            Cory = Plt_Opciones(17) * 20
            'more pages so i will be called again - in this else-part'
            ev.HasMorePages = True

        End If
    End Sub

#End Region


End Class
