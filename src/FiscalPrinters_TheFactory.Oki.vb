' Prints fiscal documents on an Oki-model printer by streaming text commands through
' SendCmdToLast. Oki_Legal prints a sales invoice and Oki_LegNotaCr prints a credit note. Both
' follow the same order: open the port, send numbered header lines, send one sale command per grid
' row, send an optional surcharge line and the "3" command, then an optional discount, footer
' lines and the payment or credit close. Any failed mandatory command, or a PFNerror flag left
' set, cancels the transaction through BIO_CancelTR and returns False. Only a clean finish closes
' the port with BIO_Closeport and returns True.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Net.Mime.MediaTypeNames
Partial Public Class FiscalPrinters_TheFactory

#Region "Cambios y Variables"


#End Region

#Region "Impresiones"
    ''' <summary>
    ''' Returns True only when the invoice was fully sent and PFNerror is still False. Obji must
    ''' hold the item grid. Tot_Desc, FechaEmite, Transporte, CajasBul and nota1/nota2 are accepted
    ''' but not read here.
    ''' </summary>
    Friend Function Oki_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        ' This cast runs before the Try block, so a non-grid argument throws to the caller instead
        ' of reaching the error message box.
        Dim Dtg As DataGridView = Obji
        Dim PrecFactura, totfact As Double
        Dim TipoIVA As Char
        Dim RetBool, Reterror As Boolean
        ' Maximum number of description characters sent in one item command; longer descriptions
        ' are cut at this point.
        Dim iMAXrEN As Integer = 105
        BIO_Iniciopts()
        ' A True status here marks the printer as not ready. PFNerror is never reset in this
        ' method, so a True left by an earlier call also cancels at the next check.
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        System.Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            ' Usable width of a header or footer text line on this document.
            Dim NCaR As Integer = 40
            Dim FilaI As Integer
            Dim ColumAP, MensDesc1 As String
            Dim LinGen As Short
            Dim LinPie As Short

            ' VB compares strings to Nothing as if they were "", so an empty name or ID also skips
            ' the whole customer block.
            If clinti <> Nothing And cii <> Nothing Then
                LinGen = LinGen + 1
                ' Each "i" command carries a two-digit line number from LinGen, starting at 01,
                ' and the ID line is capped at 30 characters.
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                If RetBool = False Then
                    BIO_CancelTR()
                    Return False
                End If
                LinGen = LinGen + 1
                ' "CLIENTE: " takes 9 of the 40 columns, leaving 31 for the name; a 45-character
                ' name prints 31 characters here and the remaining 14 on the next line.
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left("CLIENTE: " & Left(UCase(clinti), NCaR - 9), NCaR), 50)
                If RetBool = False Then
                    BIO_CancelTR()
                    Return False
                End If
                ' Only one continuation line is sent, so name characters past position 71 (31 +
                ' 40) are dropped.
                If clinti.Length > NCaR - 9 Then
                    LinGen = LinGen + 1
                    RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Mid(UCase(clinti), NCaR - 9 + 1, NCaR), 50)
                End If
                If diri <> Nothing Then
                    Dim Diren As String = diri & " " & tili
                    LinGen = LinGen + 1
                    RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left(Diren, NCaR), 50)
                    ' The address wraps to a second line only on the wide paper setting
                    ' (SItamPapel = 0); otherwise only its first 40 characters print.
                    If Diren.Length > NCaR And SItamPapel = 0 Then
                        LinGen = LinGen + 1
                        RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Mid(Diren, NCaR + 1, NCaR), 50)
                    End If
                End If
            End If
            ColumAP = "CONTADO"
            ' On credit sales the due date is added and the text is cut to 39 characters; it is
            ' printed in the header on wide paper and in the footer on narrow paper.
            If Cond_pago = True Then ColumAP = Left("CREDITO, Vence: " & FechaVence, 39)
            MensDesc1 = ""
            If SItamPapel = 0 Then
                ' The order text is capped at 19 characters plus a space and the seller text at
                ' 18, so their sum of 38 fits the 40-column line.
                MensDesc1 = Left("Pedido: " & PedNum, 19) & " "
                If vendedor.Length > 2 Then MensDesc1 += Left("Vend: " & vendedor, 18)
                LinGen = LinGen + 1
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left(MensDesc1, NCaR), 50)
                LinGen = LinGen + 1
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & ColumAP, 50)
            End If
            System.Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            ' Grid columns used: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name.
            For FilaI = 0 To Dtg.Rows.Count - 1
                ' The tax name is mapped to the prefix character of the item command. Entries 3, 4
                ' and 5 all share "#", and an unknown name falls back to the same blank as entry
                ' 0.
                If Dtg(5, FilaI).Value = DevTaxNameSTR(0) Then
                    TipoIVA = " "
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(1) Then
                    TipoIVA = "!"
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(2) Then
                    TipoIVA = Chr(34)
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(3) Then
                    TipoIVA = Chr(35)
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(4) Then
                    TipoIVA = Chr(35)
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(5) Then
                    TipoIVA = Chr(35)
                Else
                    TipoIVA = " "
                End If

                PrecFactura = Dtg(3, FilaI).Value

                ' Used only on a failed send, when it is stored in TotalWorkBs. For example, price
                ' 10 and quantity 2 give 20.
                totfact = PrecFactura * CDbl(Dtg(0, FilaI).Value)
                Dim PLU1 As String = Dtg(2, FilaI).Value
                ' When Fis1 is set, the code is prepended to the description, for example
                ' "A12-SUGAR".
                If Fis1 = True Then
                    PLU1 = Dtg(1, FilaI).Value.ToString & "-" & Dtg(2, FilaI).Value
                End If
                ' Rows with zero or negative quantity produce no sale command here.
                If CDbl(Dtg(0, FilaI).Value) > 0 Then
                    Dim Fis3 As String = Replace(Replace(Format(PrecFactura, IdBsFormat), ",", ""), ".", "")
                    ' Separators are stripped to get fixed-width digits; quantity 2.5 formats as
                    ' "00002.500" and is sent as "00002500".
                    Dim Fis4 As String = Replace(Replace(Format(CDbl(Dtg(0, FilaI).Value), "00000.000"), ",", ""), ".", "")
                    Dim Fis5 As String = TipoIVA & Fis3 & Fis4 & Left(ReemP(PLU1), iMAXrEN)
                    Dim intento As Integer = 0
                    ' Each item command is retried up to 15 times with a 50 ms pause between
                    ' tries, so roughly 750 ms before the invoice is cancelled.
                    Do
                        Reterror = SendCmdToLast(Fis5, 50)
                        System.Threading.Thread.Sleep(50)
                        intento = intento + 1
                    Loop Until Reterror = True Or intento = 15
                    If intento = 15 And Reterror = False Then
                        TotalWorkBs = totfact
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' This Fis3 is the class-level flag, because the string of the same name exists
                ' only inside the quantity branch above. When the flag is set, description
                ' characters 106 to 210 go out as an "@" line.
                If Fis3 = True Then
                    If PLU1.Length > iMAXrEN Then
                        Reterror = SendCmdToLast("@" & Mid(PLU1, iMAXrEN + 1, iMAXrEN), 50)
                    End If
                End If
            Next
            'SERVICIO
            If Tot_Recargo > 0 Then
                ' The percentage is shown only in the description text; for example, 10 becomes
                ' "SERVICIO (10.00 %)". The line is sent as one unit at the full surcharge amount.
                Dim precreg1 As String = Format(CDbl(prRec), "00.00")
                Dim precreg2 As String = Format(Tot_Recargo, IdBsFormat)
                Dim precreg3 As String = Format(1, "00000.000")
                Reterror = SendCmdToLast(" " & Replace(Replace(precreg2, ",", ""), ".", "") & Replace(Replace(precreg3, ",", ""), ".", "") & "SERVICIO (" & precreg1 & " %)", 50)
                System.Threading.Thread.Sleep(50)
            End If
            ' This command must succeed before the discount and footer steps; a failure cancels
            ' the whole document.
            Reterror = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If Reterror = False Then
                BIO_CancelTR()
                Return False
            End If
            ' The class-level Fis5 flag, not the item string, together with SIcodigobarra enables
            ' a barcode built from the order number; an empty result sends nothing.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim RetCB As String = BIO_CodigoBarra(PedNum, "y")
                    If RetCB <> "" Then
                        Reterror = SendCmdToLast(RetCB, 50)
                    End If
                End If
            End If
            If prdes > 0 Then
                Dim precdes As String = Format(CDbl(prdes), "00.00")
                ' Only commas are removed here, so with a dot decimal separator a 5 percent
                ' discount is sent as "p-05.00".
                Reterror = SendCmdToLast("p-" & Replace(precdes, ",", ""), 50)
                System.Threading.Thread.Sleep(50)
                If Reterror = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' The footer counter LinPie starts again at 01, independent of the header lines
            ' counted in LinGen.
            If SItamPapel = 1 Then
                MensDesc1 = "Ped: " & PedNum & " " & ColumAP & " "
                If vendedor.Length > 2 Then MensDesc1 = MensDesc1 & "Ven: " & vendedor
                LinPie = LinPie + 1
                RetBool = SendCmdToLast("i" & Format(LinPie, "00") & Left(MensDesc1, NCaR), 50)
            End If
            ' Messages of two characters or fewer are treated as empty; the same test applies to
            ' the seller name and FisMsgDynamic.
            If mensajeNuevo.Length > 2 Then
                LinPie = LinPie + 1
                RetBool = SendCmdToLast("i" & Format(LinPie, "00") & Left(mensajeNuevo, NCaR), 50)
            End If

            If FisMsgDynamic.Length > 2 Then
                LinPie = LinPie + 1
                RetBool = SendCmdToLast("i" & Format(LinPie, "00") & Left(FisMsgDynamic.ToString, NCaR), 50)
                ' FisMsgDynamic can use two footer lines, so at most 80 of its characters print.
                If FisMsgDynamic.Length > NCaR Then
                    LinPie = LinPie + 1
                    RetBool = SendCmdToLast("i" & Format(LinPie, "00") & Mid(FisMsgDynamic.ToString, NCaR + 1, NCaR), 50)
                End If
            End If

            'IMPRIMIR LA COLETILLA DE TASA CAMBIO
            'VERIFICAR SI ES BSF
            If Fis8 = True Then
                LinPie = LinPie + 1
                ' The exchange-rate note is computed from MontoTotalPropio and cut to one
                ' 40-column line.
                RetBool = SendCmdToLast("i" & Format(LinPie, "00") & Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), NCaR), 50)
            End If

            ' Credit sales close with the fixed "109" command; cash sales pass the payment amounts
            ' and their details to BIO_MediosdePagos.
            If Cond_pago = True Then
                Reterror = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                Reterror = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                System.Threading.Thread.Sleep(50)
            End If

            ' The result depends on PFNerror, not on the Reterror of the closing step.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Any exception shows a message box, cancels the transaction and leaves PFNerror set
            ' to True.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Follows the same sequence as Oki_Legal, with three differences: each item command is
    ''' prefixed with "d" plus a digit tax code, the header names the affected invoice and the
    ''' printer serial, and there is no dynamic message, barcode or exchange-rate line.
    ''' </summary>
    Friend Function Oki_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim Dtg As DataGridView = Obji
        Dim PrecFactura, totfact As Double
        Dim TipoIVA As Char
        Dim RetBool, Reterror As Boolean
        Dim iMAXrEN As Integer = 105
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        System.Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If
        Try
            ' One column narrower than the invoice, so the name after "CLIENTE: " gets 30
            ' characters per line.
            Dim NCaR As Integer = 39
            Dim FilaI As Integer
            Dim ColumAP, MensDesc1 As String
            Dim LinGen As Short
            Dim LinPie As Short

            If clinti <> Nothing And cii <> Nothing Then
                LinGen = LinGen + 1
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                If RetBool = False Then
                    BIO_CancelTR()
                    Return False
                End If
                LinGen = LinGen + 1
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left("CLIENTE: " & Left(UCase(clinti), NCaR - 9), NCaR), 50)
                If RetBool = False Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > NCaR - 9 Then
                    LinGen = LinGen + 1
                    RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Mid(UCase(clinti), NCaR - 9 + 1, NCaR), 50)
                End If
                If diri <> Nothing Then
                    Dim Diren As String = diri & " " & tili
                    LinGen = LinGen + 1
                    RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left(Diren, NCaR), 50)
                    If Diren.Length > NCaR And SItamPapel = 0 Then
                        LinGen = LinGen + 1
                        RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Mid(Diren, NCaR + 1, NCaR), 50)
                    End If
                End If
            End If
            ColumAP = "CONTADO"
            If Cond_pago = True Then ColumAP = Left("CREDITO, Vence: " & FechaVence, 39)
            MensDesc1 = ""
            If SItamPapel = 0 Then
                MensDesc1 = Left("Pedido: " & PedNum, 19) & " "
                If vendedor.Length > 2 Then MensDesc1 += Left("Vend: " & vendedor, 18)
                LinGen = LinGen + 1
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left(MensDesc1, NCaR), 50)
                LinGen = LinGen + 1
                ' On wide paper, the affected invoice (nota1 and nota2) and the printer serial
                ' each get their own 39-column line.
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left("Fact. Afectada: " & nota1 & " del " & nota2, NCaR), 50)
                LinGen = LinGen + 1
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left("Serial Maquina: " & serialprt1, NCaR), 50)
            Else
                ' On narrow paper, the affected invoice and serial share one line cut to 39
                ' characters.
                MensDesc1 = Left("Fact. Afec: " & nota1 & " del " & nota2 & "Serial #: " & serialprt1, 39)
                LinGen = LinGen + 1
                RetBool = SendCmdToLast("i" & Format(LinGen, "00") & Left(MensDesc1, NCaR), 50)
            End If

            System.Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            For FilaI = 0 To Dtg.Rows.Count - 1
                ' Credit-note tax codes are the digits "0" to "3"; entries 3, 4 and 5 share "3",
                ' and an unknown name gives "0".
                If Dtg(5, FilaI).Value = DevTaxNameSTR(0) Then
                    TipoIVA = "0"
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(1) Then
                    TipoIVA = "1"
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(2) Then
                    TipoIVA = "2"
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(3) Then
                    TipoIVA = "3"
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(4) Then
                    TipoIVA = "3"
                ElseIf Dtg(5, FilaI).Value = DevTaxNameSTR(5) Then
                    TipoIVA = "3"
                Else
                    TipoIVA = "0"
                End If

                PrecFactura = Dtg(3, FilaI).Value

                totfact = PrecFactura * CDbl(Dtg(0, FilaI).Value)
                Dim PLU1 As String = Dtg(2, FilaI).Value
                If Fis1 = True Then
                    PLU1 = Dtg(1, FilaI).Value.ToString & "-" & Dtg(2, FilaI).Value
                End If
                ' Rows with zero or negative quantity are printed as "@" text lines of up to 105
                ' characters instead of being skipped.
                If CDbl(Dtg(0, FilaI).Value) <= 0 Then
                    Reterror = SendCmdToLast("@" & Left(PLU1, iMAXrEN), 50)
                Else
                    Dim Fis3 As String = Replace(Replace(Format(PrecFactura, IdBsFormat), ",", ""), ".", "")
                    Dim Fis4 As String = Replace(Replace(Format(CDbl(Dtg(0, FilaI).Value), "00000.000"), ",", ""), ".", "")
                    ' Unlike the invoice, no continuation line is sent for descriptions longer
                    ' than 105 characters.
                    Dim Fis5 As String = "d" & TipoIVA & Fis3 & Fis4 & Left(ReemP(PLU1), iMAXrEN)
                    Dim intento As Integer = 0
                    Do
                        Reterror = SendCmdToLast(Fis5, 50)
                        System.Threading.Thread.Sleep(50)
                        intento = intento + 1
                    Loop Until Reterror = True Or intento = 15
                    If intento = 15 And Reterror = False Then
                        TotalWorkBs = totfact
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
            Next
            If Tot_Recargo > 0 Then
                Dim precreg1 As String = Format(CDbl(prRec), "00.00")
                Dim precreg2 As String = Format(Tot_Recargo, IdBsFormat)
                Dim precreg3 As String = Format(1, "00000.000")
                ' The surcharge line is always sent with tax code "0".
                Reterror = SendCmdToLast("d0" & Replace(Replace(precreg2, ",", ""), ".", "") & Replace(Replace(precreg3, ",", ""), ".", "") & "SERVICIO (" & precreg1 & " %)", 50)
                System.Threading.Thread.Sleep(50)
            End If
            Reterror = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            If Reterror = False Then
                BIO_CancelTR()
                Return False
            End If
            If prdes > 0 Then
                Dim precdes As String = Format(CDbl(prdes), "00.00")
                Reterror = SendCmdToLast("p-" & Replace(precdes, ",", ""), 50)
                System.Threading.Thread.Sleep(50)
                If Reterror = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If SItamPapel = 1 Then
                MensDesc1 = "Ped: " & PedNum & " " & ColumAP & " "
                If vendedor.Length > 2 Then MensDesc1 = MensDesc1 & "Ven: " & vendedor
                LinPie = LinPie + 1
                RetBool = SendCmdToLast("i" & Format(LinPie, "00") & Left(MensDesc1, NCaR), 50)
            End If
            If mensajeNuevo.Length > 2 Then
                LinPie = LinPie + 1
                RetBool = SendCmdToLast("i" & Format(LinPie, "00") & Left(mensajeNuevo, NCaR), 50)
            End If
            ' The close step is identical to the invoice's; this document has no dynamic message
            ' or exchange-rate footer.
            If Cond_pago = True Then
                Reterror = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                Reterror = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                System.Threading.Thread.Sleep(50)
            End If

            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
#End Region
End Class
