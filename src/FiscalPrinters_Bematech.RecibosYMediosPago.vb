' Prints text reports and registers payments on a fiscal printer through the Bematech_FI_ library
' calls. Receipts, text files and coupons are built as management reports: each line is sent with
' Bematech_FI_InformeGerencial, and the report is closed with Bematech_FI_CierraInformeGerencial.
' Only a return of 1 from that closing call yields True. Bm_MediosdePagos registers payment lines
' with Bematech_FI_EfectuaFormaPagoDescripcionForma, and BM_CodigoBarra prints barcodes. Module
' values such as NombreEmpresa, RifEmpresa, IDpais, Mone, decTot and SItipCodBar are read here but
' never written.
Partial Public Class FiscalPrinters_Bematech

    ''' <summary>
    ''' Prints a receipt as a management report. Each label from a new ReciboDatos is paired with
    ''' the matching value from alldata, which is converted to ReciboDatosInlude. Each line is cut
    ''' to isizes characters and ends with a line break. The return values of the single-line calls
    ''' are not checked, so only the closing call decides the result. Any exception, including a
    ''' failed conversion of alldata, returns False.
    ''' </summary>
    Friend Function BM_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean
        Try
            Dim datosRec As New ReciboDatos
            Dim DDT As ReciboDatosInlude = alldata
            Dim Rta As Short
            Dim Dataa As String

            Dim XNPrint As Integer

            ' The receipt label is followed by a six-digit zero-padded number; for example, 42
            ' becomes 000042. Val turns a non-numeric value into 0, which prints as 000000.
            Dataa = Left(datosRec.reciboNro & Format(Val(NreciboX), "000000"), isizes) & vbNewLine        '1 N· Recibo
            Bematech_FI_InformeGerencial(Dataa)

            ' Name, concept, scope and document number print the label and the value on separate
            ' lines. Id, date, time, currency and rate put both on one line, joined by a space.
            Dataa = Left(datosRec.nombre, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(DDT.nombre, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.rifCedula & " " & DDT.rifCedula, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.concepto, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(DDT.concepto, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.fechaEmite & " " & DDT.fechaEmite, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.horaEmite & " " & DDT.horaEmite, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.ambitoDocumento, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(DDT.ambitoDocumentos, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.numeroDocumento, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(DDT.numeroDocumento, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.monedaDoc & " " & DDT.monedaDoc, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(datosRec.tasaCambioMoneda & " " & DDT.tasaCambioMoneda, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            ' Each optional date or amount line is skipped when its ReciboDatosInlude value is an
            ' empty string, so no label prints without a value.
            If DDT.fechaInicio <> "" Then
                Dataa = Left(datosRec.fechaInicio & " " & DDT.fechaInicio, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
            End If

            If DDT.totalDeudaInicial <> "" Then
                Dataa = Left(datosRec.totalDeudaInicial & " " & DDT.totalDeudaInicial, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
            End If

            If DDT.totalPagosPrevios <> "" Then
                Dataa = Left(datosRec.totalPagosPrevios & " " & DDT.totalPagosPrevios, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
            End If

            If DDT.totalRecibo <> "" Then
                Dataa = Left(datosRec.totalRecibo & " " & DDT.totalRecibo, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
            End If

            If DDT.totalDeuda <> "" Then
                Dataa = Left(datosRec.totalDeuda & " " & DDT.totalDeuda, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
            End If

            'detalle
            If DDT.listadoPagosCodif <> "" Then
                'detalle
                Dataa = Left(datosRec.titulodeMediosPagosCobros, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
                ' Entries in listadoPagosCodif are separated by the marker " -!>", and the fields
                ' inside an entry by "|". Every field gets a trailing dash, the last one included,
                ' so an entry "A|10" becomes the text "A-10-".
                Dim listofper() As String = Split(DDT.listadoPagosCodif, " -!>")
                For XNPrint = 0 To listofper.Length - 1
                    Dim listofper1() As String = Split(listofper(XNPrint), "|")
                    Dim Txtdet As String = ""
                    Dim Ddd1 As Integer = 0
                    Dim Ddd2 As Integer
                    Dim Ddd3 As Integer
                    For Ddd1 = 0 To listofper1.Length - 1
                        Txtdet = Txtdet & listofper1(Ddd1) & "-"
                    Next
                    ' Txtdet always ends with a dash, so this test always passes. The first isizes
                    ' characters print at once, and any longer remainder is wrapped below.
                    If Txtdet <> "" Then
                        Dataa = Left(Txtdet, isizes) & vbNewLine
                        Bematech_FI_InformeGerencial(Dataa)
                        ' Only the text past the first isizes characters is walked here. Ddd2
                        ' counts positions, and Ddd3 flags when a slice is due.
                        If Txtdet.Length > isizes Then 'mas de 50 catracteres
                            For Ddd1 = isizes + 1 To Txtdet.Length
                                ' With a count starting at zero, a slice prints when the count
                                ' reaches isizes - 1 or at the last character. With isizes 40 and
                                ' a 95-character text, this happens at positions 80 and 95,
                                ' printing characters 41 to 80 and then 81 to 95.
                                If Ddd2 = isizes - 1 Or Ddd1 = Txtdet.Length Then
                                    Ddd3 = 1
                                    Ddd2 = 0
                                Else
                                    Ddd2 = Ddd2 + 1
                                End If
                                If Ddd3 = 1 Then
                                    ' Each continuation line takes the next isizes characters.
                                    ' Example: with isizes 40, characters 41 to 80, then 81 to 120.
                                    Dataa = Mid(Txtdet, ((Ddd1 - isizes - 1) \ isizes + 1) * isizes + 1, isizes) & vbNewLine
                                    Bematech_FI_InformeGerencial(Dataa)
                                    Ddd3 = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If


            ' The closing block repeats the total label and value on separate lines. It then
            ' prints the company name and RifEmpresa joined by " - ", cut to isizes like every
            ' other line.
            Dataa = Left(datosRec.totalRecibo, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(DDT.totalRecibo, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)

            Dataa = Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Dataa)
            ' Closing the report is the only call whose result is checked. A value other than 1
            ' returns False.
            Rta = Bematech_FI_CierraInformeGerencial()
            If Rta <> 1 Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a text file as a management report, one printer line per file line. A path of
    ''' Nothing, or an empty string (which VB's = treats as equal to Nothing), skips both branches
    ''' and returns the default False.
    ''' </summary>
    Friend Function BM_ReciboPos(ByVal detmon As String) As Boolean
        If detmon = Nothing Then

        Else
            Try

                Dim Fileuser As String = detmon
                ' A missing file returns False before anything is sent to the printer.
                If Not My.Computer.FileSystem.FileExists(Fileuser) Then
                    Return False
                End If
                Dim sb As New System.Text.StringBuilder
                sb.Length = 0
                Try

                    ' The file is read with the VB file functions under file number 1. Read errors
                    ' are swallowed, so any lines read before the error are still printed. The
                    ' Finally closes the file even when the read fails.
                    FileOpen(1, Fileuser, OpenMode.Input)
                    Dim aRows(6) As String
                    Dim sLine As String
                    Do Until EOF(1)
                        sLine = LineInput(1)
                        ' Each line is stored with a trailing "|" so that the later split recovers
                        ' the lines. A file line that itself contains "|" becomes two printer
                        ' lines.
                        sb.Append(sLine & "|")
                    Loop
                    FileClose(1)
                Catch ex As Exception
                Finally
                    FileClose(1)
                End Try
                ' An empty buffer compares equal to Nothing, so an empty or unreadable file
                ' returns False without sending any line.
                If sb.ToString = Nothing Then
                    Return False
                End If
                ' One more "|" is appended before the split, so the text "a|b|" becomes "a|b||"
                ' and splits into a, b, empty, empty. The loop stops one element before UBound, so
                ' it prints a, b and one blank line.
                Dim listofper() As String = Split(sb.ToString & "|", "|")
                Dim XNPrint As Integer
                For XNPrint = 0 To UBound(listofper) - 1
                    Dim Dataa As String
                    Dataa = listofper(XNPrint) & vbNewLine
                    Bematech_FI_InformeGerencial(Dataa)
                Next
                Dim Rta As Short
                Rta = Bematech_FI_CierraInformeGerencial()
                If Rta <> 1 Then Return False
                Return True
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Prints a coupon from a "|"-separated record. Per the labels printed, field 0 is the invoice,
    ''' 1 the amount, 2 to 5 the customer name, id, address and phone, 6 the invoice date and 7 the
    ''' printer serial. A record with fewer than eight fields throws on indexing and returns False
    ''' through the Catch. A Nothing or empty Detmon returns the default False.
    ''' </summary>
    Friend Function BM_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean
        If Detmon = Nothing Then
        Else
            Dim LisRec() As String = Split(Detmon, "|") '0 ya pase el IGTF para estar conciliados Facturas 
            Try
                Dim Rta As Short
                Dim Dataa As String

                Dataa = "CUPON " & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)

                Dataa = Left("CLIENTE: " & LisRec(2), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
                ' The id line uses IDpais as text for its label, followed by field 3.
                Dataa = Left(IDpais.ToString & ": " & LisRec(3), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
                Dataa = Left("Dirección: " & LisRec(4), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)
                Dataa = Left("Teléfono: " & LisRec(5), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)

                Dataa = Left("FACTURA: " & LisRec(0) & " de Fecha: " & LisRec(6), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)

                ' The serial line is optional and is skipped when field 7 is empty.
                If LisRec(7) <> "" Then
                    Dataa = Left("SERIAL IMPRESORA FISCAL: " & LisRec(7), isizes) & vbNewLine
                    Bematech_FI_InformeGerencial(Dataa)
                End If

                ' The amount goes through My_Formati with decTot and mode 1 and is prefixed by
                ' Mone. The whole line is still cut to isizes characters.
                Dataa = Left("Monto de la Compra: " & Mone.ToString & " " & My_Formati(LisRec(1), decTot, 1), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Dataa)

                Rta = Bematech_FI_CierraInformeGerencial()
                If Rta <> 1 Then Return False
                Return True
            Catch ex As Exception
                Return False
            End Try

        End If
    End Function


    ''' <summary>
    ''' Joins the non-empty entries of MontosPagadosDet into one string, each followed by a line
    ''' break. For example, {"A", "", "B"} gives A, newline, B, newline, and an all-empty array
    ''' gives an empty string. The array must not be Nothing, since UBound would throw.
    ''' </summary>
    Private Function BM_ExtraDatosdePagos(ByVal MontosPagadosDet() As String) As String
        Dim Paytxt As String = ""
        Dim Produc As New Prod_listados
        Dim i As Integer = 0
        For i = 0 To UBound(MontosPagadosDet)
            Dim d As String = MontosPagadosDet(i)
            If d <> "" Then
                Paytxt &= d & vbNewLine
            End If
        Next
        Return Paytxt
    End Function
    ''' <summary>
    ''' Registers payment lines and takes one of three paths: one medium paying exactly MontoPagado,
    ''' one medium paying more, or otherwise a split across the fixed slots of MontosPagados. A
    ''' positive ElIGTF is sent first as its own category 10 line. It is then deducted from the
    ''' medium's amount in the single-medium paths, and from slots 4 and 10 in the split path. Every
    ''' path returns True whatever the printer answered.
    ''' </summary>
    Private Function Bm_MediosdePagos(ByVal MedioP As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal MontoPagado As Double, ByVal ElIGTF As Double) As Boolean
        Dim Produc As New Prod_listados
        Dim Rta As Integer = 0
        'efectivo [0]
        If MedioP <> Produc.DevCategoriaMedioPagoSTR(11) And Mipago = MontoPagado Then
            'El IGTF debe ir de primero
            Dim Eligtfvve As Boolean = False
            ' Only media of category 0, 10 or 5 get the ElIGTF line split out. Any other medium is
            ' sent whole in the Else branch, even when ElIGTF is positive.
            Select Case MedioP
                Case Produc.DevCategoriaMedioPagoSTR(0)  'Efectivo[ ]
                    If ElIGTF > 0 Then
                        Eligtfvve = True

                    End If
                Case Produc.DevCategoriaMedioPagoSTR(10) 'Euros [Moneda Extranjera IGTF]
                    If ElIGTF > 0 Then
                        Eligtfvve = True

                    End If
                Case Produc.DevCategoriaMedioPagoSTR(5) 'Pesos [ ]
                    If ElIGTF > 0 Then
                        Eligtfvve = True

                    End If
                Case Produc.DevCategoriaMedioPagoSTR(10) 'Dolares [Moneda Extranjera IGTF]
                    If ElIGTF > 0 Then
                        Eligtfvve = True
                    End If
            End Select
            ' The ElIGTF line goes first and is formatted with two decimals in the current
            ' culture, so 3.5 becomes 3.50. Descriptors sent to the printer are always cut to 15
            ' characters.
            If Eligtfvve = True Then
                'extraer el impuesto del efectivo mediante un pago a efectivo
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(10), 15)
                Dim Amount As String = Format(ElIGTF, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                System.Threading.Thread.Sleep(50)
                'Esperando pago
                Dim dSp As Integer = 0
                ' Rta is not read again inside the loop. The loop therefore ends after one 50 ms
                ' sleep when the call returned 1, and after 50 sleeps (about 2.5 s) otherwise. The
                ' same wait follows each payment call below.
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                ' The rest of the payment is Mipago minus ElIGTF, passed through My_Formati with
                ' decTot and mode 0. For example, Mipago 110 and ElIGTF 3 send 3.00 under category
                ' 10, then a remainder of 107 under MedioP. A remainder of zero or less sends no
                ' second line.
                Dim Impmou As Double = My_Formati(Mipago - ElIGTF, decTot, 0)
                If Impmou > 0 Then
                    '1. pago efectivo
                    DescP = Microsoft.VisualBasic.Left(MedioP, 15)
                    Amount = Format(Impmou, "0.00")
                    dds = ""
                    Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                    'Esperando pago
                    dSp = 0
                    Do
                        System.Threading.Thread.Sleep(50)
                        dSp += 1
                    Loop Until Rta = 1 Or dSp = 50
                End If
            Else
                '1. pago efectivo
                Dim DescP As String = Microsoft.VisualBasic.Left(MedioP, 15)
                ' With no ElIGTF split, the whole Mipago is sent as one line described by MedioP.
                Dim Amount As String = Format(Mipago, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
            End If

            'Termina punto 1
            Return True
        ElseIf MedioP <> Produc.DevCategoriaMedioPagoSTR(11) And Mipago > MontoPagado Then
            ' This path is for a single medium paying more than MontoPagado. Here the ElIGTF line
            ' is sent for any medium, followed by only a single 50 ms pause. The medium line then
            ' carries Mipago less ElIGTF, not MontoPagado; for instance, 120 and 5 send 115.00.
            Dim DescP As String
            Dim Amount As String
            Dim dds As String
            'el vuelto solo afecta si es en efectivo
            If ElIGTF > 0 Then
                'extraer el impuesto del efectivo mediante un pago a efectivo
                DescP = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(10), 15)
                Amount = Format(ElIGTF, "0.00")
                dds = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                System.Threading.Thread.Sleep(50)
            End If
            'El IGTF debe ir de primero
            Dim ElVuelto As Double = Mipago
            ' The Select below computes the same value for category 10. ElVuelto is therefore
            ' Mipago less ElIGTF whenever ElIGTF is positive, and Mipago otherwise.
            If ElIGTF > 0 Then ElVuelto = My_Formati(Mipago - ElIGTF, decTot, 0)
            Select Case MedioP
                Case Produc.DevCategoriaMedioPagoSTR(10) 'Euros [Moneda Extranjera IGTF]
                    If ElIGTF > 0 Then
                        ElVuelto = My_Formati(Mipago - ElIGTF, decTot, 0)
                    End If
                Case Produc.DevCategoriaMedioPagoSTR(10) 'Dolares [Moneda Extranjera IGTF]
                    If ElIGTF > 0 Then
                        ElVuelto = My_Formati(Mipago - ElIGTF, decTot, 0)
                    End If
            End Select

            '1. pago efectivo
            DescP = Microsoft.VisualBasic.Left(MedioP, 15)
            Amount = Format(ElVuelto, "0.00")
            dds = ""
            Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
            'Esperando pago
            Dim dSp As Integer = 0
            Do
                System.Threading.Thread.Sleep(50)
                dSp += 1
            Loop Until Rta = 1 Or dSp = 50
            'Termina punto 1
            Return True
        Else
            'pagos simultaneos
            Dim Elacumulado As Double = 0

            Dim I As Integer
            ' In the split path, slots 0 to 7, 9 and 10 are read by fixed index, so MontosPagados
            ' needs at least 11 elements. Slot 8 counts toward the sum but is never sent as a
            ' line.
            Dim SumT = UBound(MontosPagados)
            For I = 0 To SumT
                If IsNumeric(MontosPagados(I)) Then
                    Elacumulado += MontosPagados(I)
                End If
            Next
            'Rectificar montos con el faltante x error de redondeo
            If Elacumulado < MontoPagado Then
                ' Any shortfall against MontoPagado is added to slot 3. For example, slots summing
                ' 99.98 against 100.00 make slot 3 grow by 0.02; an excess is left as is. Because
                ' arrays are passed by reference even ByVal, the caller's array sees this change.
                MontosPagados(3) += (MontoPagado - Elacumulado)
            End If
            ' ContP counts the lines sent and ContF the lines whose call did not return 1. ElaccuI
            ' sums the amounts of those failed lines so they can be sent again as one final line.
            Dim ContP As Integer
            Dim ContF As Integer
            Dim ElaccuI As Double = 0
            'El IGTF debe ir de primero
            If ElIGTF > 0 Then
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(10), 15)
                Dim Amount As String = Format(ElIGTF, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0

                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ' A failed ElIGTF line is added to ElaccuI like any other failed amount.
                    ElaccuI = ElaccuI + ElIGTF
                End If

            End If
            '1 ve
            If MontosPagados(0) > 0 Then
                ' Slot 0 is described with category 1, so slot numbers and category numbers are
                ' offset. Slot 5 uses category 6, and slot 6 uses category 5.
                Dim Mimonto As Double = MontosPagados(0)
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(1), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI = ElaccuI + MontosPagados(0)
                End If
            End If

            '2 ve Debito
            If MontosPagados(1) > 0 Then
                Dim Mimonto As Double = MontosPagados(1)
                ' Dots are removed from the category 2 descriptor before it is cut to 15
                ' characters.
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(2).Replace(".", ""), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI = ElaccuI + MontosPagados(1)
                End If
            End If
            '3 ve Credito 
            If MontosPagados(2) > 0 Then
                Dim Mimonto As Double = MontosPagados(2)
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(3), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI = ElaccuI + MontosPagados(2)
                End If
            End If
            '4 Cheque
            If MontosPagados(3) > 0 Then
                Dim Mimonto As Double = MontosPagados(3)
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(4), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                ContP += 1
                'Termina punto 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI += Mimonto
                End If
            End If


            '5 Otras 
            If MontosPagados(4) > 0 Then
                Dim Mimonto As Double = MontosPagados(4)
                ' Slot 4 has ElIGTF deducted and is sent under category 10. If the result is zero
                ' or less, nothing is sent and the slot is not counted.
                If ElIGTF > 0 Then Mimonto = My_Formati(MontosPagados(4) - ElIGTF, decTot, 0)
                If Mimonto > 0 Then
                    Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(10), 15)
                    Dim Amount As String = Format(Mimonto, "0.00")
                    Dim dds As String = ""
                    Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                    'Esperando pago
                    Dim dSp As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(50)
                        dSp += 1
                    Loop Until Rta = 1 Or dSp = 50
                    'Termina punto 1
                    ContP += 1
                    If Rta = 1 Then
                    Else
                        ContF += 1
                        ElaccuI = ElaccuI + Mimonto
                    End If
                End If
            End If

            '6 weste 
            If MontosPagados(5) > 0 Then
                Dim Mimonto As Double = MontosPagados(5)
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(6), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI = ElaccuI + MontosPagados(5)
                End If
            End If


            '7 BioPago 
            If MontosPagados(6) > 0 Then
                Dim Mimonto As Double = MontosPagados(6)
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(5), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI = ElaccuI + MontosPagados(6)
                End If
            End If

            '8 PAP 
            If MontosPagados(7) > 0 Then
                Dim Mimonto As Double = MontosPagados(7)
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(7), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI = ElaccuI + MontosPagados(7)
                End If
            End If


            '9 Cesta Ticket 
            If MontosPagados(9) > 0 Then
                Dim Mimonto As Double = MontosPagados(9)
                ' Slot 9 is described with category 4, the same descriptor as slot 3.
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(4), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                'Termina punto 1
                ContP += 1
                If Rta = 1 Then
                Else
                    ContF += 1
                    ElaccuI = ElaccuI + MontosPagados(9)
                End If
            End If

            '10 debe ser Divisa al final 
            If MontosPagados(10) > 0 Then
                Dim Mimonto As Double = MontosPagados(10)
                ' Slot 10 also has ElIGTF deducted, independently of slot 4, and is skipped in the
                ' same way when the result is not positive.
                If ElIGTF > 0 Then Mimonto = My_Formati(MontosPagados(10) - ElIGTF, decTot, 0)
                If Mimonto > 0 Then
                    Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(10), 15)
                    Dim Amount As String = Format(Mimonto, "0.00")
                    Dim dds As String = ""
                    Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                    'Esperando pago
                    Dim dSp As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(50)
                        dSp += 1
                    Loop Until Rta = 1 Or dSp = 50
                    'Termina punto 1
                    ContP += 1
                    If Rta = 1 Then
                    Else
                        ContF += 1
                        ElaccuI = ElaccuI + Mimonto
                    End If
                End If
            End If

            '11 debe ser efectivo al final
            If ElaccuI > 0 Then
                ' All failed amounts are sent again as one category 4 line; failed lines of 20 and
                ' 15, for example, give one line of 35.00. The result of this line is not checked,
                ' and True is returned either way.
                Dim Mimonto As Double = ElaccuI
                Dim DescP As String = Microsoft.VisualBasic.Left(Produc.DevCategoriaMedioPagoSTR(4), 15)
                Dim Amount As String = Format(Mimonto, "0.00")
                Dim dds As String = ""
                Rta = Bematech_FI_EfectuaFormaPagoDescripcionForma(DescP, Amount, dds)
                'Esperando pago
                Dim dSp As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    dSp += 1
                Loop Until Rta = 1 Or dSp = 50
                Return True
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Prints inuma as a barcode, with the symbology chosen by SItipCodBar. A value of 0 uses
    ''' EAN-13 for numeric input and Code 128 otherwise, 1 uses ITF, and 2 or any other value uses
    ''' Code 128. The printer's answer is kept in Rta and not passed back, since this is a Sub.
    ''' </summary>
    Sub BM_CodigoBarra(ByVal inuma As String)

        Dim Rta As Short
        'EAN 13 (SI = 0)
        If SItipCodBar = 0 Then
            If IsNumeric(inuma) Then
                ' Numeric input is zero-padded to 13 digits and its first 12 are kept. For
                ' example, 12345 becomes 0000000012345 and then 000000001234. An input with more
                ' than 13 digits keeps only its first 12.
                Dim InumaConv As String = Microsoft.VisualBasic.Left(Format(Val(inuma), "0000000000000"), 12)
                Rta = Bematech_FI_CodigoBarrasEAN13MFD(InumaConv)
            Else    'code 128
                Rta = Bematech_FI_CodigoBarrasCODE128MFD(inuma)
            End If

            'ITF (SI = 1)
        ElseIf SItipCodBar = 1 Then
            Rta = Bematech_FI_CodigoBarrasITFMFD(inuma)

        ElseIf SItipCodBar = 2 Then
            Rta = Bematech_FI_CodigoBarrasCODE128MFD(inuma)

        Else
            Rta = Bematech_FI_CodigoBarrasCODE128MFD(inuma)
        End If


    End Sub



End Class
