' Prints fiscal documents on a printer reached through SendCmdToLast: BIO_112Legal builds a sales
' invoice and BIO_112LegNotaCr a credit note, both from the rows of a DataGridView. Each one runs
' the same sequence of steps. It starts the session and checks status, then sends numbered "i"
' header lines, one priced line per grid row, an optional surcharge line, the subtotal command
' "3", an optional barcode and discount, and numbered footer lines. It then sends either "109" for
' credit sales or the payment routine, and finally closes the port. Success depends on the shared
' PFNerror flag, and many failure paths end with BIO_CancelTR.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Builds a sales invoice and returns True only if PFNerror is still False after the total
    ''' step. On every path that returns False, PFNerror was found raised or a checked response
    ''' failed, or an exception was caught.
    ''' </summary>
    Friend Function BIO_112Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, nota1 As String, nota2 As String) As Boolean


        BIO_112Legal = False
        ' Obji must hold a DataGridView; this conversion runs before the Try, so a wrong type is
        ' raised to the caller instead of being caught below.
        Dim GD As DataGridView = Obji

        Dim tarifa, totalPartida As Double
        Dim impuesto As String
        Dim NumFile As Short
        Dim NumFile2 As Short
        Dim TasaIva As Char
        Dim resp As Boolean
        Dim II As Integer
        Dim Stringtmp As String
        ''''''''''''''''''''''''''''''''''''' variables nuevas
        Dim lenghtdoc As Integer
        ' Cap for item description text in each command, separate from the 56-character width used
        ' for numbered header and footer lines.
        lenghtdoc = 116
        BIO_Iniciopts()

        ' If the status read returns True, the shared flag is raised, and nothing is sent; the
        ' session is cancelled right after the flag check.
        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim longitdlinea As Integer
            longitdlinea = 56
            ' The client block runs only when both name and ID are present; an empty string
            ' compares equal to vbNullString here, so empty values skip it too.
            If clinti <> vbNullString And cii <> vbNullString Then
                NumFile = NumFile + 1
                ' NumFile numbers the header lines in two digits, so the first one goes out as
                ' "i01"; the ID line is capped at 30 characters.
                resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(ModMain.IDpais.ToString & " " & cii, 30), 50)
                If resp = False Then BIO_CancelTR() : Return False
                NumFile = NumFile + 1
                ' "CLIENTE: " is 9 characters, so the name is cut to 47 to keep the line at 56.
                ' For a 60-character name, this line holds characters 1–47.
                resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("CLIENTE: " & Left(UCase(clinti), longitdlinea - 9), longitdlinea), 50)
                If resp = False Then BIO_CancelTR() : Return False

                ' The second name line starts at character 48, so a 60-character name sends
                ' characters 48–60 here.
                If clinti.Length > longitdlinea - 9 Then
                    NumFile = NumFile + 1
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Mid(UCase(clinti), longitdlinea - 9 + 1, longitdlinea), 50)
                End If
                If diri = vbNullString Then
                Else
                    NumFile = NumFile + 1
                    ' The address uses at most two lines, characters 1–56 and 57–112; anything
                    ' past 112 is not printed.
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(diri, longitdlinea), 50)
                    If diri.Length > longitdlinea Then
                        NumFile = NumFile + 1
                        resp = SendCmdToLast("i" & Format(NumFile, "00") & Mid(diri, longitdlinea + 1, longitdlinea), 50)
                    End If
                End If

                If tili = vbNullString Then
                Else
                    NumFile = NumFile + 1
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("Tlf: " & tili, longitdlinea), 50)
                End If

            End If

            Stringtmp = ""
            Stringtmp = Left(mensajeNuevo, longitdlinea)
            ' The message line takes a number even when mensajeNuevo is empty.
            NumFile = NumFile + 1
            resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(Stringtmp, longitdlinea), 50)

            Stringtmp = ""
            NumFile = NumFile + 1
            ' A vendor name of two characters or fewer leaves Stringtmp empty, but the line is
            ' still sent, so its number is used by a blank line.
            If vendedor.Length > 2 Then
                Stringtmp = Stringtmp & Left("Vend: " & vendedor, longitdlinea)
            End If
            resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(Stringtmp, longitdlinea), 50)
            '''
            Stringtmp = Left("ID UNICO: " & PedNum, longitdlinea)
            NumFile = NumFile + 1
            resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(Stringtmp, longitdlinea), 50)

            Stringtmp = ""
            ' The guest line joins Transporte and CajasBul and is sent only when the result is
            ' longer than one character.
            If Transporte <> "" Then
                Stringtmp = Stringtmp & Left("Huesped: " & Transporte & " " & CajasBul, longitdlinea)
            End If
            If Stringtmp.Length > 1 Then
                NumFile = NumFile + 1
                resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(Stringtmp, longitdlinea), 50)
            End If

            ' Used when fewer than nine header numbers are taken. One more number is used: it is
            ' first sent with the guest text and then sent again under the same number with the
            ' credit or cash notice.
            If NumFile < 9 Then
                NumFile = NumFile + 1
                resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(Stringtmp, longitdlinea), 50)
                If Cond_pago = True Then
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, longitdlinea), 50)
                Else
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("VENTA DE CONTADO", longitdlinea), 50)
                End If
            End If

            System.Threading.Thread.Sleep(50)
            ' This is the last flag check before items; a failure here cancels with only header
            ' lines sent.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If
            ' Each grid row becomes one command. Column 5 holds the tax name, column 3 the unit
            ' price, column 0 the quantity, and column 2 the description.
            For II = 0 To GD.Rows.Count - 1
                ' The rate character leads the item command. A tax name that matches none of the
                ' six entries gets the same character as entry 0.
                If GD.Item(5, II).Value = DevTaxNameSTR(0) Then
                    TasaIva = " " ''EXENTO
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(1) Then
                    TasaIva = "!" ''IVA 8
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(2) Then
                    TasaIva = """"  ''IVA 12
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(3) Then
                    TasaIva = "#" ''IVA 15

                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(4) Then
                    TasaIva = "#" ''IVA 16
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(5) Then
                    TasaIva = "#" ''IVA 17
                Else
                    TasaIva = " "
                End If
                tarifa = GD.Item(3, II).Value  'tarifa
                totalPartida = tarifa * GD.Item(0, II).Value  'total partida
                impuesto = GD.Item(2, II).Value 'impuesto
                ' With Fis1, the description becomes column 1, a hyphen, then column 2.
                If Fis1 = True Then impuesto = GD.Item(1, II).Value.ToString & "-" & GD.Item(2, II).Value

                ' A row with zero or negative quantity prints only as an "@" text line, with no
                ' price or rate.
                If CDbl(GD.Item(0, II).Value) <= 0 Then
                    resp = SendCmdToLast("@" & Left(impuesto, lenghtdoc), 50)
                Else
                    Dim TarSTR As String = Replace(Replace(Format(tarifa, IdBsFormat), ",", ""), ".", "")
                    ' Both numbers lose their separators. A quantity of 2.5 formats as "00002.500"
                    ' and is sent as "00002500", so the digits are fixed-width with three implied
                    ' decimals.
                    Dim cantST As String = Replace(Replace(Format(CDbl(GD.Item(0, II).Value), "00000.000"), ",", ""), ".", "")
                    Dim LineaPRE As String = TasaIva & TarSTR & cantST & Left(ReemP(impuesto), lenghtdoc)
                    Dim contador As Integer = 0
                    ' The line is sent again on each pass, up to 15 times 50 ms apart, until the
                    ' printer accepts it.
                    Do
                        resp = SendCmdToLast(LineaPRE, 50)
                        System.Threading.Thread.Sleep(50)
                        contador = contador + 1
                    Loop Until resp = True Or contador = 15

                    ' After 15 rejected sends, the row total goes to TotalWorkBs for the caller,
                    ' status is read, and the document is cancelled.
                    If contador = 15 And resp = False Then
                        TotalWorkBs = totalPartida
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If


                End If


                ' With Fis3, a description longer than 116 characters gets a second "@" line with
                ' characters 117–232.
                If Fis3 = True And impuesto.Length > lenghtdoc Then
                    resp = SendCmdToLast("@" & Mid(impuesto, lenghtdoc + 1, lenghtdoc), 50)
                End If

                If GD.Item(12, II).Value <> "" Then
                    ' The appended "|" makes sure that index 1 exists. "A|extra" prints "@***
                    ' extra", while a value with no "|" prints "@*** " followed by nothing.
                    Dim Pedazos() As String = Split(GD.Item(12, II).Value & "|", "|")
                    resp = SendCmdToLast("@*** " & Left(Pedazos(1), lenghtdoc), 50)
                End If
                If GD.Item(13, II).Value <> "" Then
                    Dim Pedazos() As String = Split(GD.Item(13, II).Value & "|", "|")
                    resp = SendCmdToLast("@*** " & Left(Pedazos(1), lenghtdoc), 50)
                End If
                If GD.Item(14, II).Value <> "" Then
                    Dim Pedazos() As String = Split(GD.Item(14, II).Value & "|", "|")
                    resp = SendCmdToLast("@*** " & Left(Pedazos(1), lenghtdoc), 50)
                End If
            Next
            ' A surcharge is sent as one more item with quantity 1 ("00001000") and the rate
            ' character " ". The label shows prRec formatted as two digits, two decimals.
            If Tot_Recargo > 0 Then
                Dim prRecSTR As String = Format(CDbl(prRec), "00.00")
                Dim preuSTR As String = Format(Tot_Recargo, IdBsFormat)
                Dim cantSTR As String = Format(1, "00000.000")
                resp = SendCmdToLast(" " & Replace(Replace(preuSTR, ",", ""), ".", "") & Replace(Replace(cantSTR, ",", ""), ".", "") & "SERVICIO (" & prRecSTR & " %)", 50)
                System.Threading.Thread.Sleep(50)
            End If

            'subtotal 
            resp = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            ' From here on, only the subtotal and the discount responses are checked; the footer,
            ' barcode and total sends do not stop the document.
            If resp = False Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 = True Then
                If SIcodigobarra = True Then
                    ' The barcode needs both Fis5 and SIcodigobarra and is sent after the subtotal
                    ' only when BIO_CodigoBarra returns text.
                    Dim CadenaBC As String = BIO_CodigoBarra(PedNum, "y")
                    If CadenaBC <> "" Then
                        resp = SendCmdToLast(CadenaBC, 50)
                    End If
                End If

            End If
            If prdes > 0 Then
                Dim prdesSTR As String = Format(CDbl(prdes), "00.00")
                ' Only commas are stripped. A prdes of 12.5 formats as "12.50" and goes out as
                ' "p-12.50" where the decimal separator is a period.
                resp = SendCmdToLast("p-" & Replace(prdesSTR, ",", ""), 50)
                System.Threading.Thread.Sleep(50)
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If mensajeNuevo.Length > 2 Then

                ' Footer lines use their own counter, NumFile2, which starts again at "i01". This
                ' line depends on mensajeNuevo's length but prints nota1.
                NumFile2 = NumFile2 + 1
                resp = SendCmdToLast("i" & Format(NumFile2, "00") & Left(nota1, longitdlinea), 50)

            End If
            ' The dynamic message takes one footer line, or two when it is longer than 56
            ' characters; characters past 112 are dropped.
            If FisMsgDynamic.Length > 2 Then
                NumFile2 = NumFile2 + 1
                resp = SendCmdToLast("i" & Format(NumFile2, "00") & Left(FisMsgDynamic.ToString, longitdlinea), 50)
                If FisMsgDynamic.Length > longitdlinea Then
                    NumFile2 = NumFile2 + 1
                    resp = SendCmdToLast("i" & Format(NumFile2, "00") & Mid(FisMsgDynamic.ToString, longitdlinea + 1, longitdlinea), 50)
                End If
            End If
            If Fis8 = True Then
                NumFile2 = NumFile2 + 1
                ' With Fis8, a footer line carries the exchange-rate text built for
                ' MontoTotalPropio.
                resp = SendCmdToLast("i" & Format(NumFile2, "00") & Left(ModMain.ColetillaTasaCambioFiscal(MontoTotalPropio, 0), longitdlinea), 50)
            End If
            'Total
            If Cond_pago = True Then
                resp = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                ' Cash sales go through BIO_MediosdePagos with the payment amounts and details;
                ' its result is not checked, and only PFNerror decides the outcome below.
                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                System.Threading.Thread.Sleep(50)
            End If


            'cerrar el puerto
            If PFNerror = False Then
                ' The port is closed only on success; on the failure branch the document is
                ' cancelled if the status read returns True.
                BIO_Closeport()
                BIO_112Legal = True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                BIO_112Legal = False
            End If

        Catch ex As Exception
            ' Any exception shows the message, cancels, and raises PFNerror, so the shared flag
            ' stays set for code that checks it afterwards.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            BIO_112Legal = False
        End Try


    End Function
    ''' <summary>
    ''' Prints a credit note and follows the invoice sequence. The header adds the affected invoice
    ''' and the printer serial, item commands start with "d" and use digit rate codes, and there are
    ''' no extra lines from columns 12–14 and no Fis8 line.
    ''' </summary>
    Friend Function BIO_112LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, nota1 As String, nota2 As String, ByVal serialprt1 As String) As Boolean


        BIO_112LegNotaCr = False
        Dim GD As DataGridView = Obji

        Dim tarifa, totalPartida As Double
        Dim impuesto As String
        Dim NumFile As Short
        Dim NumFile2 As Short
        Dim TasaIva As Char
        Dim resp As Boolean
        Dim II As Integer
        ''''''''''''''''''''''''''''''''''''' variables nuevas
        Dim lenghtdoc As Integer
        lenghtdoc = 116
        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim longitdlinea As Integer
            longitdlinea = 56
            If clinti <> vbNullString And cii <> vbNullString Then
                NumFile = NumFile + 1
                ' The client block works the same as in the invoice: ID up to 30 characters, name
                ' split at 47, address over two 56-character lines, and an optional phone line.
                resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(ModMain.IDpais.ToString & " " & cii, 30), 50)
                If resp = False Then BIO_CancelTR() : Return False
                NumFile = NumFile + 1
                resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("CLIENTE: " & Left(UCase(clinti), longitdlinea - 9), longitdlinea), 50)
                If resp = False Then BIO_CancelTR() : Return False

                If clinti.Length > longitdlinea - 9 Then
                    NumFile = NumFile + 1
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Mid(UCase(clinti), longitdlinea - 9 + 1, longitdlinea), 50)
                End If
                If diri = vbNullString Then
                Else
                    NumFile = NumFile + 1
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Left(diri, longitdlinea), 50)
                    If diri.Length > longitdlinea Then
                        NumFile = NumFile + 1
                        resp = SendCmdToLast("i" & Format(NumFile, "00") & Mid(diri, longitdlinea + 1, longitdlinea), 50)
                    End If
                End If
                If tili = vbNullString Then
                Else
                    NumFile = NumFile + 1
                    resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("Tlf: " & tili, longitdlinea), 50)
                End If
            End If


            NumFile = NumFile + 1
            ' nota1 and nota2 carry the number and date of the invoice being credited, joined onto
            ' one line of 56 characters at most.
            resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("Factura Afec: " & nota1 & " - Fecha " & nota2, longitdlinea), 50)

            NumFile = NumFile + 1
            ' serialprt1 identifies the printer that issued the original invoice.
            resp = SendCmdToLast("i" & Format(NumFile, "00") & Left("Impresora: " & serialprt1, longitdlinea), 50)

            System.Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If
            For II = 0 To GD.Rows.Count - 1
                ' Rate codes here are digits "0" to "3"; an unmatched tax name falls back to "0",
                ' the same as entry 0.
                If GD.Item(5, II).Value = DevTaxNameSTR(0) Then
                    TasaIva = "0" ''EXENTO
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(1) Then
                    TasaIva = "1" ''IVA 8
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(2) Then
                    TasaIva = "2" ''IVA 12
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(3) Then
                    TasaIva = "3" ''IVA 15
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(4) Then
                    TasaIva = "3" ''IVA 16
                ElseIf GD.Item(5, II).Value = DevTaxNameSTR(5) Then
                    TasaIva = "3" ''IVA 17
                Else
                    TasaIva = "0"
                End If
                tarifa = GD.Item(3, II).Value  'tarifa
                totalPartida = tarifa * GD.Item(0, II).Value  'total partida
                impuesto = GD.Item(2, II).Value 'impuesto
                If Fis1 = True Then impuesto = GD.Item(1, II).Value.ToString & "-" & GD.Item(2, II).Value

                If CDbl(GD.Item(0, II).Value) <= 0 Then
                    resp = SendCmdToLast("@" & Left(impuesto, lenghtdoc), 50)
                Else
                    Dim TarSTR As String = Replace(Replace(Format(tarifa, IdBsFormat), ",", ""), ".", "")
                    Dim cantST As String = Replace(Replace(Format(CDbl(GD.Item(0, II).Value), "00000.000"), ",", ""), ".", "")
                    ' Each item command starts with "d", then the rate digit, price digits,
                    ' quantity digits and description, and is retried up to 15 times as in the
                    ' invoice.
                    Dim LineaPRE As String = "d" & TasaIva & TarSTR & cantST & Left(ReemP(impuesto), lenghtdoc)
                    Dim contador As Integer = 0
                    Do
                        resp = SendCmdToLast(LineaPRE, 50)
                        System.Threading.Thread.Sleep(50)
                        contador = contador + 1
                    Loop Until resp = True Or contador = 15

                    If contador = 15 And resp = False Then
                        TotalWorkBs = totalPartida
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If


                End If
                If Fis3 = True And impuesto.Length > lenghtdoc Then
                    resp = SendCmdToLast("@" & Mid(impuesto, lenghtdoc + 1, lenghtdoc), 50)
                End If

            Next
            If Tot_Recargo > 0 Then
                Dim prRecSTR As String = Format(CDbl(prRec), "00.00")
                Dim preuSTR As String = Format(Tot_Recargo, IdBsFormat)
                Dim cantSTR As String = Format(1, "00000.000")
                ' The surcharge line starts with "d0", so it is sent with rate code 0 and quantity
                ' 1.
                resp = SendCmdToLast("d0" & Replace(Replace(preuSTR, ",", ""), ".", "") & Replace(Replace(cantSTR, ",", ""), ".", "") & "SERVICIO (" & prRecSTR & " %)", 50)
                System.Threading.Thread.Sleep(50)
            End If

            'subtotal 
            resp = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If resp = False Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CadenaBC As String = BIO_CodigoBarra(PedNum, "y")
                    If CadenaBC <> "" Then
                        resp = SendCmdToLast(CadenaBC, 50)
                    End If
                End If

            End If
            If prdes > 0 Then
                Dim prdesSTR As String = Format(CDbl(prdes), "00.00")
                resp = SendCmdToLast("p-" & Replace(prdesSTR, ",", ""), 50)
                System.Threading.Thread.Sleep(50)
                If resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' In the credit note, the footer prints mensajeNuevo itself as line "i01" when it is
            ' longer than two characters.
            If mensajeNuevo.Length > 2 Then
                NumFile2 = NumFile2 + 1
                resp = SendCmdToLast("i" & Format(NumFile2, "00") & Left(mensajeNuevo, longitdlinea), 50)
            End If

            'Total
            If Cond_pago = True Then
                resp = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                System.Threading.Thread.Sleep(50)
            End If


            'cerrar el puerto
            If PFNerror = False Then
                ' The result depends only on PFNerror, as in the invoice: close and return True,
                ' or cancel when the status read returns True.
                BIO_Closeport()
                BIO_112LegNotaCr = True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                BIO_112LegNotaCr = False
            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            BIO_112LegNotaCr = False
        End Try


    End Function

End Class
