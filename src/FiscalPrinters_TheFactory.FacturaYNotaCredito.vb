' Prints a fiscal invoice (BIO_Legal) and a fiscal credit note (BIO_LegNotaCr) by sending text
' commands one at a time through SendCmdToLast, with item data read from the rows of a
' DataGridView. Both functions run the same sequence. They open the port and check its status,
' send numbered header lines ("i" plus a two-digit counter), send one "G" command per row, then a
' service-charge line and the "3" command. After that come an optional barcode, a final percentage
' discount, footer lines, payment and the port close. They share class state: the PFNerror flag,
' the Fis1/Fis3/Fis5/Fis8 switches, SIcodigobarra, VlFlag50 and OperadorDiariodeTurno. Every
' failure path they take calls BIO_CancelTR and returns 0, which the Boolean return turns into
' False.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing

Partial Public Class FiscalPrinters_TheFactory


#Region "The Factory"

    ''' <summary>
    ''' Returns True only when PFNerror is still False after the payment step. Obji must hold a
    ''' DataGridView, because it is converted to one before the Try block, so a wrong type raises an
    ''' error that the handler below does not catch.
    ''' </summary>
    Friend Function BIO_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                 ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                 ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                 ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago1 As Double, _
                                 ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, _
                                 ByVal NmontoIGTF As Double) _
                                 As Boolean

        Dim k As Integer
        Dim isii, idi, icMsg As Short
        Dim DgFc As DataGridView = Obji
        Dim Fvgii As Double
        Dim i, o2, X As Double
        Dim XqTax As Char
        Dim rpttrans As Boolean
        Dim iPosCod, iPosx, iPosXX As Integer
        Dim iFech As String
        ' Longest item description sent in one command; longer text is split only when Fis3 is on.
        Const TamMax As Integer = 127
        Dim FechOperAP As String
        Dim FormMsg As String
        Dim copiesOfTickectDetalle As Short
        Dim LengMsgAP As Integer
        ' The "F+" marker goes right after "G" in every item and service-charge command; the
        ' credit note uses "C+" in the same position.
        FormMsg = "F+"


        BIO_Iniciopts()
        ' A status read that returns True counts as an error: the port is reinitialised once after
        ' 100 ms and the outcome of the second read decides PFNerror. When the first read returns
        ' False, PFNerror is not assigned here and keeps its current value.
        If BIO_GetReadStatus() Then
            PFNerror = True
            Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        End If

        If PFNerror = True Then
            BIO_CancelTR()
            Return 0
        End If

        BIO_Checkflagf21()
        Threading.Thread.Sleep(20)

        Try

            Dim maxLengthCB As Integer
            maxLengthCB = 40

            ' The customer block runs only when both the name and the ID are non-empty. VB treats
            ' "" and Nothing as equal here, so with no customer the address and phone lines are
            ' skipped as well.
            If clinti <> vbNullString And cii <> vbNullString Then

                ' The ID is cut to 30 characters and the name to 40. A failure on either of these
                ' two commands cancels the document at once.
                rpttrans = SendCmdToLast("iR*" & Left(cii, 30), 50)
                If rpttrans = False Then
                    BIO_CancelTR()
                    Return 0
                End If

                rpttrans = SendCmdToLast("iS*" & Left(clinti, maxLengthCB), 50)
                If rpttrans = False Then
                    BIO_CancelTR()
                    Return 0
                End If


                ' Names longer than 40 characters continue in upper case from the 41st character,
                ' on fixed line "i00", outside the isii numbering.
                If clinti.Length > maxLengthCB Then
                    rpttrans = SendCmdToLast("i00" & Mid(UCase(clinti), maxLengthCB + 1, maxLengthCB), 50)
                End If


                ' isii starts at 0, so the first numbered header line is "i01". A 55-character
                ' address goes out as i01 (characters 1-40) and i02 (characters 41-55); any text
                ' past 80 characters is dropped.
                If diri <> vbNullString Then
                    isii += 1
                    rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(diri, maxLengthCB), 50)
                    If diri.Length > maxLengthCB Then
                        isii += 1
                        rpttrans = SendCmdToLast("i" & Format(isii, "00") & Mid(diri, maxLengthCB + 1, maxLengthCB), 50)
                    End If
                End If

                ' Phone and operator share one line cut to 40 characters, so a long phone number
                ' can push the operator name off the line.
                Dim InfoTlf As String = ""

                If tili <> vbNullString Then InfoTlf = InfoTlf & "Tlf: " & tili & " "

                If OperadorDiariodeTurno <> "" Then InfoTlf = InfoTlf & "Operador: " & OperadorDiariodeTurno

                If InfoTlf <> "" Then
                    isii += 1
                    rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(InfoTlf, maxLengthCB), 50)
                End If

            End If

            Dim tmpMsg As String
            tmpMsg = ""
            tmpMsg = Left(mensajeNuevo, maxLengthCB)

            ' The counter is bumped whether or not the customer block ran. Without a customer, the
            ' message becomes i01 and is sent even when it is empty.
            isii += 1
            rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(tmpMsg, maxLengthCB), 50)

            tmpMsg = ""
            ' This line number is used up even when the seller name has 2 characters or fewer, in
            ' which case an empty line is sent. A Nothing seller makes .Length throw, which lands
            ' in the Catch block.
            isii += 1
            If vendedor.Length > 2 Then
                tmpMsg = tmpMsg & Left("Vend: " & vendedor, maxLengthCB)
            End If

            rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(tmpMsg, maxLengthCB), 50)

            tmpMsg = Left("ID UNICO: " & PedNum, maxLengthCB)
            isii += 1
            rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(tmpMsg, maxLengthCB), 50)


            tmpMsg = ""

            If Transporte <> "" Then tmpMsg = tmpMsg & Left("Huesped: " & Transporte & " " & CajasBul, maxLengthCB)

            ' The guest line is added only when Transporte is non-empty, since the "Huesped: "
            ' prefix alone already makes tmpMsg longer than 1.
            If tmpMsg.Length > 1 Then
                isii += 1
                rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(tmpMsg, maxLengthCB), 50)
            End If

            ' A last header line is added only while the counter is below 9. The same number is
            ' first sent with tmpMsg and then again with the payment condition. Example without
            ' customer or guest: message i01, seller i02, ID i03, condition i04.
            If isii < 9 Then
                isii += 1
                rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(tmpMsg, maxLengthCB), 50)
                If Cond_pago Then
                    rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, maxLengthCB), 50)
                Else
                    rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left("VENTA DE CONTADO", maxLengthCB), 50)
                End If
            End If


            Thread.Sleep(50)

            ' PFNerror was False at the start check, so it is True here only if a routine called
            ' since then raised it. In that case the document is cancelled before any item is
            ' sent.
            If PFNerror = True Then
                BIO_CancelTR()
                Return 0
            End If


            ' Columns read per row: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name,
            ' 12-14 extra text.
            For iPosCod = 0 To DgFc.Rows.Count - 1


                ' Tax names at DevTaxNameSTR indexes 0-3 map to codes "0"-"3" and index 5 maps to
                ' "4". Index 4 is never compared, and any name that matches none of them falls
                ' back to "0".
                If DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(0) Then
                    XqTax = "0"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(1) Then
                    XqTax = "1"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(2) Then
                    XqTax = "2"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(3) Then
                    XqTax = "3"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(5) Then
                    XqTax = "4"
                Else
                    XqTax = "0"
                End If

                Dim IIV As Double
                If IsNumeric(DgFc.Item(16, iPosCod).Value) Then
                    IIV = DgFc.Item(16, iPosCod).Value
                End If

                X = DgFc.Item(3, iPosCod).Value
                o2 = X
                i = X * CDbl(DgFc.Item(0, iPosCod).Value)

                Dim rv18DG As String
                rv18DG = DgFc.Item(2, iPosCod).Value
                ' With Fis1 on, the item code is put between pipes in front of the description,
                ' for example "|A10|Cafe".
                If Fis1 Then
                    rv18DG = "|" & DgFc.Item(1, iPosCod).Value.ToString & "|" & DgFc.Item(2, iPosCod).Value
                End If
                Dim EvCms As String
                EvCms = ""
                ' A row with quantity zero or less is printed as an "@" text line instead of a
                ' sale. Otherwise, price 12.5, quantity 2 and tax code 1 give "GF+112.50||2.000||"
                ' followed by the description. Format uses the current culture's decimal
                ' separator.
                If CDbl(DgFc.Item(0, iPosCod).Value) <= 0 Then
                    EvCms = "@" & Left(ReemP(rv18DG), TamMax)
                Else
                    Dim V1 As String
                    Dim V2 As String
                    V1 = Format(o2, "0.00")
                    V2 = Format(CDbl(DgFc.Item(0, iPosCod).Value), "0.000")
                    EvCms = "G" & FormMsg & CStr(XqTax) & V1 & "||" & V2 & "||" & Left(ReemP(rv18DG), TamMax)
                End If

                ' The inner loop does not resend; it only waits 40 ms once on success, or 40 times
                ' (about 1.6 s) on failure. A first failure reads the status, resets the wait
                ' counter and jumps to the label, which loops back and resends. A second failure
                ' cancels the document and returns.
                iPosx = 0
                Dim CountevCms As Byte = 0
                Do
                    If EvCms <> "" Then
                        CountevCms += 1
                        rpttrans = SendCmdToLast(EvCms, 50)
                        Do
                            Thread.Sleep(40)
                            iPosx += 1
                        Loop Until rpttrans = True Or iPosx = 40
                        If iPosx >= 40 And rpttrans = False Then
                            BIO_GetReadStatus()
                            If CountevCms = 1 Then
                                iPosx = 0
                                GoTo regresa
                            End If
                            BIO_CancelTR()
                            Return 0
                        End If
                    End If
                    Exit Do
regresa:
                Loop

                ' With Fis3 on, characters 128-254 of the description (including any code prefix)
                ' follow as an "@" line; anything past that is dropped.
                If Fis3 And rv18DG.Length > TamMax Then
                    rpttrans = SendCmdToLast("@" & Mid(rv18DG, TamMax + 1, TamMax), 50)
                End If

                ' A "|" is appended before splitting so that index 1 always exists. "X|Lote 5"
                ' prints "@*** Lote 5", while a value with no pipe prints "@*** " with nothing
                ' after it.
                If DgFc.Item(12, iPosCod).Value <> "" Then
                    Dim llpp As String() = Split((DgFc.Item(12, iPosCod).Value & "|"), "|")
                    rpttrans = SendCmdToLast("@*** " & Left(llpp(1), TamMax), 50)
                End If

                If DgFc.Item(13, iPosCod).Value <> "" Then
                    Dim llpp As String() = Split((DgFc.Item(13, iPosCod).Value & "|"), "|")
                    rpttrans = SendCmdToLast("@*** " & Left(llpp(1), TamMax), 50)
                End If

                If DgFc.Item(14, iPosCod).Value <> "" Then
                    Dim llpp As String() = Split((DgFc.Item(14, iPosCod).Value & "|"), "|")
                    rpttrans = SendCmdToLast("@*** " & Left(llpp(1), TamMax), 50)
                End If
            Next

            ' A positive service charge is sent as an extra item with tax code 0 and quantity 1.
            ' prRec 10 and Tot_Recargo 25 give "GF+025.00||1||" plus the ReemP text of "SERVICIO
            ' (10.00 %)".
            If Tot_Recargo > 0 Then
                Dim pr11 As String
                Dim pr22 As String
                Dim pr33 As String
                Dim pr44 As String
                pr11 = Format(prRec, "0.00")
                pr22 = Format(Tot_Recargo, "0.00")
                pr33 = "1"
                pr44 = "G" & FormMsg & "0" & pr22 & "||" & pr33 & "||" & Left(ReemP("SERVICIO" & " (" & pr11 & " %)"), TamMax)
                rpttrans = SendCmdToLast(pr44, 50)
                Thread.Sleep(90)
            End If

            ' "3" is sent after all items and before the barcode, the discount and the payment. It
            ' is one of the few commands whose failure here stops the document.
            rpttrans = SendCmdToLast("3", 50)
            Thread.Sleep(50)
            If rpttrans = False Then
                BIO_CancelTR()
                Return 0
            End If

            ' A barcode is printed only when Fis5 and SIcodigobarra are both on and
            ' BIO_CodigoBarra returns a non-empty command built from PedNum.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim codBarras As String
                    codBarras = BIO_CodigoBarra(PedNum, "y")
                    If codBarras <> "" Then
                        rpttrans = SendCmdToLast(codBarras, 50)
                    End If
                End If
            End If

            '##################   DESCUENTO FINAL  #############
            If prdes > 0 Then
                Dim prdesStr As String
                prdesStr = Format(CDbl(prdes), "0.00")
                rpttrans = SendCmdToLast("GP-*" & prdesStr, 50)
                Thread.Sleep(50)
                If rpttrans = False Then
                    BIO_CancelTR()
                    Return 0
                End If
            End If

            '##################   RECARGO FINAL  #############
            If prRec > 0 And Tot_Recargo <= 0 Then
                Dim prRecStr As String
                prRecStr = Format(CDbl(prRec), "0.00")
                rpttrans = SendCmdToLast("GP+*" & prRecStr, 50)
                Thread.Sleep(50)
                If rpttrans = False Then
                    BIO_CancelTR()
                    Return 0
                End If
            End If

            ' Footer lines use their own counter, icMsg, which starts at 0. Numbering therefore
            ' restarts at i01 no matter how many header lines were sent.
            If Len(nota1) > 2 Then
                icMsg += 1
                rpttrans = SendCmdToLast("i" & Format(icMsg, "00") & Left(nota1, maxLengthCB), 50)
            End If
            ' FisMsgDynamic is split into at most two 40-character lines; any text past 80
            ' characters is not printed.
            If FisMsgDynamic.Length > 2 Then
                icMsg += 1
                rpttrans = SendCmdToLast("i" & Format(icMsg, "00") & Left(FisMsgDynamic.ToString, maxLengthCB), 50)
                If FisMsgDynamic.Length > maxLengthCB Then
                    icMsg += 1
                    rpttrans = SendCmdToLast("i" & Format(icMsg, "00") & Mid(FisMsgDynamic.ToString, maxLengthCB + 1, maxLengthCB), 50)
                End If
            End If

            If Fis8 Then
                icMsg += 1
                rpttrans = SendCmdToLast("i" & Format(icMsg, "00") & Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), maxLengthCB), 50)
            End If

            ' A credit sale without IGTF sends "109" directly. A credit sale with IGTF, and every
            ' cash sale, goes through BIO_MediosdePagos. The results of these calls do not decide
            ' the return value; only PFNerror does.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    rpttrans = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    rpttrans = SendCmdToLast("109", 50)
                    Thread.Sleep(50)
                End If
            Else
                rpttrans = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50)
            End If

            If VlFlag50 = 1 Then
                rpttrans = SendCmdToLast("199", 50)
            End If

            ' The port is closed only on success. On failure, BIO_CancelTR runs only when a fresh
            ' status read reports an error.
            If PFNerror = False Then
                BIO_Closeport()
                Return 1
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If

                Return 0
            End If

        Catch ex As Exception
            ' Every exception raised inside the Try shows this message, cancels the document, sets
            ' PFNerror to True and returns False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Follows the same sequence as BIO_Legal, with these differences: the "C+" marker, and header
    ''' lines that always go out with "No Aplica" in place of missing values. It also sends the
    ''' original document's number, serial and date from nota1, serialprt1 and nota2. It has no
    ''' seller, guest or payment-condition lines, skips rows with quantity zero or less, applies no
    ''' final surcharge, and uses mensajeNuevo as its only footer line.
    ''' </summary>
    Friend Function BIO_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                 ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                 ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                 ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago1 As Double, _
                                 ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, _
                                 ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean


        Dim k As Integer
        Dim isii, idi, icMsg As Short
        Dim DgFc As DataGridView = Obji
        Dim Fvgii As Double
        Dim i, o2, X As Double
        Dim XqTax As Char
        Dim rpttrans As Boolean
        Dim iPosCod, iPosx, iPosXX As Integer
        Dim iFech As String
        Const TamMax As Integer = 127
        Dim FechOperAP As String
        Dim FormMsg As String
        Dim copiesOfTickectDetalle As Short
        Dim LengMsgAP As Integer
        FormMsg = "C+"

        BIO_Iniciopts()
        ' Unlike the invoice, a status error here is not retried by reinitialising the port; the
        ' document is cancelled right away.
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)

        If PFNerror = True Then
            BIO_CancelTR()
            Return 0
        End If

        Try

            Dim maxLengthCB As Integer
            maxLengthCB = 40
            ' Empty or Nothing name and ID are replaced by "No Aplica", so the customer commands
            ' are always sent. The name goes out before the ID here.
            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If


            rpttrans = SendCmdToLast("iS*" & Left(clinti, maxLengthCB), 50)
            If rpttrans = False Then
                BIO_CancelTR()
                Return 0
            End If

            rpttrans = SendCmdToLast("iR*" & Left(cii, 30), 50)

            If rpttrans = False Then
                BIO_CancelTR()
                Return 0
            End If
            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If

            ' A failure on any of these three reference commands only raises PFNerror. The
            ' document is cancelled by the check that follows the header lines.
            rpttrans = SendCmdToLast("iF*" & Left(nota1, 15), 50)  'NRO DEL DOCUMENTO ORIGINAL
            If Not rpttrans Then
                PFNerror = True
            End If

            rpttrans = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If Not rpttrans Then
                PFNerror = True
            End If

            ' The date value is cut to its first 6 and last 2 characters. A 10-character value
            ' gives 8 characters, while a short one overlaps: "ABCD" becomes "ABCDCD".
            rpttrans = SendCmdToLast("iD*" & Left(nota2, 6) & Right(nota2, 2), 50)
            If Not rpttrans Then
                PFNerror = True
            End If

            Dim tmpMsg As String
            ' isii is still 0 here, so this ID line is always i01 and the address and phone lines
            ' are numbered after it.
            tmpMsg = Left("ID UNICO: " & PedNum, maxLengthCB)
            isii += 1
            rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(tmpMsg, maxLengthCB), 50) '' Nro DE Pedido USADO  PARA CODBARRA

            If diri <> vbNullString Then
                isii += 1
                rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(diri, maxLengthCB), 50)
                If diri.Length > maxLengthCB Then
                    isii += 1
                    rpttrans = SendCmdToLast("i" & Format(isii, "00") & Mid(diri, maxLengthCB + 1, maxLengthCB), 50)
                End If
            End If
            Dim InfoTlf As String = ""
            If tili <> vbNullString Then InfoTlf = InfoTlf & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then InfoTlf = InfoTlf & "Operador: " & OperadorDiariodeTurno
            If InfoTlf <> "" Then
                isii += 1
                rpttrans = SendCmdToLast("i" & Format(isii, "00") & Left(InfoTlf, maxLengthCB), 50)
            End If

            Thread.Sleep(50)
            ' This check catches failures of the iF, iI and iD commands as well as any error
            ' raised by called routines.
            If PFNerror = True Then
                BIO_CancelTR()
                Return 0
            End If


            For iPosCod = 0 To DgFc.Rows.Count - 1


                If DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(0) Then
                    XqTax = "0"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(1) Then
                    XqTax = "1"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(2) Then
                    XqTax = "2"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(3) Then
                    XqTax = "3"
                ElseIf DgFc.Item(5, iPosCod).Value = DevTaxNameSTR(5) Then
                    XqTax = "4"
                Else
                    XqTax = "0"
                End If

                Dim IIV As Double
                If IsNumeric(DgFc.Item(16, iPosCod).Value) Then
                    IIV = DgFc.Item(16, iPosCod).Value
                End If

                X = DgFc.Item(3, iPosCod).Value
                o2 = X
                i = X * CDbl(DgFc.Item(0, iPosCod).Value)

                Dim rv18DG As String
                rv18DG = DgFc.Item(2, iPosCod).Value
                If Fis1 Then
                    rv18DG = "|" & DgFc.Item(1, iPosCod).Value.ToString & "|" & DgFc.Item(2, iPosCod).Value
                End If
                Dim EvCms As String
                EvCms = ""
                ' For a row with quantity zero or less, EvCms stays empty, so nothing is sent for
                ' the sale itself. The Fis3 continuation line and the extra text from columns
                ' 12-14 are still printed for that row.
                If CDbl(DgFc.Item(0, iPosCod).Value) <= 0 Then
                Else
                    Dim V1 As String
                    Dim V2 As String
                    V1 = Format(o2, "0.00")
                    V2 = Format(CDbl(DgFc.Item(0, iPosCod).Value), "0.000")
                    EvCms = "G" & FormMsg & CStr(XqTax) & V1 & "||" & V2 & "||" & Left(ReemP(rv18DG), TamMax)
                End If

                iPosx = 0
                Dim CountevCms As Byte = 0
                Do
                    If EvCms <> "" Then
                        CountevCms += 1
                        rpttrans = SendCmdToLast(EvCms, 50)
                        Do
                            Thread.Sleep(40)
                            iPosx += 1
                        Loop Until rpttrans = True Or iPosx = 40
                        If iPosx >= 40 And rpttrans = False Then
                            BIO_GetReadStatus()
                            If CountevCms = 1 Then
                                iPosx = 0
                                GoTo regresa
                            End If
                            BIO_CancelTR()
                            Return 0
                        End If
                    End If
                    Exit Do
