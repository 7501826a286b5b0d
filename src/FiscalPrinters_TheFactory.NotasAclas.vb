' Prints a credit note and a debit note on a fiscal printer by sending text commands in a fixed
' order. The order is: port setup and status check, header lines, one item command per grid row,
' an optional surcharge item, the subtotal, an optional discount, the payment, and an optional
' closing command. The two functions are identical except for the item prefix, which is "C+" for
' the credit note and "D+" for the debit note. The shared PFNerror flag collects failures along
' the way. A failure path calls BIO_CancelTR and returns False, and only a clean run calls
' BIO_Closeport and returns True.
Imports System.Threading

Partial Public Class FiscalPrinters_TheFactory


#Region "Factura Legal"
    ''' <summary>
    ''' Prints a credit note from the rows of the grid passed in Obji. Returns True only if PFNerror
    ''' is still False after every command has been sent. Obji is converted to DataGridView before
    ''' the Try block, so a wrong object type raises an exception to the caller instead of being
    ''' caught below.
    ''' </summary>
    Friend Function ACLPP9_LegNotaCr(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados As Double(), MontosPagadosDet As String(), Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean

        Dim dg1 As DataGridView = Obji
        Dim precioitem, cntidaditem As Double
        Dim Calif As Char
        Dim SubTot As Double
        Dim salir As Boolean
        Dim numcorrefe As Short
        Dim anchod As Integer
        Dim lngi As Integer
        Dim tempor As String
        Dim byi As Short
        Dim MililLote As Integer
        Dim preciFinal As Double

        ' Maximum number of characters for an item description line; with Fis3, longer text spills
        ' onto one continuation line.
        MililLote = 120
        ' Item prefix that marks every item and surcharge command as a credit-note line.
        Dim MyCmd As String = "C+"


        BIO_Iniciopts()
        ' A True status read counts as an error, so the transaction is cancelled before any header
        ' is sent.
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If

        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)

        ' PFNerror is not cleared in this function, so a True value left by an earlier call, or
        ' set by the status read above, stops the document here.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            anchod = 48
            ' VB treats Nothing as equal to "", so a missing name or ID is also replaced and these
            ' two header fields are never blank.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            ' A failure on the client name or ID cancels at once. Failures on the next three
            ' header commands only set PFNerror and are checked together after all header lines.
            salir = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, 34), 50)
            If Not salir Then
                BIO_CancelTR()
                Return False
            End If

            salir = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Not salir Then
                BIO_CancelTR()
                Return False
            End If

            If serialprt1 = "" Then serialprt1 = "No Aplica"
            salir = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)
            If Not salir Then
                PFNerror = True
            End If
            salir = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Not salir Then
                PFNerror = True
            End If
            ' Sends the first 6 and the last 2 characters of nota2, so "ABCDEFGHIJ" becomes
            ' "ABCDEFIJ". Text shorter than 8 characters repeats itself: "ABCD" becomes "ABCDCD".
            salir = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)
            If Not salir Then
                PFNerror = True
            End If


            ' anchod (48) is the width of a free-text line, and every free-text line is cut to
            ' that width.
            tempor = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, anchod)

            ' numcorrefe starts at 0, so the ID line is numbered "01". The address lines and the
            ' phone/operator line take the following numbers in order, for example 02, 03, 04.
            numcorrefe = numcorrefe + 1
            salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Left(tempor, anchod), 50)
            'lineas de la direccion del almacen.

            If diri <> Nothing Then
                numcorrefe = numcorrefe + 1
                salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Left(diri, anchod), 50)
                ' An address longer than 48 characters is split into two lines. For a
                ' 100-character address, characters 1–48 and 49–96 are printed and 97–100 are
                ' dropped.
                If diri.Length > anchod Then
                    numcorrefe = numcorrefe + 1
                    salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Mid(diri, anchod + 1, anchod), 50)
                End If
            End If


            ' Phone and operator share one line. If both are missing, no line is sent and the
            ' numbering does not advance.
            tempor = ""
            If tili <> Nothing Then
                tempor = tempor & "Tlf: " & tili & " "
            End If
            If OperadorDiariodeTurno <> "" Then
                tempor = tempor & "Operador: " & OperadorDiariodeTurno
            End If
            If tempor <> "" Then
                numcorrefe = numcorrefe + 1
                salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Left(tempor, anchod), 50)
            End If

            System.Threading.Thread.Sleep(50)
            ' Deferred check of the PFNerror value set by the nota1, serial or nota2 header
            ' commands.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            ' Each grid row becomes exactly one item command: a priced item, or a text-only line
            ' when the quantity is zero or less.
            For lngi = 0 To dg1.Rows.Count - 1


                ' Maps the tax name in column 5 to a code. DevTaxNameSTR entries 0, 1, 2 and 3
                ' give codes "0" to "3", entry 5 gives "4", and any name that does not match falls
                ' back to "0".
                If dg1.Item(5, lngi).Value = DevTaxNameSTR(0) Then
                    Calif = "0"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(1) Then
                    Calif = "1"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(2) Then
                    Calif = "2"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(3) Then
                    Calif = "3"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(5) Then
                    Calif = "4"
                Else
                    Calif = "0"
                End If
                Dim CostoU1 As Double = 0
                If IsNumeric(dg1.Item(16, lngi).Value) Then CostoU1 = dg1.Item(16, lngi).Value
                'preciOIID NETO 
                preciFinal = dg1.Item(3, lngi).Value
                ' Unit price comes from column 3 and quantity from column 0. Both are converted
                ' implicitly, so a non-numeric cell throws and ends in the Catch block.
                precioitem = preciFinal
                cntidaditem = dg1.Item(0, lngi).Value
                SubTot = precioitem * cntidaditem

                'Imprimeix items
                Dim itm As String
                itm = dg1.Item(2, lngi).Value
                ' With Fis1, the code from column 1 is placed before the description between bars,
                ' so code A12 and description Widget give "|A12|Widget".
                If Fis1 Then
                    itm = "|" & dg1.Item(1, lngi).Value.ToString & "|" & dg1.Item(2, lngi).Value
                End If

                Dim Myitem As String = ""

                ' A row with zero or negative quantity is printed as an "@" text line with no
                ' price.
                If cntidaditem <= 0 Then
                    Myitem = "@" & Microsoft.VisualBasic.Left(ReemP(itm), MililLote)
                Else

                    Dim mprecio As String = Format(precioitem, "0.00")
                    Dim mcant As String = Format(cntidaditem, "0.000")

                    ' For code "1", price 12.5 and quantity 2, the command is
                    ' "GC+112.50||2.000||Widget". Format follows the current culture, so the
                    ' decimal separator can vary.
                    Myitem = "G" & MyCmd & Calif & mprecio & "||" & mcant & "||" & Microsoft.VisualBasic.Left(ReemP(itm), MililLote)

                End If


                ' contapasoLote counts send attempts. The Do loop re-tests the same result, so it
                ' only pauses: about 40 ms after a success and about 1.6 s (40 × 40 ms) after a
                ' failure. A first failure reads the status and resends once. A second failure
                ' cancels the document.
                Dim contapasopago As Integer = 0, contapasoLote As Byte = 0
