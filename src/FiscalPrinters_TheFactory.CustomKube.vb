' Drives a fiscal printer through one document per call, a sale in Cust_Legal or a credit note in
' Cust_LegNotaCr, by sending a fixed sequence of text commands through SendCmdToLast, each with
' the argument 50. Both methods follow the same order: a status pre-check, numbered "i" header
' lines with customer data, one command per grid row, an optional surcharge item, the "3" command,
' an optional percentage discount, a trailer line, then payment and port close. The shared flag
' ModMain.PFNerror gates each stage. These methods set it True but never back to False, so a True
' left from an earlier call makes them return False at once. A failure at a checked step calls
' BIO_CancelTR and returns False.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only when every stage ran and ModMain.PFNerror is still False at the end. Obji
    ''' must be a DataGridView whose rows hold the quantity in column 0, the code in 1, the
    ''' description in 2, the unit price in 3, the tax name in 5 and optional extra text in columns
    ''' 12 to 14.
    ''' </summary>
    Friend Function Cust_Legal _
   (ByVal det_Pago As String, ByVal Obji As Object,
    ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
       ByVal Cond_pago As Boolean,
        ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
        ByVal FechaEmite As String, ByVal FechaVence As String,
        vendedor As String, Transporte As String, CajasBul As String,
        ByVal MontosPagados() As Double,
        ByVal MontosPagadosDet() As String,
         ByVal Mipago1 As Double,
       ByVal mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String) As Boolean

        ' The implicit conversion throws if Obji is not a DataGridView, and since this runs before
        ' the Try, the caller gets the exception instead of the message box.
        Dim grid1 As DataGridView = Obji
        Dim MontoItem_bs As Double
        Dim PriceItem_bs As Double
        Dim TipoIva As Char
        Dim retSendCmd As Boolean
        Dim LimiteCaracteresDesc As Integer = 120
        Dim LimiteCaracteres As Integer = 40

        Dim contadorlineastotal As Short

#Region "PF Status Verif"
        ' Pre-check: a True from BIO_GetReadStatus is treated as an error. After BIO_Checkflagf21
        ' and a 10 ms pause, any error state aborts before a single document command is sent.
        BIO_Iniciopts()
        If (BIO_GetReadStatus()) Then ModMain.PFNerror = True
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If ModMain.PFNerror Then
            BIO_CancelTR()
            Return False
        End If
