' Prints one complete sales ticket (invoice, credit note or debit note) on a single page through a
' PrintPageEventArgs. Text is drawn top to bottom, with the class field Cory as the shared
' vertical cursor. The page carries header lines, customer data, the item rows read from the grid
' objtt, the totals and tax blocks, optional exchange-rate and message text, and an optional Code
' 128 barcode and QR code. Entries of Plt_Opciones switch most sections on or off. When it
' finishes, the method resets ItemsImpresos, ItemsActuales, Cory and CorX and sets HasMorePages to
' False, so each print starts again from the first item.
Imports System.Drawing.Printing

Imports System.Net.Mail
Imports MySql.Data.MySqlClient

Imports System.Drawing

Imports System.Security.Cryptography
Imports ZXing
Imports ZXing.Common


Partial Public Class Facturacion

    ''' <summary>
    ''' Its signature matches a PrintPage handler. Every line is drawn at X = 0 in an 8 pt font, and
    ''' most strings are cut to nchr characters so they fit the paper width.
    ''' </summary>
    Private Sub FlegalTicket_SF_VE(sender As System.Object,
        ev As PrintPageEventArgs)
        Dim ningunLL As String = "Arial"
        Dim fNVenta As New StringFormat(StringFormatFlags.NoClip)
        Dim FEncabezado As Font = New Font(ningunLL, 8.0!, FontStyle.Regular)
        ' nchr is the line width in characters. Most padding and truncation below is computed from
        ' it.
        Dim nchr As Short = 40

        Dim altolinea As Integer = 15
        ' Odd tipoTicket values (1, 3, 5) use 30 columns and even values use 40. Any value outside
        ' 0–5 keeps the default of 40. The branches further down treat 2/3 as credit notes, 4/5 as
        ' debit notes and everything else as an invoice.
        If tipoTicket = 0 Then
            nchr = 40
        ElseIf tipoTicket = 1 Then
            nchr = 30
        ElseIf tipoTicket = 2 Then
            nchr = 40
        ElseIf tipoTicket = 3 Then
            nchr = 30
        ElseIf tipoTicket = 4 Then
            nchr = 40
        ElseIf tipoTicket = 5 Then
            nchr = 30
        End If
        ' The starting offset is Plt_Opciones(17) × 20 pixels, so a setting of 3 starts printing
        ' at Y = 60.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        If Plt_Opciones(3) = 1 Then
            ' The title routine receives the cursor and returns the new Y position, which replaces
            ' Cory.
            Cory = TituloFacturaTicket(ev, Cory, CorX, nchr, altolinea)
        End If
        Cory += altolinea
        ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                         Cory)
        If Plt_Opciones(0) = 1 Then
            Cory += altolinea
            ev.Graphics.DrawString("      Serie " & NserieLocal.ToString(), FEncabezado, Brushes.Black, 0,
                         Cory)
        End If
        Dim TipoDOCCC As String = ""
        ' The document-type prefix goes in front of the document number only when option 12 is on.
        ' Otherwise it is empty.
        If Plt_Opciones(12) = 1 Then
            TipoDOCCC = Plt_Datos(1)
        End If
        ' Option 8 controls whether a number line is printed. Each document kind prints its own
        ' number field.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then
                Cory += altolinea
                ev.Graphics.DrawString(Strings.Left("  Nota de Crédito # " & TipoDOCCC & NCreditoGeneral, nchr), FEncabezado, Brushes.Black, 0,
                             Cory)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If Plt_Opciones(8) = 1 Then
                Cory += altolinea
                ev.Graphics.DrawString(Strings.Left("  Nota de Débito # " & TipoDOCCC & NDebitogeneral, nchr), FEncabezado, Brushes.Black, 0,
                             Cory)
            End If
        Else
            If Plt_Opciones(8) = 1 Then
                Cory += altolinea
                ev.Graphics.DrawString(Strings.Left("  " & DocSTR.ToString() & " " & TipoDOCCC & NFacturaGeneral, nchr), FEncabezado, Brushes.Black, 0,
                             Cory)
            End If
        End If
        Cory += altolinea
        ev.Graphics.DrawString(Strings.Left("  Fecha: " & FechaEmite1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                                Cory)
        Cory += altolinea
        ev.Graphics.DrawString(Strings.Left("  Hora: " & Lahora1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                                    Cory)


        ' The cursor moves once before the branch. Note types print two lines here (linked invoice
        ' and its date), while invoices print one line (credit with due date, or cash).
        Cory += altolinea
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString, FEncabezado, Brushes.Black, 0,
                                Cory)
            Cory += altolinea
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), FEncabezado, Brushes.Black, 0,
                                    Cory)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NdocAfectado1.ToString, FEncabezado, Brushes.Black, 0,
                                Cory)
            Cory += altolinea
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), FEncabezado, Brushes.Black, 0,
                                    Cory)
        Else
            If Cond_pago1 Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                                        Cory)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", nchr), FEncabezado, Brushes.Black, 0,
                                                        Cory)
            End If
        End If

        ' The extra 3 pixels separate the customer block from the header.
        Cory += (altolinea + 3)
        ' In Visual Basic, comparing a String with Nothing treats an empty string as equal. So the
        ' customer block is skipped when the name is empty.
        If clinti1.ToString() <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                        Cory)
            Cory += altolinea
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString().ToUpper(), nchr), FEncabezado, Brushes.Black, 0, Cory)
            Cory += altolinea
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString() & " " & cii1.ToString().ToUpper(), nchr), FEncabezado, Brushes.Black, 0,
                         Cory)
            Cory += altolinea
            If diri1.ToString() <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & diri1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                            Cory)
                Cory += altolinea
                ' "DIRECCION: " takes 11 characters, so the first line shows the first nchr − 11
                ' address characters. The second line continues from character nchr − 10. With
                ' nchr = 40, characters 1–29 go on the first line and 30–69 on the second.
                ' Anything beyond that is not printed.
                If Len(diri1.ToString()) > nchr - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString(), nchr - 10, nchr), FEncabezado, Brushes.Black, 0,
                            Cory)
                    Cory += altolinea
                End If
            End If
            If tili1.ToString() <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & tili1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                            Cory)
                Cory += altolinea
            End If
        End If

        If mensajeNuevo1.ToString() <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                            Cory)
            ' This step uses the font's real line height plus 2 pixels instead of the fixed
            ' altolinea.
            Cory += (FEncabezado.GetHeight(ev.Graphics) + 2)
        End If
        If Vendedor1.ToString() <> Nothing And Plt_Opciones(6) = 1 Then
            ev.Graphics.DrawString(Strings.Left(MesoneroName.ToString() & " " & Vendedor1.ToString().ToUpper(), nchr), FEncabezado, Brushes.Black, 0,
                             Cory)
            Cory += altolinea
        End If

        If Transportes1.ToString <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Huesped:" & Transportes1.ToString() & "-" & cajasbulticos1.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                         Cory)
            Cory += altolinea
        End If

        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Operador: " & OperadorDiariodeTurno, nchr), FEncabezado, Brushes.Black, 0,
                         Cory)
            Cory += altolinea
        End If
        ev.Graphics.DrawString(StrDup(nchr, "-"), FEncabezado, Brushes.Black, 0,
                              Cory)
        Cory += altolinea
        ' The label is padded and cut to nchr − 7 characters, so the 7-letter "PRECIOS" ends
        ' exactly at column nchr (33 + 7 with nchr = 40).
        ev.Graphics.DrawString(Strings.Left("Descripción " & Space(nchr - 7), nchr - 7) & "PRECIOS", FEncabezado, Brushes.Black, 0,
                             Cory)
        Cory += altolinea
        ev.Graphics.DrawString(StrDup(nchr, "-"), FEncabezado, Brushes.Black, 0,
                                 Cory)
        Cory += altolinea
        ' All remaining items from ItemsImpresos through maximoTotal (inclusive) are drawn on this
        ' page. The page height is never checked. Columns read from objtt: 0 quantity, 1 serial, 2
        ' description, 3 unit price, 4 line amount, 5 tax code, and 12–14 promotion text.
        While ItemsImpresos <= maximoTotal
            Dim elSerial As String = ""
            If Plt_Opciones(27) = 1 Then
                elSerial = objtt(1, ItemsImpresos).Value & " "
            End If
            Dim rStr As String = elSerial & objtt(2, ItemsImpresos).Value
            ' The quantity line appears only for positive quantities. The unit price is converted
            ' with LTmonedaCH to MonedaSe before formatting.
            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                Dim DCantidad As String = "Cant. " & objtt(0, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, objtt(3, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1)
                ' With option 30 off, the unit price is dropped and only the quantity is shown.
                If Plt_Opciones(30) = 0 Then
                    DCantidad = "Cantidad " & objtt(0, ItemsImpresos).Value
                End If
                ev.Graphics.DrawString(DCantidad, FEncabezado, Brushes.Black, 0,
                                Cory)
                Cory += altolinea
            End If
            Dim mxx As Short = nchr
            Dim mPrx As String = ""
            Dim LiTipoItem As String = ""
            ' Option 32 tags each priced row with " G" when its tax value is above zero, and with
            ' " E" otherwise. Rows with zero quantity get no tag.
            If Plt_Opciones(32) = 1 Then
                If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim taxesim As Double = DevTaxNowValorDbl(objtt(5, ItemsImpresos).Value)
                    LiTipoItem = " E"
                    If taxesim > 0 Then
                        LiTipoItem = " G"
                    End If
                End If
            End If
            ' The amount is right-aligned in a 20-character field after one space, so the price
            ' column takes 21 characters plus the tag. The description width shrinks to nchr − 21
            ' (19 when nchr = 40).
            If Plt_Opciones(31) = 1 Then
                mPrx = " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, objtt(4, ItemsImpresos).Value, MonedaSe.ToString()), decTot, 1), 20) & LiTipoItem
                mxx = nchr - 21
            End If
            Dim Linea1 As String = ""
            Dim Linea2 As String = ""
            ' Without a price column, the description wraps onto at most two lines of mxx
            ' characters. Text beyond 2 × mxx is dropped.
            If mPrx = "" Then
                Linea1 = Strings.Left(rStr, mxx)
                If rStr.Length > mxx Then
                    Linea2 = Mid(rStr, mxx + 1, mxx)
                End If
            Else
                If rStr.Length > mxx Then
                    Linea1 = Strings.Left(rStr, nchr)
                    Linea2 = Mid(rStr & Space(nchr), nchr + 1, mxx) & mPrx
                Else
                    ' A short description is padded to mxx so the price starts at the same column
                    ' on every row.
                    Linea1 = Strings.Left(rStr & Space(mxx), mxx) & mPrx
                End If
            End If
            If Linea1 <> "" Then
                ev.Graphics.DrawString(Linea1, FEncabezado, Brushes.Black, 0,
                                    Cory)
            End If
            If Linea2 <> "" Then
                Cory += altolinea
                ev.Graphics.DrawString(Linea2, FEncabezado, Brushes.Black, 0,
                               Cory)
            End If

            Cory += altolinea
            ' A non-empty promotion cell is split on "|". Only the text after the first separator
            ' is printed, cut to 40 characters whatever nchr is.
            If CStr(objtt(12, ItemsImpresos).Value) <> "" Then
                Dim Proms() As String = Split(objtt(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(Proms(1), 40), FEncabezado, Brushes.Black, 0, Cory)
                Cory += altolinea
            End If
            If CStr(objtt(13, ItemsImpresos).Value) <> "" Then
                Dim Proms() As String = Split(objtt(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(Proms(1), 40), FEncabezado, Brushes.Black, 0, Cory)
                Cory += altolinea
            End If
            If CStr(objtt(14, ItemsImpresos).Value) <> "" Then
                Dim Proms() As String = Split(objtt(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Strings.Left(Proms(1), 40), FEncabezado, Brushes.Black, 0, Cory)
                Cory += altolinea
            End If
            ItemsImpresos += 1
        End While

        ' The loop ends only once ItemsImpresos passes maximoTotal, so this condition holds
        ' whenever the loop has finished, and the footer follows the items.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(StrDup(nchr, "-"), FEncabezado, Brushes.Black, 0,
                                    Cory)
            Cory += altolinea

            ' The item count uses a temporary 6 pt bold font. The 8 pt regular font is restored
            ' right after.
            If Plt_Opciones(5) = 1 Then
                FEncabezado = New Font(ningunLL, 6.0!, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, FEncabezado, Brushes.Black, 0,
                                Cory)
                Cory += altolinea
                FEncabezado = New Font(ningunLL, 8.0!, FontStyle.Regular)
            End If

            ' Each totals row is a label padded or cut to nchr − 15 characters plus the amount
            ' right-aligned in 15, which gives exactly nchr characters (25 + 15 for a 40-column
            ' ticket).
            ev.Graphics.DrawString(Strings.Left(" SUB TOTAL " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(montoSub, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
            Cory += altolinea
            If Tot_Desc1 > 0 Then
                ev.Graphics.DrawString(Strings.Left("  DESCUENTOS " & prdes1 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(Tot_Desc1, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea

            End If

            If Tot_Recargo1 > 0 Then
                ev.Graphics.DrawString(Strings.Left("  RECARGOS " & prRec1 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(Tot_Recargo1, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea

            End If
            ' The exempt total and each of the three tax-rate pairs (base and tax) print only when
            ' their amount is above zero. A rate with zero tax shows no base line.
            If be > 0 Then
                ev.Graphics.DrawString(Strings.Left(" TOTAL EXENTO " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(be, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea
            End If
            If i1 > 0 Then
                ev.Graphics.DrawString(Strings.Left(" BASE IMPONIBLE " & Iva1 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(b1, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea
                ev.Graphics.DrawString(Strings.Left(" " & IVApais.ToString() & " " & Iva1 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(i1, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea

            End If
            If i2 > 0 Then
                ev.Graphics.DrawString(Strings.Left(" BASE IMPONIBLE " & Iva2 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(b2, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea
                ev.Graphics.DrawString(Strings.Left(" " & IVApais.ToString() & " " & Iva2 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(i2, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea
            End If
            If i3 > 0 Then
                ev.Graphics.DrawString(Strings.Left(" BASE IMPONIBLE " & Iva3 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(b3, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea
                ev.Graphics.DrawString(Strings.Left(" " & IVApais.ToString() & " " & Iva3 & " % " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(i3, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea
            End If

            ' Unlike the rows above, this base is converted to MonedaSe first. Its layout is nchr
            ' − 16 label characters, one space and a 15-character amount, still nchr in total.
            If b4 > 0 Then
                ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & DevTaxNameSTR(4) & Space(nchr), nchr - 16) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, b4, MonedaSe.ToString()), decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                 Cory)
                Cory += altolinea
            End If

            ev.Graphics.DrawString(Strings.Left(" TOTAL    " & Space(nchr - 15), nchr - 15) & Strings.Right(Space(15) & My_Formati(montoApagar1, decTot, 1), 15), FEncabezado, Brushes.Black, 0,
                                           Cory)
            Cory += altolinea
            ev.Graphics.DrawString(StrDup(nchr, "*"), FEncabezado, Brushes.Black, 0,
                                             Cory)
            Cory += altolinea

            ' The exchange-rate note prints on up to two lines of nchr characters, and anything
            ' longer is not shown. The 7 pt font set here stays in effect for the amount-in-words
            ' line that follows.
            If Plt_Opciones(56) = 1 Then
                Dim TextoBSFAC As String = ColetillaTasaCambio(montoApagar1, b1, i1, be, LocalTaxIGTF)
                FEncabezado = New Font("Arial", 7.0!, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left(TextoBSFAC, nchr), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea
                ev.Graphics.DrawString(Mid(TextoBSFAC, nchr + 1, nchr), FEncabezado, Brushes.Black, 0,
                                           Cory)
                Cory += altolinea + 5
            End If

            If Plt_Opciones(2) = 1 Then
                ' Num2Text turns the total into words. The sentence is cut to nchr characters.
                ev.Graphics.DrawString(Strings.Left("Son " & Mone.ToString() & " " & Num2Text(CStr(montoApagar1)), nchr), FEncabezado, Brushes.Black, 0,
                                      Cory)
                Cory += altolinea + 5
            End If


            If Plt_Opciones(1) = 1 Then
                ' The payment breakdown prints only when eTipoDoc is 0, even when option 1 is on.
                If eTipoDoc = 0 Then
                    ev.Graphics.DrawString(Strings.Left("Pagado en: " & MontosPagos1.ToString(), nchr), New Font("Arial", 6.0!, FontStyle.Bold), Brushes.Black, 0,
                                      Cory)
                    Cory += altolinea
                End If

            End If
            If FisMsgDynamic.ToString() <> Nothing Then
                ' The bold 8 pt font set here is also used for MensajeEnFacturayNotas below.
                FEncabezado = New Font("Arial", 8.0!, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString(), FEncabezado, Brushes.Black, 0,
                                          Cory)
                Cory += altolinea + 5
            End If

            If MensajeEnFacturayNotas.ToString <> "" Then

                ev.Graphics.DrawString(Strings.Left(MensajeEnFacturayNotas.ToString(), nchr), FEncabezado, Brushes.Black, 0,
                                        Cory)
                'En caso de un mensaje extenso
                Cory += altolinea
                ' The loop walks the characters after the first nchr. z counts up to nchr − 1, and
                ' each time it does, or when the last character is reached, one nchr-wide slice
                ' starting at inicio is drawn. With nchr = 40 and 100 characters, characters 41–80
                ' print when x = 80 and characters 81–100 print when x = 100.
                If MensajeEnFacturayNotas.ToString.Length > nchr Then
                    Dim y As Integer = 0
                    Dim z As Integer = 0
                    Dim inicio As Integer = nchr + 1

                    For x As Integer = nchr + 1 To MensajeEnFacturayNotas.ToString.Length
                        If z = nchr - 1 Or x = MensajeEnFacturayNotas.ToString.Length Then
                            y = 1
                            z = 0
                        Else
                            z += 1
                        End If

                        If y = 1 Then
                            ev.Graphics.DrawString(Mid(MensajeEnFacturayNotas.ToString, inicio, nchr), FEncabezado, Brushes.Black, 0,
                                        Cory)
                            Cory += altolinea + 5
                            inicio += nchr
                            y = 0
                        End If

                    Next

                End If
            End If

            ' The Code 128 barcode of PedNum1 is drawn 100 × 50 pixels, 20 pixels from the left.
            ' Any exception during drawing is caught, so the rest of the ticket still prints. Cory
            ' is not advanced by the image height.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += altolinea

                    Dim verAnchoCDBarra As Short = 100
                    Dim verAltoCDBarra As Short = 50
                    Dim margen As Integer = 20
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + margen, Cory, CInt(verAnchoCDBarra), CInt(verAltoCDBarra))
                Catch ex As Exception

                End Try

            End If
            ' The QR code is drawn only when Cuufe1 is not empty, at 100 × 100 pixels. Failures
            ' are caught in the same way as for the barcode.
            If Cuufe1 <> "" Then
                Try
                    Cory += altolinea

                    Dim verAnchoCDBarra As Short = 100
                    Dim verAltoCDBarra As Short = 100
                    Dim margen As Integer = 20
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Cuufe1), CorX + margen, Cory, CInt(verAnchoCDBarra), CInt(verAltoCDBarra))
                Catch ex As Exception

                End Try
            End If

            ' The bottom feed is Plt_Opciones(21) lines plus 1 pixel; a setting of 5 with
            ' altolinea 15 moves the cursor 76 pixels before the final dash.
            Cory += (Val(Plt_Opciones(21)) * altolinea + 1)
            ev.Graphics.DrawString("-", FEncabezado, Brushes.Black, 0,
                                 Cory)

            ' Resetting the shared counters and cursor lets the next print job start from the
            ' first item at the top. HasMorePages = False makes this the last page.
            ItemsImpresos = 0
            ItemsActuales = 0

            CorX = 0
            Cory = altolinea
            ev.HasMorePages = False
        End If

    End Sub

End Class