pagoitem:       If Myitem <> "" Then
                    contapasoLote = contapasoLote + 1
                    salir = SendCmdToLast(Myitem, 50)
                    Do
                        Thread.Sleep(40)
                        contapasopago = contapasopago + 1
                    Loop Until salir = True Or contapasopago = 40
                    If contapasopago >= 40 And salir = False Then
                        BIO_GetReadStatus()
                        If contapasoLote = 1 Then
                            contapasopago = 0
                            GoTo pagoitem
                        End If
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3, characters 121–240 of the description go on one extra "@" line, and
                ' anything beyond 240 characters is not printed.
                If Fis3 And itm.Length > MililLote Then
                    salir = SendCmdToLast("@" & Mid(itm, MililLote + 1, MililLote), 50)
                End If


                'Placa Variables
                If dg1.Item(12, lngi).Value <> "" Then
                    ' Columns 12–14 are printed the same way. Appending "|" before Split
                    ' guarantees at least two elements, so Vec0(1) always exists. "K|ABC" prints
                    ' "ABC", and a value without a bar, such as "XYZ", prints an empty "*** "
                    ' line.
                    Dim Vec0 As String() = Split(dg1.Item(12, lngi).Value & "|", "|")
                    salir = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Vec0(1), MililLote), 50)
                End If
                If dg1.Item(13, lngi).Value <> "" Then
                    Dim Vec0 As String() = Split(dg1.Item(13, lngi).Value & "|", "|")
                    salir = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Vec0(1), MililLote), 50)
                End If
                If dg1.Item(14, lngi).Value <> "" Then
                    Dim Vec0 As String() = Split(dg1.Item(14, lngi).Value & "|", "|")
                    salir = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Vec0(1), MililLote), 50)
                End If

            Next


            ' The surcharge is added as one more item with tax code "0" and quantity 1. For prRec
            ' 10 and Tot_Recargo 5, the command is "GC+05.00||1||SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then  'Solo si se configuró el recargo 
                Dim reciCad As String = Format(prRec, "0.00")
                Dim reciVal As String = Format(Tot_Recargo, "0.00")
                Dim cantum As String = "1"
                Dim myitem As String = "G" & MyCmd & "0" & reciVal & "||" & cantum & "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & reciCad & " %)"), MililLote)
                salir = SendCmdToLast(myitem, 50)
                Thread.Sleep(90)
            End If


            ' The subtotal must succeed before the barcode, discount and payment are sent; a
            ' failure cancels the document.
            salir = SendCmdToLast("3", 50) ' subtotal
            Thread.Sleep(50)
            If salir = False Then
                BIO_CancelTR()
                Return False
            End If

            ' A barcode is sent only when Fis5 and SIcodigobarra are both set and BIO_CodigoBarra
            ' returns a non-empty command.
            If Fis5 Then
                If SIcodigobarra = True Then
                    Dim strco As String = BIO_CodigoBarra(PedNum, "y")
                    If strco <> "" Then salir = SendCmdToLast(strco, 50)
                End If
            End If


            ' The discount is sent after the subtotal, with prdes formatted to two decimals. A
            ' failure cancels the document.
            If prdes > 0 Then
                Dim recadesc As String = Format(prdes, "0.00")
                salir = SendCmdToLast("GP-*" & recadesc, 50) 'subtotal descuento
                Thread.Sleep(90)
                If salir = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' The extra message is printed only when it is longer than 2 characters. byi starts at
            ' 0, so this line is numbered "01". A Nothing message throws here and ends in the
            ' Catch block.
            If mensajeNuevo.Length > 2 Then
                byi = byi + 1
                salir = SendCmdToLast("i" & Microsoft.VisualBasic.Format(byi, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, anchod), 50)
            End If
            '''''''''DESCRIPCION DE COMO PAGARON''''''''''''''''''''      1 donde la cadena
            ' de pago sera :EFE|DOL
            ' 1,2,3 Su valor es la cantidad con que pagaron

            If Cond_pago Then
                ' With Cond_pago set and no IGTF amount, only "109" is sent. In every other case,
                ' the payment details are handled by BIO_MediosdePagos.
                If NmontoIGTF > 0 Then
                    salir = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    salir = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                salir = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If

            ' VlFlag50 = 1 adds one more "199" command after the payment.
            If VlFlag50 = 1 Then
                salir = SendCmdToLast("199", 50)
            End If

            ' BIO_Closeport is called on this path only. Every other exit cancels the document or
            ' returns without closing the port.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            End If

            ' When PFNerror is set at the end, the cancel is sent only if the status read returns
            ' True.
            If BIO_GetReadStatus() Then
                BIO_CancelTR()
            End If
            Return False
        Catch ex As Exception
            ' Any exception in the sequence shows a message and cancels the document. It also sets
            ' PFNerror, so later callers that read the flag also stop.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a debit note by exactly the same steps, checks and return rules as ACLPP9_LegNotaCr.
    ''' The only difference is the item prefix used for grid rows and the surcharge.
    ''' </summary>
    Friend Function ACLPP9_LegNotaDebito(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados As Double(), MontosPagadosDet As String(), Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean

        Dim dg1 As DataGridView = Obji
        Dim precioitem, cntidaditem As Double
        Dim Calif As Char
        Dim SubTot As Double
        Dim salir As Boolean
        Dim numcorrefe As Short
        Dim anchod As Integer
        Dim lngi As Integer
        Dim tempor As String
        Dim byi As Short
        Dim MililLote As Integer
        Dim preciFinal As Double


        MililLote = 120
        ' Debit-note prefix for item and surcharge commands; everything else matches the
        ' credit-note function.
        Dim MyCmd As String = "D+"


        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If

        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)

        ' As in the credit note, a PFNerror left set from before aborts here with a cancel.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            anchod = 48
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            ' As in the credit note, the client name and ID must succeed, while the other header
            ' commands only set PFNerror.
            salir = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, 34), 50)
            If Not salir Then
                BIO_CancelTR()
                Return False
            End If

            salir = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Not salir Then
                BIO_CancelTR()
                Return False
            End If

            If serialprt1 = "" Then serialprt1 = "No Aplica"
            salir = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)
            If Not salir Then
                PFNerror = True
            End If
            salir = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Not salir Then
                PFNerror = True
            End If
            salir = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)
            If Not salir Then
                PFNerror = True
            End If


            tempor = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, anchod)

            numcorrefe = numcorrefe + 1
            salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Left(tempor, anchod), 50)
            'lineas de la direccion del almacen.

            If diri <> Nothing Then
                numcorrefe = numcorrefe + 1
                salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Left(diri, anchod), 50)
                ' Same two-line address split as the credit note: characters after position 96 are
                ' not printed.
                If diri.Length > anchod Then
                    numcorrefe = numcorrefe + 1
                    salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Mid(diri, anchod + 1, anchod), 50)
                End If
            End If


            tempor = ""
            If tili <> Nothing Then
                tempor = tempor & "Tlf: " & tili & " "
            End If
            If OperadorDiariodeTurno <> "" Then
                tempor = tempor & "Operador: " & OperadorDiariodeTurno
            End If
            If tempor <> "" Then
                numcorrefe = numcorrefe + 1
                salir = SendCmdToLast("i" & Format(numcorrefe, "00") & Microsoft.VisualBasic.Left(tempor, anchod), 50)
            End If

            System.Threading.Thread.Sleep(50)
            ' Stops before any item is sent if one of the deferred header commands failed.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            For lngi = 0 To dg1.Rows.Count - 1

                If dg1.Item(5, lngi).Value = DevTaxNameSTR(0) Then
                    Calif = "0"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(1) Then
                    Calif = "1"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(2) Then
                    Calif = "2"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(3) Then
                    Calif = "3"
                ElseIf dg1.Item(5, lngi).Value = DevTaxNameSTR(5) Then
                    Calif = "4"
                Else
                    Calif = "0"
                End If
                Dim CostoU1 As Double = 0
                If IsNumeric(dg1.Item(16, lngi).Value) Then CostoU1 = dg1.Item(16, lngi).Value
                'preciOIID NETO 
                preciFinal = dg1.Item(3, lngi).Value
                precioitem = preciFinal
                cntidaditem = dg1.Item(0, lngi).Value
                SubTot = precioitem * cntidaditem

                'Imprimeix items
                Dim itm As String
                itm = dg1.Item(2, lngi).Value
                If Fis1 Then
                    itm = "|" & dg1.Item(1, lngi).Value.ToString & "|" & dg1.Item(2, lngi).Value
                End If

                Dim Myitem As String = ""

                ' Rows with zero or negative quantity print as "@" text lines here too.
                If cntidaditem <= 0 Then
                    Myitem = "@" & Microsoft.VisualBasic.Left(ReemP(itm), MililLote)
                Else

                    Dim mprecio As String = Format(precioitem, "0.00")
                    Dim mcant As String = Format(cntidaditem, "0.000")

                    ' With "D+", a row with code "2", price 3 and quantity 1.5 becomes
                    ' "GD+23.00||1.500||" followed by the description.
                    Myitem = "G" & MyCmd & Calif & mprecio & "||" & mcant & "||" & Microsoft.VisualBasic.Left(ReemP(itm), MililLote)

                End If


                ' Same one-resend rule as the credit note: two failed sends in a row cancel the
                ' debit note.
                Dim contapasopago As Integer = 0, contapasoLote As Byte = 0
pagoitem:       If Myitem <> "" Then
                    contapasoLote = contapasoLote + 1
                    salir = SendCmdToLast(Myitem, 50)
                    Do
                        Thread.Sleep(40)
                        contapasopago = contapasopago + 1
                    Loop Until salir = True Or contapasopago = 40
                    If contapasopago >= 40 And salir = False Then
                        BIO_GetReadStatus()
                        If contapasoLote = 1 Then
                            contapasopago = 0
                            GoTo pagoitem
                        End If
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If Fis3 And itm.Length > MililLote Then
                    salir = SendCmdToLast("@" & Mid(itm, MililLote + 1, MililLote), 50)
                End If


                'Placa Variables
                If dg1.Item(12, lngi).Value <> "" Then
                    ' As in the credit note, only the text after the first bar of columns 12–14 is
                    ' printed.
                    Dim Vec0 As String() = Split(dg1.Item(12, lngi).Value & "|", "|")
                    salir = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Vec0(1), MililLote), 50)
                End If
                If dg1.Item(13, lngi).Value <> "" Then
                    Dim Vec0 As String() = Split(dg1.Item(13, lngi).Value & "|", "|")
                    salir = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Vec0(1), MililLote), 50)
                End If
                If dg1.Item(14, lngi).Value <> "" Then
                    Dim Vec0 As String() = Split(dg1.Item(14, lngi).Value & "|", "|")
                    salir = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Vec0(1), MililLote), 50)
                End If

            Next


            If Tot_Recargo > 0 Then  'Solo si se configuró el recargo 
                Dim reciCad As String = Format(prRec, "0.00")
                Dim reciVal As String = Format(Tot_Recargo, "0.00")
                Dim cantum As String = "1"
                ' The debit-note surcharge line also carries the "D+" prefix.
                Dim myitem As String = "G" & MyCmd & "0" & reciVal & "||" & cantum & "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & reciCad & " %)"), MililLote)
                salir = SendCmdToLast(myitem, 50)
                Thread.Sleep(90)
            End If


            ' A subtotal failure cancels the document before the barcode, discount or payment is
            ' sent.
            salir = SendCmdToLast("3", 50) ' subtotal
            Thread.Sleep(50)
            If salir = False Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then
                If SIcodigobarra = True Then
                    Dim strco As String = BIO_CodigoBarra(PedNum, "y")
                    If strco <> "" Then salir = SendCmdToLast(strco, 50)
                End If
            End If


            ' The discount is sent only when prdes is positive, and a failed send cancels the
            ' document.
            If prdes > 0 Then
                Dim recadesc As String = Format(prdes, "0.00")
                salir = SendCmdToLast("GP-*" & recadesc, 50) 'subtotal descuento
                Thread.Sleep(90)
                If salir = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If mensajeNuevo.Length > 2 Then
                byi = byi + 1
                salir = SendCmdToLast("i" & Microsoft.VisualBasic.Format(byi, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, anchod), 50)
            End If
            '''''''''DESCRIPCION DE COMO PAGARON''''''''''''''''''''      1 donde la cadena
            ' de pago sera :EFE|DOL
            ' 1,2,3 Su valor es la cantidad con que pagaron

            If Cond_pago Then
                ' Payment follows the same choice as the credit note: "109" alone, or
                ' BIO_MediosdePagos when IGTF applies or Cond_pago is False.
                If NmontoIGTF > 0 Then
                    salir = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    salir = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                salir = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If

            If VlFlag50 = 1 Then
                salir = SendCmdToLast("199", 50)
            End If

            ' A True return means PFNerror stayed clear through every step, and the port is then
            ' closed.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            End If

            If BIO_GetReadStatus() Then
                BIO_CancelTR()
            End If
            Return False
        Catch ex As Exception
            ' The same catch-all as the credit note: message, cancel, and PFNerror set to True.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

#End Region

End Class