#End Region

        Try


            ' ndc is the header line width in characters, and every "i" header line is cut to it,
            ' except the ID line, which is cut to 30.
            Dim ndc As Integer = 56
            Dim contadorlineasdatos As Short
            Dim contadorlineastotal2 As Short

            ' Comparing a String with Nothing treats Nothing and "" alike, so the customer block
            ' is skipped when either the name or the ID is empty. Each header command is "i" plus
            ' a two-digit line number from contadorlineasdatos, e.g. "i01", "i02".
            If clinti <> Nothing And cii <> Nothing Then
                contadorlineasdatos = contadorlineasdatos + 1
                retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(IDpais.ToString + " " + cii, 30), 50)
                ' Only the first two header sends are tested here. Later header results are
                ' overwritten, and the PFNerror test after the header block is the next gate.
                If Not retSendCmd Then
                    BIO_CancelTR()
                    Return False
                End If
                contadorlineasdatos = contadorlineasdatos + 1
                ' "CLIENTE: " takes 9 of the 56 characters, so 47 characters of the upper-cased
                ' name fit on this line.
                retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("CLIENTE: " + Left(UCase(clinti), ndc - 9), ndc), 50)
                If Not retSendCmd Then
                    BIO_CancelTR()
                    Return False
                End If
                ' Overflow goes to one continuation line: a 60-character name prints characters 1
                ' to 47 here, and Mid from 48 puts the remaining 13 on the next line. Text past
                ' character 103 is not sent.
                If clinti.Length > ndc - 9 Then
                    contadorlineasdatos = contadorlineasdatos + 1
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Mid(UCase(clinti), ndc - 9 + 1, ndc), 50)
                End If

                If diri <> Nothing Then
                    contadorlineasdatos = contadorlineasdatos + 1
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(diri, ndc), 50)
                    ' The address uses the same two-line split, characters 1 to 56 and then 57 to
                    ' 112; anything longer is dropped.
                    If diri.Length > ndc Then
                        contadorlineasdatos = contadorlineasdatos + 1
                        retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Mid(diri, ndc + 1, ndc), 50)
                    End If
                End If

                If tili <> Nothing Then
                    contadorlineasdatos = contadorlineasdatos + 1
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("Tlf: " + tili, ndc), 50)
                End If
            End If

            Dim msg5 As String = ""

            ' The free message always takes a header line number, even when mensajeNuevo is empty
            ' or Nothing, because Left returns "" in both cases.
            msg5 = Left(mensajeNuevo, ndc)
            contadorlineasdatos = contadorlineasdatos + 1


            retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(msg5, ndc), 50)

            msg5 = ""
            contadorlineasdatos = contadorlineasdatos + 1
            ' The vendor line number is consumed even when the name has two characters or fewer,
            ' so an empty line is sent. A Nothing vendedor throws on .Length and ends in the Catch
            ' block.
            If vendedor.Length > 2 Then
                msg5 = msg5 + Left("Vend: " + vendedor, ndc)
            End If

            retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(msg5, ndc), 50)

            ' & converts PedNum to text, e.g. 1234 gives "ID UNICO: 1234".
            msg5 = Left("ID UNICO: " & PedNum, ndc)
            contadorlineasdatos = contadorlineasdatos + 1
            retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(msg5, ndc), 50)

            msg5 = ""
            If Transporte <> "" Then
                msg5 = msg5 + Left("Huesped: " + Transporte + " " + CajasBul, ndc)
            End If

            ' The guest line is counted and sent only when it has text; with Transporte empty,
            ' msg5 stays "".
            If msg5.Length > 1 Then
                contadorlineasdatos = contadorlineasdatos + 1
                retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(msg5, ndc), 50)
            End If

            ' Nine is the cutoff: with fewer than nine header lines used, one more number is
            ' taken, msg5 is sent under it, and then the credit or cash text is sent under that
            ' same number.
            If contadorlineasdatos < 9 Then
                contadorlineasdatos = contadorlineasdatos + 1
                retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(msg5, ndc), 50)
                If Cond_pago Then
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("VENTA A CREDITO, Vence: " + FechaVence, ndc), 50)
                Else
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("VENTA DE CONTADO", ndc), 50)
                End If
            End If


            ' After a 50 ms pause, the shared flag decides whether the item phase starts.
            System.Threading.Thread.Sleep(50)
            If ModMain.PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            ' Each row becomes one item command or an "@" line. The tax name in column 5 is
            ' matched against DevTaxNameSTR entries 0 to 5 to pick a one-character tax code.
            For r = 0 To grid1.Rows.Count - 1

                ' Entries 3, 4 and 5 share the code "#", and a name matching none of them falls
                ' back to the same code as entry 0.
                If grid1.Item(5, r).Value = DevTaxNameSTR(0) Then
                    TipoIva = " "
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(1) Then
                    TipoIva = "!"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(2) Then
                    TipoIva = """"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(3) Then
                    TipoIva = "#"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(4) Then
                    TipoIva = "#"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(5) Then
                    TipoIva = "#"
                Else
                    TipoIva = " "
                End If
                ' MontoItem_bs is stored in TotalWorkBs only when this item cannot be sent.
                PriceItem_bs = grid1.Item(3, r).Value
                MontoItem_bs = PriceItem_bs * CDbl(grid1.Item(0, r).Value)
                Dim notadeFacturaFiscal As String = grid1.Item(2, r).Value
                ' With ModMain.Fis1 set, the code from column 1 is prefixed, e.g. code "A12" and
                ' description "ARROZ" give "A12-ARROZ".
                If ModMain.Fis1 = True Then
                    notadeFacturaFiscal = grid1.Item(1, r).Value.ToString + "-" & grid1.Item(2, r).Value
                End If
                'Si es un producto que no tiene cantidad, ser un servicio de texto informativo,  se elimina imprimir @ antes del texto, asi no imprime cantidades, s
                If CDbl(grid1.Item(0, r).Value) <= 0 Then
                    ' A quantity of zero or less sends the description as an "@" line, with no tax
                    ' code, price or quantity fields.
                    retSendCmd = SendCmdToLast("@" + Left(notadeFacturaFiscal, LimiteCaracteresDesc), 50)
                Else
                    ' Item layout is tax code, unit price, quantity, description. Separators are
                    ' stripped, so the digits carry implied decimals: a quantity of 2.5 formats as
                    ' "00002.500" and becomes "00002500". The width and decimals of the price come
                    ' from IdBsFormat.
                    Dim Punidad As String = Replace(Replace(Format(PriceItem_bs, IdBsFormat), ",", ""), ".", "")
                    Dim Cantidad As String = Replace(Replace(Format(CDbl(grid1.Item(0, r).Value), "00000.000"), ",", ""), ".", "")
                    ' ModMain.ReemP is applied only to the description of priced items, not to the
                    ' "@" lines.
                    Dim comando1 As String = TipoIva + Punidad + Cantidad + Left(ModMain.ReemP(notadeFacturaFiscal), LimiteCaracteresDesc)
                    Dim contador1 As Integer = 0
                    ' Each item is tried up to 15 times with 50 ms after each try, so an item that
                    ' is never accepted costs about 750 ms of sleeps plus send time before the
                    ' method gives up.
                    Do
                        retSendCmd = SendCmdToLast(comando1, 50)
                        System.Threading.Thread.Sleep(50)
                        contador1 = contador1 + 1
                    Loop Until retSendCmd = True Or contador1 = 15
                    ' After 15 failed tries, the item amount is kept in TotalWorkBs, the status is
                    ' read, and BIO_CancelTR is called before returning False.
                    If contador1 = 15 And retSendCmd = False Then
                        TotalWorkBs = MontoItem_bs
                        Dim res As Boolean = BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With ModMain.Fis3 set, characters 121 to 240 of a long description go out as an
                ' "@" line after the item; beyond 240 nothing is sent.
                If ModMain.Fis3 And notadeFacturaFiscal.Length > LimiteCaracteresDesc Then retSendCmd = SendCmdToLast("@" + Mid(notadeFacturaFiscal, LimiteCaracteresDesc + 1, LimiteCaracteresDesc), 50)
                If grid1.Item(12, r).Value <> "" Then
                    ' Appending "|" guarantees that msgGra(1) exists: "X|Extra" yields "***
                    ' Extra", while "X" with no separator yields just "*** ".
                    Dim msgGra As String() = Split(grid1.Item(12, r).Value & "|", "|")
                    retSendCmd = SendCmdToLast("@" + "*** " & Left(msgGra(1), LimiteCaracteresDesc), 50)
                End If
                If grid1.Item(13, r).Value <> "" Then
                    Dim msgGra As String() = Split(grid1.Item(13, r).Value & "|", "|")
                    retSendCmd = SendCmdToLast("@" + "*** " & Left(msgGra(1), LimiteCaracteresDesc), 50)
                End If
                If grid1.Item(14, r).Value <> "" Then
                    Dim msgGra As String() = Split(grid1.Item(14, r).Value & "|", "|")
                    retSendCmd = SendCmdToLast("@" + "*** " & Left(msgGra(1), LimiteCaracteresDesc), 50)
                End If


            Next

            ' The surcharge is sent as an extra item with tax code " " and quantity 1
            ' ("00001000"); prRec 10 gives the text "SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then
                Dim porcent2 As String = Format(prRec, "00.00")

                Dim impoT3 As String = Format(Tot_Recargo, IdBsFormat)
                Dim CantidadT3 As String = Format(1, "00000.000")
                retSendCmd = SendCmdToLast( _
                " " & Replace(Replace(impoT3, ",", ""), ".", "") + Replace(Replace(CantidadT3, ",", ""), ".", "") + "SERVICIO (" & porcent2 & " %)", 50)
                System.Threading.Thread.Sleep(50)
            End If

            ' "3" is the one send after the items whose failure always cancels, and the discount
            ' and payment commands are sent only after it is accepted.
            retSendCmd = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If retSendCmd = False Then
                BIO_CancelTR()
                Return False
            End If
            ' The discount is sent as a percentage, not an amount. Only commas are removed, so
            ' prdes 5 gives "p-05.00" where "." is the decimal separator, and "p-0500" in a
            ' culture that uses ",".
            If prdes > 0 Then
                Dim porcent2 As String = Format(prdes, "00.00")

                retSendCmd = SendCmdToLast( _
                "p-" + Replace(porcent2, ",", ""), 50)
                System.Threading.Thread.Sleep(50)
                If retSendCmd = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' The trailer counter starts again at 1, independent of the header count, so this line
            ' is "i01". It prints nota1 but is gated by the length of mensajeNuevo, and a Nothing
            ' mensajeNuevo throws into the Catch.
            If mensajeNuevo.Length > 2 Then
                contadorlineastotal2 = contadorlineastotal2 + 1
                retSendCmd = SendCmdToLast("i" + Format(contadorlineastotal2, "00") + Left(nota1, ndc), 50)

            End If

            ' Credit sales send "109", and other sales pass the payment breakdown to
            ' BIO_MediosdePagos. Neither result is tested, so only PFNerror decides the outcome
            ' below.
            If Cond_pago Then
                retSendCmd = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                retSendCmd = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                System.Threading.Thread.Sleep(50)
            End If

            ' The port is closed only on success; on failure, the cancel is called only if the
            ' status read returns True.
            If ModMain.PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Any exception inside the Try shows a message, cancels, and sets ModMain.PFNerror, so
            ' the next call of either method stops at its pre-check unless the flag is cleared.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            ModMain.PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Credit-note counterpart of Cust_Legal, with the same stages in the same order. Every priced
    ''' item and the surcharge carry the prefix "d" and numeric tax codes, and the header names the
    ''' affected invoice and the printer in place of the vendor, ID, guest and payment-condition
    ''' lines. Text in columns 12 to 14 is not printed.
    ''' </summary>
    Friend Function Cust_LegNotaCr _
    (ByVal det_Pago As String, ByVal Obji As Object,
       ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
       ByVal Cond_pago As Boolean,
        ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
        ByVal FechaEmite As String, ByVal FechaVence As String,
        vendedor As String, Transporte As String, CajasBul As String,
        ByVal MontosPagados() As Double,
        ByVal MontosPagadosDet() As String,
         ByVal Mipago1 As Double,
       ByVal mensajeNuevo As String,
            PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String) As Boolean

        Dim grid1 As DataGridView = Obji
        Dim MontoItem_bs As Double
        Dim PriceItem_bs As Double
        Dim TipoIva As Char
        Dim retSendCmd As Boolean
        Dim LimiteCaracteresDesc As Integer = 120
        Dim LimiteCaracteres As Integer = 40
        ' "d" is put in front of each priced item and the surcharge; "@" lines get no prefix.
        Dim idTipoNota As String = "d"
        Dim contadorlineastotal As Short

#Region "PF Status Verif"
        BIO_Iniciopts()
        If (BIO_GetReadStatus()) Then ModMain.PFNerror = True
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If ModMain.PFNerror Then
            BIO_CancelTR()
            Return False
        End If
#End Region

        Try


            Dim ndc As Integer = 56
            Dim contadorlineasdatos As Short
            Dim contadorlineastotal2 As Short

            If clinti <> Nothing And cii <> Nothing Then
                contadorlineasdatos = contadorlineasdatos + 1
                retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(IDpais.ToString + " " + cii, 30), 50)
                If Not retSendCmd Then
                    BIO_CancelTR()
                    Return False
                End If
                contadorlineasdatos = contadorlineasdatos + 1
                retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("CLIENTE: " + Left(UCase(clinti), ndc - 9), ndc), 50)
                If Not retSendCmd Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > ndc - 9 Then
                    contadorlineasdatos = contadorlineasdatos + 1
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Mid(UCase(clinti), ndc - 9 + 1, ndc), 50)
                End If

                If diri <> Nothing Then
                    contadorlineasdatos = contadorlineasdatos + 1
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left(diri, ndc), 50)
                    If diri.Length > ndc Then
                        contadorlineasdatos = contadorlineasdatos + 1
                        retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Mid(diri, ndc + 1, ndc), 50)
                    End If
                End If

                If tili <> Nothing Then
                    contadorlineasdatos = contadorlineasdatos + 1
                    retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("Tlf: " + tili, ndc), 50)
                End If
            End If

            ' Here nota1 and nota2 fill the affected-invoice line and serialprt1 fills the printer
            ' line, each cut to 56 characters. The results of these two sends are not tested.
            contadorlineasdatos = contadorlineasdatos + 1
            retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("Factura Afec: " + nota1 + " - Fecha " + nota2, ndc), 50)
            contadorlineasdatos = contadorlineasdatos + 1
            retSendCmd = SendCmdToLast("i" + Format(contadorlineasdatos, "00") + Left("Impresora: " + serialprt1, ndc), 50)

            System.Threading.Thread.Sleep(50)

            If ModMain.PFNerror Then
                BIO_CancelTR()
                Return False
            End If


            For r = 0 To grid1.Rows.Count - 1

                ' Tax codes here are the digits "0" to "3" instead of " ", "!", """" and "#", with
                ' the same grouping: entries 3 to 5 share "3", and unmatched names use "0".
                If grid1.Item(5, r).Value = DevTaxNameSTR(0) Then
                    TipoIva = "0"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(1) Then
                    TipoIva = "1"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(2) Then
                    TipoIva = "2"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(3) Then
                    TipoIva = "3"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(4) Then
                    TipoIva = "3"
                ElseIf grid1.Item(5, r).Value = DevTaxNameSTR(5) Then
                    TipoIva = "3"
                Else
                    TipoIva = "0"
                End If
                PriceItem_bs = grid1.Item(3, r).Value
                MontoItem_bs = PriceItem_bs * CDbl(grid1.Item(0, r).Value)
                Dim notadeFacturaFiscal As String = grid1.Item(2, r).Value
                If ModMain.Fis1 = True Then
                    notadeFacturaFiscal = grid1.Item(1, r).Value.ToString + "-" & grid1.Item(2, r).Value
                End If

                'Si es un producto que no tiene cantidad, ser un servicio de texto informativo,  se elimina imprimir @ antes del texto, asi no imprime cantidades, s
                If CDbl(grid1.Item(0, r).Value) <= 0 Then
                    retSendCmd = SendCmdToLast("@" + Left(notadeFacturaFiscal, LimiteCaracteresDesc), 50)
                Else
                    Dim Punidad As String = Replace(Replace(Format(PriceItem_bs, IdBsFormat), ",", ""), ".", "")
                    Dim Cantidad As String = Replace(Replace(Format(CDbl(grid1.Item(0, r).Value), "00000.000"), ",", ""), ".", "")
                    ' The command is "d" + tax digit + price + quantity + description, e.g. a row
                    ' with the first tax name starts with "d0", followed by the price digits.
                    Dim comando1 As String = idTipoNota + TipoIva + Punidad + Cantidad + Left(ModMain.ReemP(notadeFacturaFiscal), LimiteCaracteresDesc)
                    Dim contador1 As Integer = 0
                    Do
                        retSendCmd = SendCmdToLast(comando1, 50)
                        System.Threading.Thread.Sleep(50)
                        contador1 = contador1 + 1
                    Loop Until retSendCmd = True Or contador1 = 15
                    If contador1 = 15 And retSendCmd = False Then
                        TotalWorkBs = MontoItem_bs
                        Dim res As Boolean = BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If ModMain.Fis3 And notadeFacturaFiscal.Length > LimiteCaracteresDesc Then retSendCmd = SendCmdToLast("@" + Mid(notadeFacturaFiscal, LimiteCaracteresDesc + 1, LimiteCaracteresDesc), 50)

            Next

            If Tot_Recargo > 0 Then
                Dim porcent2 As String = Format(prRec, "00.00")

                Dim impoT3 As String = Format(Tot_Recargo, IdBsFormat)
                Dim CantidadT3 As String = Format(1, "00000.000")
                ' The surcharge item uses "d0", the code of tax entry 0, followed by the same
                ' amount, quantity and text layout as in Cust_Legal.
                retSendCmd = SendCmdToLast( _
                 idTipoNota & "0" & Replace(Replace(impoT3, ",", ""), ".", "") + Replace(Replace(CantidadT3, ",", ""), ".", "") + "SERVICIO (" & porcent2 & " %)", 50)
                System.Threading.Thread.Sleep(50)
            End If

            retSendCmd = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If retSendCmd = False Then
                BIO_CancelTR()
                Return False
            End If
            If prdes > 0 Then
                Dim porcent2 As String = Format(prdes, "00.00")

                retSendCmd = SendCmdToLast( _
                "p-" + Replace(porcent2, ",", ""), 50)
                System.Threading.Thread.Sleep(50)
                If retSendCmd = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' Unlike Cust_Legal, the trailer prints mensajeNuevo itself, cut to 56 characters.
            If mensajeNuevo.Length > 2 Then
                contadorlineastotal2 = contadorlineastotal2 + 1
                retSendCmd = SendCmdToLast("i" + Format(contadorlineastotal2, "00") + Left(mensajeNuevo, ndc), 50)
            End If

            If Cond_pago Then
                retSendCmd = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                retSendCmd = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                System.Threading.Thread.Sleep(50)
            End If

            ' Success depends only on the shared flag, not on the retSendCmd from the payment
            ' step.
            If ModMain.PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            ModMain.PFNerror = True
            Return False
        End Try

    End Function
End Class
