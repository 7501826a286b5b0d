' Two functions print a fiscal document by sending text commands through SendCmdToLast, one at a
' time. They take the item rows from a DataGridView. The first function uses the item prefix "D+"
' and descriptions up to 127 characters; the second uses "F+", 120 characters and a longer header.
' Each one runs in this order: BIO_Iniciopts and a status check, numbered "iNN" header lines, one
' "G" command or "@" comment per row, "3", an optional barcode and "GP-*" discount, footer lines,
' then the payment step. The shared flag PFNerror decides the result: when it is clear at the end,
' BIO_Closeport runs and True is returned; otherwise BIO_CancelTR runs and False is returned.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Threading

Partial Public Class FiscalPrinters_TheFactory



    ''' <summary>
    ''' Obji must be a DataGridView. The function reads cells by column index: 0 quantity, 1 code, 2
    ''' description, 3 price, 5 tax name, 12 to 14 optional notes, 16 rate. The parameters Tot_Desc,
    ''' FechaEmite, FechaVence, vendedor, Transporte and CajasBul are not read in this body.
    ''' </summary>
    Friend Function BIO_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                     ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                                     ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                                     ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean

        Dim cnt1 As Short
        Dim cnt5 As Short
        Dim Customer As DataGridView = CType(Obji, DataGridView)
        Dim TotalPRC As Double, ivap As Double, ivaC As Double
        ' StrLineas caps each item description sent to the printer. cprefix1 is placed right after
        ' "G" in every item command.
        Dim IntResp As Boolean, StrLineas As Integer = 127, cprefix1 As String = "D+"
        ' Any PFNerror set from here on, including by the status read, stops the job at the check
        ' below before any customer data is sent.
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Thread.Sleep(10)
        ' If a failure is already flagged, the function cancels before sending anything.
        If PFNerror Then BIO_CancelTR() : Return False : Exit Function
        Try
            Dim Str_Max_Char As Integer = 40
            ' Empty name or ID fields are replaced by the fixed text "No Aplica", so the "iS*" and
            ' "iR*" commands always carry a value.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            ' The name is cut to 40 characters and the ID to 30. If either send fails, the job is
            ' cancelled at once.
            IntResp = SendCmdToLast("iS*" & Strings.Left(clinti, Str_Max_Char), 50)
            If Not IntResp Then BIO_CancelTR() : Return False : Exit Function
            IntResp = SendCmdToLast("iR*" & Strings.Left(cii, 30), 50)
            If Not IntResp Then BIO_CancelTR() : Return False : Exit Function
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' When these three sends fail, they only set PFNerror. The check before the item loop
            ' then cancels the job.
            IntResp = SendCmdToLast("iF*" & Strings.Left(nota1, 15), 50)
            If Not IntResp Then PFNerror = True
            IntResp = SendCmdToLast("iI*" & Strings.Left(serialprt1, 32), 50)
            If Not IntResp Then PFNerror = True
            ' Only the first six and last two characters of nota2 are sent. For example, a
            ' 10-character value keeps characters 1 to 6 and 9 to 10.
            IntResp = SendCmdToLast("iD*" & Strings.Left(nota2, 6) & Strings.Right(nota2, 2), 50)
            If Not IntResp Then PFNerror = True
            ' cnt5 numbers the header info lines from 01. With PedNum 123, the first line sent is
            ' "i01ID UNICO: 123".
            Dim strlineade As String = Strings.Left("ID UNICO: " & PedNum, Str_Max_Char)
            cnt5 += 1
            IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlineade, Str_Max_Char), 50)
            ' Comparing a string with Nothing in VB also treats "" as Nothing, so an empty address
            ' prints no line.
            If diri <> Nothing Then
                cnt5 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(diri, Str_Max_Char), 50)
                ' Only addresses longer than Str_Max_Char get a second line, which carries
                ' characters 41 to 80.
                If diri.Length > Str_Max_Char Then
                    cnt5 += 1
                    IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Mid(diri, Str_Max_Char + 1, Str_Max_Char), 50)
                End If
            End If
            ' Phone and operator share one line, which is cut to 40 characters. The line is
            ' skipped when both are empty.
            Dim strlinea As String = ""
            If tili <> Nothing Then strlinea += "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then strlinea += "Operador: " & OperadorDiariodeTurno
            If strlinea <> "" Then
                cnt5 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlinea, Str_Max_Char), 50)
            End If
            Thread.Sleep(50)
            ' This check catches any failure flagged by the iF, iI or iD sends, before any item is
            ' sent.
            If PFNerror Then BIO_CancelTR() : Return False : Exit Function
            Dim cntxyx As Integer
            ' Each grid row produces one item command or comment, plus up to three extra "@***"
            ' note lines.
            For cntxyx = 0 To Customer.Rows.Count - 1
                Dim cbit As Char
                ' The tax name in column 5 picks the tax digit: entry 0 gives "0", 1 gives "1", 2
                ' gives "2", 3 gives "3", and entry 5 gives "4". Entry 4 is not tested, and any
                ' name that does not match falls back to "0".
                If Customer.Item(5, cntxyx).Value = DevTaxNameSTR(0) Then '16%
                    cbit = "0"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(1) Then 'Exento
                    cbit = "1"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(2) Then '8%
                    cbit = "2"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(3) Then '31%
                    cbit = "3"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(5) Then '15%
                    cbit = "4"
                Else
                    cbit = "0"
                End If
                If IsNumeric(Customer.Item(16, cntxyx).Value) Then ivap = Customer.Item(16, cntxyx).Value
                TotalPRC = CDbl(Customer.Item(3, cntxyx).Value)
                ivaC = (TotalPRC * (CDbl(Customer.Item(0, cntxyx).Value)))
                Dim strdes As String = Customer.Item(2, cntxyx).Value

                ' With Fis1 set, the code is put in front of the description as
                ' "|code|description".
                If Fis1 Then strdes = "|" & Customer.Item(1, cntxyx).Value.ToString & "|" & Customer.Item(2, cntxyx).Value
                Dim msj1 As String = ""
                ' A row with quantity zero or less becomes a comment line "@text" and is not sold.
                If CDbl(Customer.Item(0, cntxyx).Value) <= 0 Then
                    msj1 = "@" & Strings.Left(ReemP(strdes), StrLineas)
                Else
                    Dim Str_TotalPRC As String = Format(TotalPRC, "0.00")
                    Dim Str_Cantidad As String = Format(CDbl(Customer.Item(0, cntxyx).Value), "0.000")
                    ' Numbers are formatted with "0.00" and "0.000" in the current culture. For
                    ' example, price 12.5, quantity 2 and tax digit "0" give
                    ' "GD+012.50||2.000||description".
                    msj1 = "G" & cprefix1 & cbit & Str_TotalPRC & "||" & Str_Cantidad & "||" & Strings.Left(ReemP(strdes), StrLineas)
                End If

                ' cnt6 counts how many times the item was sent. Cnt counts 40 ms pauses, so one
                ' failed send waits 40 pauses, about 1.6 s.
                Dim Cnt As Integer = 0
                Dim cnt6 As Byte = 0
RepeatCmdSend:
                If msj1 <> "" Then
                    cnt6 += 1
                    IntResp = SendCmdToLast(msj1, 50)
                    ' The loop does not send again. It only waits on the IntResp already returned,
                    ' so a success leaves after one pause.
                    Do
                        Thread.Sleep(40)
                        Cnt += 1
                    Loop Until IntResp Or Cnt = 40
                    ' After a failed wait, the code reads the status. Only the first attempt jumps
                    ' back to resend; a second failure cancels the job and returns False.
                    If Cnt >= 40 And Not IntResp Then
                        BIO_GetReadStatus()
                        If cnt6 = 1 Then GoTo RepeatCmdSend
                        BIO_CancelTR()
                        Return False
                        Exit Function
                    End If
                End If

                ' With Fis3 set, characters 128 to 254 of a long description go out as a second
                ' comment line.
                If Fis3 And strdes.Length > StrLineas Then
                    IntResp = SendCmdToLast("@" & Mid(strdes, StrLineas + 1, StrLineas), 50)
                End If
                ' The cell value gets "|" appended before splitting, so index 1 always exists. For
                ' example, "A|Lote 5" sends "@*** Lote 5", while "X" sends "@*** " with empty
                ' text.
                If Customer.Item(12, cntxyx).Value <> "" Then
                    Dim stropcional4 As String = Customer.Item(12, cntxyx).Value & "|"
                    Dim suceso4() As String = Strings.Split(stropcional4, "|")
                    IntResp = SendCmdToLast("@*** " & Strings.Left(suceso4(1), StrLineas), 50)
                End If
                If Customer.Item(13, cntxyx).Value <> "" Then
                    Dim stropcional4 As String = Customer.Item(13, cntxyx).Value & "|"
                    Dim suceso4() As String = Strings.Split(stropcional4, "|")
                    IntResp = SendCmdToLast("@*** " & Strings.Left(suceso4(1), StrLineas), 50)
                End If
                If Customer.Item(14, cntxyx).Value <> "" Then
                    Dim stropcional4 As String = Customer.Item(14, cntxyx).Value & "|"
                    Dim suceso4() As String = Strings.Split(stropcional4, "|")
                    IntResp = SendCmdToLast("@*** " & Strings.Left(suceso4(1), StrLineas), 50)
                End If
            Next

            ' A surcharge is sent as one more item with quantity 1 and tax digit "0". For example,
            ' prRec 10 and Tot_Recargo 5 give "GD+05.00||1||SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then
                Dim Str_M_prRec As String = Format(prRec, "0.00")
                Dim Str_Amount_ As String = Format(Tot_Recargo, "0.00")     'monto
                Dim Str_Amount_Cant As String = "1"                         'cantidad
                Dim sss As String = "G" & cprefix1 & "0" & Str_Amount_ & "||" & Str_Amount_Cant & "||" & Strings.Left(ReemP("SERVICIO" & " (" & Str_M_prRec & " %)"), StrLineas)
                IntResp = SendCmdToLast(sss, 50)
                Thread.Sleep(90)
            End If

            ' "3" is sent after every item and before the barcode, discount and payment. If it
            ' fails, the job is cancelled.
            IntResp = SendCmdToLast("3", 50)
            Thread.Sleep(50)
            If Not IntResp Then BIO_CancelTR() : Return False : Exit Function

            ' A barcode command is sent only when Fis5 and SIcodigobarra are both set and
            ' BIO_CodigoBarra returns text.
            If Fis5 Then
                If SIcodigobarra Then
                    Dim peridCod As String = BIO_CodigoBarra(PedNum, "y")
                    If peridCod <> "" Then IntResp = SendCmdToLast(peridCod, 50)
                End If
            End If

            ' prdes is a percentage. For example, 5 becomes "GP-*5.00". A failure here cancels the
            ' job.
            If prdes > 0 Then
                Dim StPRec As String = Format(CDbl(prdes), "0.00")
                IntResp = SendCmdToLast("GP-*" & StPRec, 50)    '<---- AQUI INICIA EL DESCUENTO GP-
                Thread.Sleep(50)
                If Not IntResp Then BIO_CancelTR() : Return False : Exit Function
            End If

            ' Footer lines use their own counter, cnt1, which starts at "i01". Only messages
            ' longer than two characters are sent. A mensajeNuevo of Nothing raises an exception
            ' here, which the Catch handles.
            If mensajeNuevo.Length > 2 Then
                cnt1 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(cnt1, "00") & Strings.Left(mensajeNuevo, Str_Max_Char), 50)
            End If

            ' A credit sale without IGTF sends only "109". A cash sale, or a credit sale with IGTF
            ' greater than 0, goes through BIO_MediosdePagos with the payment arrays.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    IntResp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50) ' esperar para imprimir
                Else
                    IntResp = SendCmdToLast("109", 50)
                    Thread.Sleep(50) ' esperar para imprimir
                End If
            Else
                IntResp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50) ' esperar para imprimir

            End If

            ' When VlFlag50 is 1, "199" is sent after the payment step.
            If VlFlag50 = 1 Then
                IntResp = SendCmdToLast("199", 50)
            End If

            ' Failures of the payment or footer sends change only IntResp, so they do not affect
            ' the result here. Only PFNerror decides between closing with True and cancelling.
            If Not PFNerror Then BIO_Closeport() : Return True : Exit Function
            If BIO_GetReadStatus() Then BIO_CancelTR()
            Return False
        Catch ex As Exception
            ' Any exception in the sequence, including a bad cast or a null value, shows this
            ' message, cancels the job and leaves PFNerror set.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function


    ''' <summary>
    ''' This function takes the same grid and amounts as BIO_LegNotaDebito but has no serial
    ''' parameter. It also prints the seller, guest, order ID and sale condition in the header, and
    ''' nota1 in the footer.
    ''' </summary>
    Friend Function ACLPP9_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                     ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                                     ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                                     ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal NmontoIGTF As Double) As Boolean

        Dim cnt1 As Short
        Dim cnt5 As Short
        Dim Customer As DataGridView = CType(Obji, DataGridView)
        Dim TotalPRC As Double, ivap As Double, ivaC As Double
        ' Item descriptions are cut at 120 characters here, and items use the "F+" prefix.
        Dim IntResp As Boolean, StrLineas As Integer = 120, cprefix1 As String = "F+"


        BIO_Iniciopts()
        ' If the first status read returns True, the code waits 100 ms, calls
        ' BIO_IniciarPuertosInForze and reads again. PFNerror then follows the second read. When
        ' the first read is False, PFNerror keeps whatever value it already had.
        If BIO_GetReadStatus() Then
            PFNerror = True
            Thread.Sleep(100)
            BIO_IniciarPuertosInForze()

            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        End If


        If PFNerror Then BIO_CancelTR() : Return False : Exit Function

        BIO_Checkflagf21()
        Thread.Sleep(20)
        Try
            Dim Str_Max_Char As Integer = 48
            ' The customer block is sent only when both name and ID are non-empty. Otherwise no
            ' iR, iS, address or phone lines are sent.
            If clinti <> Nothing And cii <> Nothing Then
                IntResp = SendCmdToLast("iR*" & Strings.Left(cii, 30), 50)
                If Not IntResp Then BIO_CancelTR() : Return False : Exit Function
                IntResp = SendCmdToLast("iS*" & Strings.Left(clinti, 34), 50)
                If Not IntResp Then BIO_CancelTR() : Return False : Exit Function
                ' A name longer than 34 characters sends characters 35 to 82 in upper case as line
                ' "i00". For example, a 40-character name puts its last 6 characters there.
                If clinti.Length > 34 Then IntResp = SendCmdToLast("i00" & Mid(UCase(clinti), 35, Str_Max_Char), 50)
                If diri <> Nothing Then
                    cnt5 += 1
                    IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(diri, Str_Max_Char), 50)
                    If diri.Length > Str_Max_Char Then
                        cnt5 += 1
                        IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Mid(diri, Str_Max_Char + 1, Str_Max_Char), 50)
                    End If
                End If
                Dim strlinea As String = ""
                If tili <> Nothing Then strlinea += "Tlf: " & tili & " "
                If OperadorDiariodeTurno <> "" Then strlinea += "Operador: " & OperadorDiariodeTurno
                If strlinea <> "" Then
                    cnt5 += 1
                    IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlinea, Str_Max_Char), 50)
                End If
            End If

            ' The message line and the seller line are always sent, even when empty. Because cnt5
            ' keeps counting, the ID line's number depends on how many customer lines were sent.
            Dim strlineade As String = ""
            strlineade = Strings.Left(mensajeNuevo, Str_Max_Char)
            cnt5 += 1
            IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlineade, Str_Max_Char), 50)

            strlineade = ""
            cnt5 += 1
            ' The "Vend:" text is added only for seller names longer than two characters. A seller
            ' of Nothing raises an exception, which the Catch handles.
            If vendedor.Length > 2 Then strlineade = strlineade & Strings.Left("Vend: " & vendedor, Str_Max_Char)
            IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlineade, Str_Max_Char), 50)

            strlineade = Strings.Left("ID UNICO: " & PedNum, Str_Max_Char)
            cnt5 += 1
            IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlineade, Str_Max_Char), 50)


            strlineade = ""

            ' The guest line joins Transporte and CajasBul and is sent only when Transporte is not
            ' empty.
            If Transporte <> "" Then
                strlineade = strlineade & Strings.Left("Huesped: " & Transporte & " " & CajasBul, Str_Max_Char)
            End If

            If strlineade.Length > 1 Then
                cnt5 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlineade, Str_Max_Char), 50)
            End If


            ' When fewer than 9 lines have been numbered, one more number is used. Both the
            ' repeated strlineade and the sale-condition line are sent with that same number. For
            ' example, after 6 lines, both go out as "i07".
            If cnt5 < 9 Then
                cnt5 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left(strlineade, Str_Max_Char), 50)

                ' A credit sale prints its due date from FechaVence, cut to 48 characters.
                If Cond_pago Then
                    'venta a credito
                    IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left("VENTA A CREDITO, Vence: " & FechaVence, Str_Max_Char), 50)
                Else
                    'venta de contado
                    IntResp = SendCmdToLast("i" & Strings.Format(CShort(cnt5), "00") & Strings.Left("VENTA DE CONTADO", Str_Max_Char), 50)
                End If

            End If

            Thread.Sleep(50)
            If PFNerror Then BIO_CancelTR() : Return False : Exit Function
            Dim cntxyx As Integer
            ' The item loop works exactly as in BIO_LegNotaDebito. Only the "F+" prefix and the
            ' 120-character limit differ.
            For cntxyx = 0 To Customer.Rows.Count - 1
                Dim cbit As Char
                If Customer.Item(5, cntxyx).Value = DevTaxNameSTR(0) Then '16%
                    cbit = "0"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(1) Then 'Exento
                    cbit = "1"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(2) Then '8%
                    cbit = "2"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(3) Then '31%
                    cbit = "3"
                ElseIf Customer.Item(5, cntxyx).Value = DevTaxNameSTR(5) Then '15%
                    cbit = "4"
                Else
                    cbit = "0"
                End If
                If IsNumeric(Customer.Item(16, cntxyx).Value) Then ivap = Customer.Item(16, cntxyx).Value
                TotalPRC = CDbl(Customer.Item(3, cntxyx).Value)
                ivaC = (TotalPRC * (CDbl(Customer.Item(0, cntxyx).Value)))
                Dim strdes As String = Customer.Item(2, cntxyx).Value

                If Fis1 Then strdes = "|" & Customer.Item(1, cntxyx).Value.ToString & "|" & Customer.Item(2, cntxyx).Value
                Dim msj1 As String = ""
                If CDbl(Customer.Item(0, cntxyx).Value) <= 0 Then
                    msj1 = "@" & Strings.Left(ReemP(strdes), StrLineas)
                Else
                    Dim Str_TotalPRC As String = Format(TotalPRC, "0.00")
                    Dim Str_Cantidad As String = Format(CDbl(Customer.Item(0, cntxyx).Value), "0.000")
                    msj1 = "G" & cprefix1 & cbit & Str_TotalPRC & "||" & Str_Cantidad & "||" & Strings.Left(ReemP(strdes), StrLineas)
                End If

                ' The same single resend rule applies here: a second failed attempt for an item
                ' cancels the whole job.
                Dim Cnt As Integer = 0
                Dim cnt6 As Byte = 0