regresa:
                Loop

                If Fis3 And rv18DG.Length > TamMax Then
                    rpttrans = SendCmdToLast("@" & Mid(rv18DG, TamMax + 1, TamMax), 50)
                End If

                If DgFc.Item(12, iPosCod).Value <> "" Then
                    Dim llpp As String() = Split((DgFc.Item(12, iPosCod).Value & "|"), "|")
                    rpttrans = SendCmdToLast("@*** " & Left(llpp(1), TamMax), 50)
                End If

                If DgFc.Item(13, iPosCod).Value <> "" Then
                    Dim llpp As String() = Split((DgFc.Item(13, iPosCod).Value & "|"), "|")
                    rpttrans = SendCmdToLast("@*** " & Left(llpp(1), TamMax), 50)
                End If

                If DgFc.Item(14, iPosCod).Value <> "" Then
                    Dim llpp As String() = Split((DgFc.Item(14, iPosCod).Value & "|"), "|")
                    rpttrans = SendCmdToLast("@*** " & Left(llpp(1), TamMax), 50)
                End If
            Next

            ' The service charge is added as a "C+" item, built the same way as the invoice's
            ' service-charge line.
            If Tot_Recargo > 0 Then
                Dim pr11 As String
                Dim pr22 As String
                Dim pr33 As String
                Dim pr44 As String
                pr11 = Format(prRec, "0.00")
                pr22 = Format(Tot_Recargo, "0.00")
                pr33 = "1"
                pr44 = "G" & FormMsg & "0" & pr22 & "||" & pr33 & "||" & Left(ReemP("SERVICIO" & " (" & pr11 & " %)"), TamMax)
                rpttrans = SendCmdToLast(pr44, 50)
                Thread.Sleep(90)
            End If

            rpttrans = SendCmdToLast("3", 50)
            Thread.Sleep(50)
            If rpttrans = False Then
                BIO_CancelTR()
                Return 0
            End If

            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim codBarras As String
                    codBarras = BIO_CodigoBarra(PedNum, "y")
                    If codBarras <> "" Then
                        rpttrans = SendCmdToLast(codBarras, 50)
                    End If
                End If
            End If

            '##################   DESCUENTO FINAL  #############
            If prdes > 0 Then
                Dim prdesStr As String
                prdesStr = Format(CDbl(prdes), "0.00")
                rpttrans = SendCmdToLast("GP-*" & prdesStr, 50)
                Thread.Sleep(50)
                If rpttrans = False Then
                    BIO_CancelTR()
                    Return 0
                End If
            End If

            ' mensajeNuevo becomes footer line i01 only when it has more than 2 characters. A
            ' Nothing value throws and ends in the Catch block.
            If mensajeNuevo.Length > 2 Then
                icMsg += 1
                rpttrans = SendCmdToLast("i" & Format(icMsg, "00") & Left(mensajeNuevo, maxLengthCB), 50)
            End If


            ' Payment follows the invoice's rules: "109" for a credit sale without IGTF, otherwise
            ' BIO_MediosdePagos.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    rpttrans = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    rpttrans = SendCmdToLast("109", 50)
                    Thread.Sleep(50)
                End If
            Else
                rpttrans = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50)
            End If

            If VlFlag50 = 1 Then
                rpttrans = SendCmdToLast("199", 50)
            End If

            ' As in the invoice, the result depends only on PFNerror. Success closes the port, and
            ' failure cancels only after a status read reports an error.
            If PFNerror = False Then
                BIO_Closeport()
                Return 1
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If

                Return 0
            End If

        Catch ex As Exception
            ' Any exception inside the Try cancels the credit note, raises PFNerror and returns
            ' False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return 0
        End Try

    End Function

#End Region



End Class
