' Prints two kinds of fiscal documents on a serial fiscal printer: a sale (BIO_350_Legal) and a
' credit note (BIO_350_LegNotaCr). Each line is sent as one text command through SendCmdToLast.
' Both follow the same order: open and check the printer, send numbered header lines, send one
' command per grid row, add an optional service surcharge, send the "3" command, add an optional
' barcode and percentage discount, send numbered footer lines, and finish with either the "109"
' command or the payment breakdown from BIO_MediosdePagos. The shared PFNerror flag is tested
' before any text is sent and again at the end. It decides whether the port is closed with success
' or the open document is cancelled through BIO_CancelTR.
Imports System.IO.Ports
Imports System.Threading

Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only when the whole sale was sent and PFNerror is still False at the end; every
    ''' early exit cancels the document. Obji is taken as a DataGridView whose columns are read by
    ''' index: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name, and 12 to 14 extra
    ''' texts.
    ''' </summary>
    Friend Function BIO_350_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, ByVal MontosPagados() As Double, MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim DataI As DataGridView
        DataI = Obji
        Dim TotalRowi, Precioi As Double
        Dim TaxeGravadoc As Char
        Dim PartArtc As Integer
        Dim statuserr As Boolean
        Dim Posicion As Short
        Dim PosicionFinal As Short
        ' Item descriptions and "@" comment lines are cut to 37 characters, while header and
        ' footer lines use the 56 characters of LongMaximaAuxi.
        Dim LongMaxima As Integer = 37
        ' The port is prepared and the status read before any command is sent; when
        ' BIO_GetReadStatus returns True, PFNerror is set, so the function cancels and leaves
        ' before printing anything.
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        BIO_Checkflagf21()
        Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            BIO_350_Legal = False
            Exit Function
        End If

        Try
            Dim LongMaximaAuxi As Integer = 56
            ' Header lines are numbered from 01 by Posicion, and each is sent as "i" plus a
            ' two-digit position and the text. The client block is printed only when both the name
            ' and the identity are given, and only its first two lines have their results checked.
            If clinti <> Nothing And cii <> Nothing Then
                Posicion = Posicion + 1
                ' The identity line is the country prefix, a space and the identity, cut to 30
                ' characters.
                statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(ModMain.IDpais.ToString + " " + cii, 30), 50)
                If Not statuserr Then
                    BIO_CancelTR()
                    Return False
                End If
                Posicion = Posicion + 1
                ' "CLIENTE: " takes 9 of the 56 characters, so at most 47 characters of the
                ' upper-cased name fit; a 60-character name prints characters 1 to 47 here and 48
                ' to 60 on the next line.
                statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), LongMaximaAuxi - 9), LongMaximaAuxi), 50)
                If Not statuserr Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > LongMaximaAuxi - 9 Then
                    Posicion = Posicion + 1
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Mid(UCase(clinti), LongMaximaAuxi - 9 + 1, LongMaximaAuxi), 50)
                End If
                If diri <> Nothing Then
                    Posicion = Posicion + 1
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(diri, LongMaximaAuxi), 50)
                    ' An address over 56 characters continues on one more line with characters 57
                    ' to 112; anything beyond that is dropped.
                    If diri.Length > LongMaximaAuxi Then
                        Posicion = Posicion + 1
                        statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Mid(diri, LongMaximaAuxi + 1, LongMaximaAuxi), 50)
                    End If
                End If
                If tili <> Nothing Then
                    Posicion = Posicion + 1
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, LongMaximaAuxi), 50)
                End If
            End If
            ' The message, seller and unique ID lines follow the client block whether or not it
            ' was printed, so their positions shift with it.
            Dim cadenita As String = ""
            cadenita = Microsoft.VisualBasic.Left(mensajeNuevo, LongMaximaAuxi)
            Posicion = Posicion + 1
            statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(cadenita, LongMaximaAuxi), 50)
            cadenita = ""
            Posicion = Posicion + 1
            ' A seller name of two characters or fewer leaves this line empty, but the position is
            ' still used and an empty line is sent.
            If vendedor.Length > 2 Then
                cadenita = cadenita & Microsoft.VisualBasic.Left("Vend: " & vendedor, LongMaximaAuxi)
            End If
            statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(cadenita, LongMaximaAuxi), 50)
            cadenita = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, LongMaximaAuxi)
            Posicion = Posicion + 1
            statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(cadenita, LongMaximaAuxi), 50)
            ' This block runs only while fewer than nine header positions are used, and the
            ' payment-condition line reuses the same position as the repeated ID line. Without
            ' client data the ID is at 03, so both go to 04; with four client lines the ID is at
            ' 07 and both go to 08; with six client lines the ID reaches 09 and the block is
            ' skipped.
            If Posicion < 9 Then
                Posicion = Posicion + 1
                statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(cadenita, LongMaximaAuxi), 50)
                If Cond_pago = True Then
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, LongMaximaAuxi), 50)
                Else
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", LongMaximaAuxi), 50)
                End If
            End If
            Thread.Sleep(50)

            ' The header sends do not stop on their own results; this PFNerror test is the next
            ' point where the sale can be cancelled before any item is sent.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            For PartArtc = 0 To DataI.Rows.Count - 1
                ' The row's tax name is matched against DevTaxNameSTR in order to pick a
                ' one-character tax prefix. The fourth to sixth names share "#", and a name that
                ' matches none gets the same blank prefix as the first.
                If DataI(5, PartArtc).Value = DevTaxNameSTR(0) Then
                    TaxeGravadoc = " "
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(1) Then
                    TaxeGravadoc = "!"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(2) Then
                    TaxeGravadoc = """"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(3) Then
                    TaxeGravadoc = "#"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(4) Then
                    TaxeGravadoc = "#"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(5) Then
                    TaxeGravadoc = "#"
                Else
                    TaxeGravadoc = " "
                End If
                Precioi = DataI(3, PartArtc).Value
                ' The row total, price times quantity, is used only to fill TotalWorkBs if this
                ' item fails.
                TotalRowi = CDbl(Precioi * CDbl(DataI(0, PartArtc).Value))
                Dim EsinPLU As String = DataI(2, PartArtc).Value
                ' With Fis1 set, the description is preceded by the item code and a dash, and
                ' these count toward the 37-character cut.
                If Fis1 = True Then
                    EsinPLU = DataI(1, PartArtc).Value.ToString & "-" & DataI(2, PartArtc).Value
                End If
                ' Rows with zero or negative quantity are not sold; their description is printed
                ' only as an "@" comment line.
                If CDbl(DataI(0, PartArtc).Value) <= 0 Then
                    statuserr = SendCmdToLast("@" & Microsoft.VisualBasic.Left(EsinPLU, LongMaxima), 50)
                Else
                    ' Price and quantity are sent as bare digits with commas and dots removed. For
                    ' example, quantity 2.5 formats as 00002.500 and is sent as 00002500, so the
                    ' command is the tax prefix, the price digits, these eight digits and the
                    ' description passed through ReemP.
                    Dim Cadena1 As String = Replace(Replace(Format(CDbl(Precioi), IdBsFormat), ",", ""), ".", "")
                    Dim Cadena2 As String = Replace(Replace(Format(CDbl(DataI(0, PartArtc).Value), "00000.000"), ",", ""), ".", "")
                    Dim Simulacion = TaxeGravadoc & Cadena1 & Cadena2 & Microsoft.VisualBasic.Left(ReemP(EsinPLU), LongMaxima)
                    Dim cii2 As Integer = 0
                    ' Sends the item up to 15 times, 50 ms apart, before the item is abandoned and
                    ' the document cancelled.
                    Do
                        statuserr = SendCmdToLast(Simulacion, 50)
                        Thread.Sleep(50)
                        cii2 = cii2 + 1
                    Loop Until statuserr = True Or cii2 = 15
                    ' After the fifteenth failed attempt, the row total is saved in TotalWorkBs
                    ' and the status is read before the document is cancelled, so nothing after
                    ' this item is sent.
                    If cii2 = 15 And statuserr = False Then
                        TotalWorkBs = TotalRowi
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' With Fis3 set, a description longer than 37 characters continues as a comment
                ' line with characters 38 to 74.
                If Fis3 = True And EsinPLU.Length > LongMaxima Then
                    statuserr = SendCmdToLast("@" & Mid(EsinPLU, LongMaxima + 1, LongMaxima), 50)
                End If

                ' Columns 12 to 14 may each hold text containing a pipe, and a pipe is appended
                ' before splitting so that Rad(1) always exists. For "A|B" the split gives A, B
                ' and an empty string, and "*** B" is printed; text without a pipe yields an empty
                ' Rad(1), so only "*** " is printed.
                If DataI(12, PartArtc).Value <> "" Then
                    Dim veamos As String = DataI(12, PartArtc).Value & "|"
                    Dim Rad() As String = Split(veamos, "|")
                    statuserr = SendCmdToLast("@" & "*** " & Microsoft.VisualBasic.Left(Rad(1), LongMaxima), 50)
                End If
                If DataI(13, PartArtc).Value <> "" Then
                    Dim veamos As String = DataI(13, PartArtc).Value & "|"
                    Dim Rad() As String = Split(veamos, "|")
                    statuserr = SendCmdToLast("@" & "*** " & Microsoft.VisualBasic.Left(Rad(1), LongMaxima), 50)
                End If
                If DataI(14, PartArtc).Value <> "" Then
                    Dim veamos As String = DataI(14, PartArtc).Value & "|"
                    Dim Rad() As String = Split(veamos, "|")
                    statuserr = SendCmdToLast("@" & "*** " & Microsoft.VisualBasic.Left(Rad(1), LongMaxima), 50)
                End If
            Next
            ' The service surcharge is sent as one extra item with the blank tax prefix, the
            ' surcharge amount as its price, a quantity of 1 sent as 00001000, and the percentage
            ' in its description, formatted with two integer and two decimal digits.
            If Tot_Recargo > 0 Then
                Dim CadPrRec As String = Format(CDbl(prRec), "00.00")
                Dim CadenaPonderar As String = Format(Tot_Recargo, IdBsFormat)
                Dim Simulacion2 = Format(1, "00000.000")
                statuserr = SendCmdToLast(" " & Replace(Replace(CadenaPonderar, ",", ""), ".", "") & Replace(Replace(Simulacion2, ",", ""), ".", "") & "SERVICIO (" & CadPrRec & " %)", 50)
                Thread.Sleep(50)
            End If
            ' Only the result of the "3" command is checked here; the results of the comment lines
            ' and the surcharge were overwritten and cannot stop the sale.
            statuserr = SendCmdToLast("3", 50)
            Thread.Sleep(50)

            If Not statuserr Then
                BIO_CancelTR()
                BIO_350_Legal = False
                Exit Function
            End If
            ' A barcode for the order number is sent only when both Fis5 and SIcodigobarra are set
            ' and BIO_CodigoBarra returns a non-empty command.
            If ModMain.Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CEad As String = BIO_CodigoBarra(PedNum, "y")
                    If CEad <> "" Then
                        statuserr = SendCmdToLast(CEad, 50)
                    End If
                End If
            End If

            ' The discount is sent as "p-" plus the percentage with two integer and two decimal
            ' digits and commas removed; for example, 5 with a comma decimal separator becomes
            ' p-0500. A failed send cancels the document.
            If prdes > 0 Then

                Dim CadPrDes As String = Format(CDbl(prdes), "00.00")

                statuserr = SendCmdToLast("p-" & Replace(CadPrDes, ",", ""), 50)
                Thread.Sleep(50)
                If Not statuserr Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Footer lines have their own numbering in PosicionFinal, starting again at 01
            ' regardless of how many header positions were used.
            If Len(nota1) > 2 Then
                PosicionFinal = PosicionFinal + 1
                statuserr = SendCmdToLast("i" & Format(PosicionFinal, "00") & Microsoft.VisualBasic.Left(nota1, LongMaximaAuxi), 50)
            End If

            ' FisMsgDynamic is printed on up to two 56-character lines: characters 57 onward go to
            ' the second line, and anything beyond 112 is dropped.
            If FisMsgDynamic.Length > 2 Then
                PosicionFinal = PosicionFinal + 1
                statuserr = SendCmdToLast("i" & Format(PosicionFinal, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, LongMaximaAuxi), 50)
                If FisMsgDynamic.Length > LongMaximaAuxi Then
                    PosicionFinal = PosicionFinal + 1
                    statuserr = SendCmdToLast("i" & Format(PosicionFinal, "00") & Mid(FisMsgDynamic.ToString, LongMaximaAuxi + 1, LongMaximaAuxi), 50)
                End If
            End If

            ' With Fis8 set, a footer line built by ModMain.ColetillaTasaCambioFiscal from the
            ' document total is added.
            If Fis8 = True Then
                PosicionFinal = PosicionFinal + 1
                statuserr = SendCmdToLast("i" & Format(PosicionFinal, "00") & Microsoft.VisualBasic.Left(ModMain.ColetillaTasaCambioFiscal(MontoTotalPropio, 0), LongMaximaAuxi), 50)
            End If

            ' Credit sales close with the fixed "109" command, while cash sales pass the payment
            ' details to BIO_MediosdePagos; neither result is checked here.
            If Cond_pago = True Then
                statuserr = SendCmdToLast("109", 50)
                Thread.Sleep(50)
            Else
                statuserr = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Thread.Sleep(50)
            End If


            ' Success depends on PFNerror alone, not on statuserr. When the flag is set, the
            ' document is cancelled only if a fresh status read returns True.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical + vbOKOnly, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Sends a credit note with the same structure and grid columns as BIO_350_Legal, except that
    ''' the extra texts in columns 12 to 14 are not printed. The header carries the affected invoice
    ''' and the printer serial in place of the message, seller, ID and payment-condition lines.
    ''' </summary>
    Friend Function BIO_350_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, ByVal MontosPagados() As Double, MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim DataI As DataGridView
        DataI = Obji
        Dim TotalRowi, Precioi As Double
        Dim TaxeGravadoc As Char
        Dim PartArtc As Integer
        Dim statuserr As Boolean
        Dim Posicion As Short
        Dim PosicionFinal As Short
        ' Here the two limits are named the other way round from the sale: LongMaximaAuxi is the
        ' 37-character item limit and LongMaximaAuxi2 is the 56-character header limit.
        Dim LongMaximaAuxi As Integer = 37
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        BIO_Checkflagf21()
        Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            BIO_350_LegNotaCr = False
            Exit Function
        End If

        Try


            Dim LongMaximaAuxi2 As Integer = 56
            If clinti <> Nothing And cii <> Nothing Then
                Posicion = Posicion + 1
                statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(ModMain.IDpais.ToString + " " + cii, 30), 50)
                If Not statuserr Then
                    BIO_CancelTR()
                    Return False
                End If
                Posicion = Posicion + 1
                statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), LongMaximaAuxi2 - 9), LongMaximaAuxi2), 50)
                If Not statuserr Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > LongMaximaAuxi2 - 9 Then
                    Posicion = Posicion + 1
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Mid(UCase(clinti), LongMaximaAuxi2 - 9 + 1, LongMaximaAuxi2), 50)
                End If
                If diri <> Nothing Then
                    Posicion = Posicion + 1
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left(diri, LongMaximaAuxi2), 50)
                    If diri.Length > LongMaximaAuxi2 Then
                        Posicion = Posicion + 1
                        statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Mid(diri, LongMaximaAuxi2 + 1, LongMaximaAuxi2), 50)
                    End If
                End If
                If tili <> Nothing Then
                    Posicion = Posicion + 1
                    statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, LongMaximaAuxi2), 50)
                End If

            End If
            Posicion = Posicion + 1
            ' nota1 and nota2 are printed here as the affected invoice and its date, together on
            ' one line cut to 56 characters, followed by a line with serialprt1.
            statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("Factura Afec: " & nota1 & " - Fecha " & nota2, LongMaximaAuxi2), 50)

            Posicion = Posicion + 1
            statuserr = SendCmdToLast("i" & Format(Posicion, "00") & Microsoft.VisualBasic.Left("Impresora: " & serialprt1, LongMaximaAuxi2), 50)

            Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            For PartArtc = 0 To DataI.Rows.Count - 1
                ' Credit note items use the digit tax codes 0 to 3 in place of the sale's symbols,
                ' with the same grouping: the fourth to sixth names share 3, and unknown names get
                ' 0.
                If DataI(5, PartArtc).Value = DevTaxNameSTR(0) Then
                    TaxeGravadoc = "0"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(1) Then
                    TaxeGravadoc = "1"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(2) Then
                    TaxeGravadoc = "2"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(3) Then
                    TaxeGravadoc = "3"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(4) Then
                    TaxeGravadoc = "3"
                ElseIf DataI(5, PartArtc).Value = DevTaxNameSTR(5) Then
                    TaxeGravadoc = "3"
                Else
                    TaxeGravadoc = "0"
                End If
                Precioi = DataI(3, PartArtc).Value
                TotalRowi = CDbl(Precioi * CDbl(DataI(0, PartArtc).Value))

                Dim EsinPLU As String = DataI(2, PartArtc).Value
                If Fis1 = True Then
                    EsinPLU = DataI(1, PartArtc).Value.ToString & "-" & DataI(2, PartArtc).Value
                End If
                If CDbl(DataI(0, PartArtc).Value) <= 0 Then
                    statuserr = SendCmdToLast("@" & Microsoft.VisualBasic.Left(EsinPLU, LongMaximaAuxi), 50)
                Else
                    Dim Cadena1 As String = Replace(Replace(Format(CDbl(Precioi), IdBsFormat), ",", ""), ".", "")
                    Dim Cadena2 As String = Replace(Replace(Format(CDbl(DataI(0, PartArtc).Value), "00000.000"), ",", ""), ".", "")
                    ' Every credit note item command starts with "d" before the tax digit, while
                    ' the price and quantity digits are built as for a sale.
                    Dim Simulacion = "d" & TaxeGravadoc & Cadena1 & Cadena2 & Microsoft.VisualBasic.Left(ReemP(EsinPLU), LongMaximaAuxi)
                    Dim cii2 As Integer = 0
                    ' As in the sale, the item is retried up to 15 times, 50 ms apart; on failure
                    ' the row total goes to TotalWorkBs before the note is cancelled.
                    Do
                        statuserr = SendCmdToLast(Simulacion, 50)
                        Thread.Sleep(50)
                        cii2 = cii2 + 1
                    Loop Until statuserr = True Or cii2 = 15
                    If cii2 = 15 And statuserr = False Then
                        TotalWorkBs = TotalRowi
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If Fis3 = True And EsinPLU.Length > LongMaximaAuxi Then
                    statuserr = SendCmdToLast("@" & Mid(EsinPLU, LongMaximaAuxi + 1, LongMaximaAuxi), 50)
                End If
            Next
            If Tot_Recargo > 0 Then
                Dim CadPrRec As String = Format(CDbl(prRec), "00.00")
                Dim CadenaPonderar As String = Format(Tot_Recargo, IdBsFormat)
                Dim Simulacion2 = Format(1, "00000.000")
                ' The surcharge is sent as a credit note item with the "d0" prefix, which uses the
                ' first tax code, and a quantity of 1.
                statuserr = SendCmdToLast("d0" & Replace(Replace(CadenaPonderar, ",", ""), ".", "") & Replace(Replace(Simulacion2, ",", ""), ".", "") & "SERVICIO (" & CadPrRec & " %)", 50)
                Thread.Sleep(50)
            End If
            statuserr = SendCmdToLast("3", 50)
            Thread.Sleep(50)



            If Not statuserr Then
                BIO_CancelTR()
                BIO_350_LegNotaCr = False
                Exit Function
            End If
            If ModMain.Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CEad As String = BIO_CodigoBarra(PedNum, "y")
                    If CEad <> "" Then
                        statuserr = SendCmdToLast(CEad, 50)
                    End If
                End If
            End If

            If prdes > 0 Then

                Dim CadPrDes As String = Format(CDbl(prdes), "00.00")

                statuserr = SendCmdToLast("p-" & Replace(CadPrDes, ",", ""), 50)
                Thread.Sleep(50)
                If Not statuserr Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' The footer carries mensajeNuevo, which the sale prints in its header, as its only
            ' numbered line; nota1, FisMsgDynamic and the exchange-rate line are not printed on a
            ' credit note.
            If mensajeNuevo.Length > 2 Then
                PosicionFinal = PosicionFinal + 1
                statuserr = SendCmdToLast("i" & Format(PosicionFinal, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, LongMaximaAuxi2), 50)
            End If


            If Cond_pago = True Then
                statuserr = SendCmdToLast("109", 50)
                Thread.Sleep(50)
            Else
                statuserr = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Thread.Sleep(50)
            End If


            ' As for a sale, only PFNerror decides whether the port is closed with True or the
            ' note is cancelled after a status read.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical + vbOKOnly, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

End Class