RepeatCmdSend:
                If msj1 <> "" Then
                    cnt6 += 1
                    IntResp = SendCmdToLast(msj1, 50)
                    Do
                        Thread.Sleep(40)
                        Cnt += 1
                    Loop Until IntResp Or Cnt = 40
                    If Cnt >= 40 And Not IntResp Then
                        BIO_GetReadStatus()
                        If cnt6 = 1 Then GoTo RepeatCmdSend
                        BIO_CancelTR()
                        Return False
                        Exit Function
                    End If
                End If

                ' With Fis3 set, characters 121 to 240 of a long description are sent as a comment
                ' line.
                If Fis3 And strdes.Length > StrLineas Then
                    IntResp = SendCmdToLast("@" & Mid(strdes, StrLineas + 1, StrLineas), 50)
                End If
                If Customer.Item(12, cntxyx).Value <> "" Then
                    Dim stropcional4 As String = Customer.Item(12, cntxyx).Value & "|"
                    Dim suceso4() As String = Strings.Split(stropcional4, "|")
                    IntResp = SendCmdToLast("@*** " & Strings.Left(suceso4(1), StrLineas), 50)
                End If
                If Customer.Item(13, cntxyx).Value <> "" Then
                    Dim stropcional4 As String = Customer.Item(13, cntxyx).Value & "|"
                    Dim suceso4() As String = Strings.Split(stropcional4, "|")
                    IntResp = SendCmdToLast("@*** " & Strings.Left(suceso4(1), StrLineas), 50)
                End If
                If Customer.Item(14, cntxyx).Value <> "" Then
                    Dim stropcional4 As String = Customer.Item(14, cntxyx).Value & "|"
                    Dim suceso4() As String = Strings.Split(stropcional4, "|")
                    IntResp = SendCmdToLast("@*** " & Strings.Left(suceso4(1), StrLineas), 50)
                End If
            Next

            If Tot_Recargo > 0 Then
                Dim Str_M_prRec As String = Format(prRec, "0.00")
                Dim Str_Amount_ As String = Format(Tot_Recargo, "0.00")     'monto
                Dim Str_Amount_Cant As String = "1"                         'cantidad
                Dim sss As String = "G" & cprefix1 & "0" & Str_Amount_ & "||" & Str_Amount_Cant & "||" & Strings.Left(ReemP("SERVICIO" & " (" & Str_M_prRec & " %)"), StrLineas)
                IntResp = SendCmdToLast(sss, 50)
                Thread.Sleep(90)
            End If

            IntResp = SendCmdToLast("3", 50)
            Thread.Sleep(50)
            If Not IntResp Then BIO_CancelTR() : Return False : Exit Function

            If Fis5 Then
                If SIcodigobarra Then
                    Dim peridCod As String = BIO_CodigoBarra(PedNum, "y")
                    If peridCod <> "" Then IntResp = SendCmdToLast(peridCod, 50)
                End If
            End If

            If prdes > 0 Then
                Dim StPRec As String = Format(CDbl(prdes), "0.00")
                IntResp = SendCmdToLast("GP-*" & StPRec, 50)    '<---- AQUI INICIA EL DESCUENTO GP-
                Thread.Sleep(90)
                If Not IntResp Then BIO_CancelTR() : Return False : Exit Function
            End If

            ' nota1 is printed as the first footer line when it is longer than two characters.
            If Len(nota1) > 2 Then
                cnt1 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(cnt1, "00") & Strings.Left(nota1, Str_Max_Char), 50)
            End If


            ' A message longer than Str_Max_Char continues on a second footer line with
            ' characters 49 to 96.
            If FisMsgDynamic.Length > 2 Then
                ' FisMsgDynamic is sent in 48-character pieces. At most two lines are sent, so
                ' anything past character 96 is dropped.
                cnt1 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(cnt1, "00") & Strings.Left(FisMsgDynamic.ToString, Str_Max_Char), 50)
                If FisMsgDynamic.Length > Str_Max_Char Then
                    cnt1 += 1
                    IntResp = SendCmdToLast("i" & Strings.Format(cnt1, "00") & Strings.Mid(FisMsgDynamic.ToString, Str_Max_Char + 1, Str_Max_Char), 50)
                End If
            End If

            ' With Fis8 set, the text from ColetillaTasaCambioFiscal for the total is added as a
            ' footer line, cut to 48 characters.
            If Fis8 Then
                cnt1 += 1
                IntResp = SendCmdToLast("i" & Strings.Format(cnt1, "00") & Strings.Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), Str_Max_Char), 50)
            End If

            ' Payment follows the same branches as in BIO_LegNotaDebito. The result of the payment
            ' call is not checked before the final PFNerror test.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    IntResp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50) ' esperar para imprimir
                Else
                    IntResp = SendCmdToLast("109", 50)
                    Thread.Sleep(50) ' esperar para imprimir
                End If
            Else
                IntResp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50) ' esperar para imprimir

            End If

            If VlFlag50 = 1 Then
                IntResp = SendCmdToLast("199", 50)
            End If

            ' As above, True requires PFNerror to be clear. Otherwise the job is cancelled only if
            ' the status read returns True.
            If Not PFNerror Then BIO_Closeport() : Return True : Exit Function
            If BIO_GetReadStatus() Then BIO_CancelTR()
            Return False
        Catch ex As Exception
            ' Exceptions are handled as in BIO_LegNotaDebito: the message is shown, the job is
            ' cancelled, PFNerror is set and False is returned.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function


End Class
