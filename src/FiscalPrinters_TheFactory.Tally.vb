' Prints fiscal sales documents through a command-based printer link: Tas_Legal issues an invoice
' (item prefix "F+"), and Tas_LegNotaCr issues a credit note (prefix "C+") that also carries the
' data of the document it refers to. Both methods follow the same order. They prepare the port,
' send the customer header lines, send one command per row of a DataGridView, and add any
' surcharge item. Then they send "3", an optional barcode, the percentage discount, numbered
' footer lines, and either the credit command "109" or the payment breakdown. They share the
' class-level PFNerror flag with the BIO_ helpers, and any send failure that the code checks ends
' the document through BIO_CancelTR.
Imports System.Web.Script.Serialization
Imports MySql.Data.MySqlClient
Imports System.Web
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only when PFNerror is still False after the payment step; early returns and the
    ''' Catch leave the document cancelled and return False. Most header and footer sends ignore
    ''' Respu1, so a failed line there does not stop the document.
    ''' </summary>
    Friend Function Tas_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        ' Obji must be a DataGridView. Columns read are 0 quantity, 1 code, 2 description, 3 unit
        ' price, 5 tax name, and 12 to 14 extra notes.
        Dim dg1 As DataGridView = CType(Obji, DataGridView)
        Dim MontoEfectivo As Double
        Dim Montorec As Double
        Dim TaxCode As Char
        Dim Respu1 As Boolean
        ' Maximum characters of an item description per printer command.
        Dim nrc As Integer = 118
        Dim Ff As String = "F+"

        ' The start checks run before anything is sent; a read status of True or a PFNerror
        ' already set cancels the pending transaction and returns False.
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim Nch2 As Short = 0
            ' Integer conversion of 39.0 makes Nch 39, the width used for every numbered text
            ' line.
            Dim Nch As Integer = 30 * 1.3
            Dim Nch1 As Short = 0
            ' In VB a string compared with Nothing behaves like a comparison with "", so an empty
            ' name or ID skips the whole customer header.
            If clinti <> Nothing And cii <> Nothing Then
                Respu1 = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
                If Not Respu1 Then
                    BIO_CancelTR()
                    Return False
                End If
                ' The name gets Nch - 13 = 26 characters on the "iS*" line. A name longer than 27
                ' characters continues on line "i00" from character 27, in upper case.
                Respu1 = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, Nch - 13), 50)
                If Not Respu1 Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > Nch - 12 Then Respu1 = SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), Nch - 12, Nch), 50)
                If diri <> Nothing Then
                    Nch2 = Nch2 + 1
                    ' The address uses a counter that starts at "i01". A 60-character address
                    ' prints characters 1 to 39 on i01 and 40 to 60 on i02.
                    Respu1 = SendCmdToLast("i" & Format(Nch2, "00") & Microsoft.VisualBasic.Left(diri, Nch), 50)
                    If diri.Length > Nch Then
                        Nch2 = Nch2 + 1
                        Respu1 = SendCmdToLast("i" & Format(Nch2, "00") & Microsoft.VisualBasic.Mid(diri, Nch + 1, Nch), 50)
                    End If
                End If
                Dim direaddi1 As String = ""
                ' Phone and shift operator are joined on one line and cut to 39 characters; the
                ' line is skipped when both are empty.
                If tili <> Nothing Then direaddi1 = direaddi1 & "Tlf: " & tili & " "
                If OperadorDiariodeTurno <> "" Then direaddi1 = direaddi1 & "Operador: " & OperadorDiariodeTurno
                If direaddi1 <> "" Then
                    Nch2 = Nch2 + 1
                    Respu1 = SendCmdToLast("i" & Format(Nch2, "00") & Microsoft.VisualBasic.Left(direaddi1, Nch), 50)
                End If
            End If
            Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            ' Each grid row becomes one printer command, in grid order.
            For C = 0 To dg1.Rows.Count - 1
                ' The tax name in column 5 maps to codes 0 to 3 through DevTaxNameSTR(0) to (3),
                ' and DevTaxNameSTR(5) maps to "4". Index 4 is never compared, and any unmatched
                ' name falls back to code "0".
                If dg1.Item(5, C).Value = DevTaxNameSTR(0) Then
                    TaxCode = "0"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(1) Then
                    TaxCode = "1"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(2) Then
                    TaxCode = "2"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(3) Then
                    TaxCode = "3"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(5) Then
                    TaxCode = "4"
                Else
                    TaxCode = "0"
                End If
                MontoEfectivo = CDbl(dg1.Item(3, C).Value)
                ' Montorec (price × quantity) is only used to record the failing line's total in
                ' TotalWorkBs before a cancel.
                Montorec = MontoEfectivo * CDbl(dg1.Item(0, C).Value)
                Dim ltx1 As String = CStr(dg1.Item(2, C).Value)
                ' With Fis1 the item code is prefixed in pipes. Code "A1" with description "PAN"
                ' gives "|A1|PAN".
                If Fis1 Then ltx1 = ("|" & dg1.Item(1, C).Value.ToString() & "|") & CStr(dg1.Item(2, C).Value)
                ' Rows with quantity zero or less are printed as "@" text lines, not as sold
                ' items.
                If CDbl(dg1.Item(0, C).Value) <= 0 Then
                    Respu1 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(ltx1, nrc), 50)
                Else
                    Dim PriceItem As String = Format(MontoEfectivo, "0.00")
                    Dim QuantiItem As String = Format(CDbl(dg1.Item(0, C).Value), "0.000")
                    ' Price 12.5, quantity 2 and tax code 1 give "GF+112.50||2.000||PAN". ReemP is
                    ' applied to the description before the 118-character cut, and Format follows
                    ' the current culture's decimal separator.
                    Dim cadeCalc As String = "G" & Ff & TaxCode & PriceItem & "||" & QuantiItem & "||" & Microsoft.VisualBasic.Left(ReemP(ltx1), nrc)
                    Dim Contador As Integer = 0
                    Respu1 = SendCmdToLast(cadeCalc, 50)
                    ' Respu1 is not re-read inside this loop. A successful send exits after one 50
                    ' ms pause, while a failed send waits 15 pauses (about 750 ms), and the next
                    ' check cancels the document.
                    Do
                        Threading.Thread.Sleep(50)
                        Contador = Contador + 1
                    Loop Until Respu1 Or Contador = 15
                    If Contador = 15 And Not Respu1 Then
                        TotalWorkBs = Montorec
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' With Fis3, a description longer than 118 characters prints characters 119 to 236
                ' on a following "@" line.
                If Fis3 And ltx1.Length > nrc Then Respu1 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(ltx1, nrc + 1, nrc), 50)
                If dg1.Item(12, C).Value <> "" Then
                    ' The appended "|" guarantees that element 1 exists. "X|Texto" becomes
                    ' "X|Texto|" and prints "Texto", while a value without a pipe prints an empty
                    ' note.
                    Dim inforiva() As String = Split(CStr(dg1.Item(12, C).Value & "|"), "|")
                    Respu1 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(inforiva(1), nrc), 50)
                End If
                If dg1.Item(13, C).Value <> "" Then
                    Dim inforEsp() As String = Split(CStr(dg1.Item(13, C).Value & "|"), "|")
                    Respu1 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(inforEsp(1), nrc), 50)
                End If
                If dg1.Item(14, C).Value <> "" Then
                    Dim inforMun() As String = Split(CStr(dg1.Item(14, C).Value & "|"), "|")
                    Respu1 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(inforMun(1), nrc), 50)
                End If
            Next
            If Tot_Recargo > 0 Then
                Dim Pprecio_rec As String = Format(prRec, "0.00")
                Dim Totalres As String = Format(Tot_Recargo, "0.00")
                Dim Qr1 As String = "1"
                ' The surcharge is sent as one more item with tax code 0 and quantity 1. prRec 10
                ' and Tot_Recargo 25 give "GF+025.00||1||SERVICIO (10.00 %)".
                Dim ltxrec2 As String = "G" & Ff & "0" & Totalres & "||" & Qr1 & "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & Pprecio_rec & " %)"), nrc)
                Respu1 = SendCmdToLast(ltxrec2, 50)
                Threading.Thread.Sleep(90)
            End If
            ' This is the first command after the items whose failure cancels the document.
            Respu1 = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If Not Respu1 Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 Then
                If SIcodigobarra Then
                    Dim cde1 As String
                    ' The barcode command is built from the order number and sent only when
                    ' BIO_CodigoBarra returns a non-empty string.
                    cde1 = BIO_CodigoBarra(PedNum, "y")
                    If cde1 <> "" Then Respu1 = SendCmdToLast(cde1, 50)
                End If
            End If
            ' The discount is sent as a percentage after "3". prdes 5 gives "GP-*5.00", and a
            ' failure cancels the document.
            If prdes > 0 Then
                Dim Totalres_Des As String = Format(CDbl(prdes), "0.00")
                Respu1 = SendCmdToLast("GP-*" & Totalres_Des, 50)
                Threading.Thread.Sleep(90)
                If Not Respu1 Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            Dim Emit1 As String = "CONTADO"
            ' A credit sale shows its due date, with the whole line cut to 39 characters.
            If Cond_pago Then Emit1 = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, Nch)
            Dim dirs As String = ""
            dirs = "Pedido: " & PedNum & " " & Emit1 & " "
            ' Footer lines use a separate counter that starts again at "i01", so these numbers
            ' repeat the header's; their place after "3" is what separates them.
            Nch1 = Nch1 + 1
            Respu1 = SendCmdToLast("i" & Format(Nch1, "00") & Microsoft.VisualBasic.Left(dirs, Nch), 50)
            ' A Nothing vendedor or mensajeNuevo raises an exception here, which the Catch turns
            ' into a cancelled document.
            If vendedor.Length > 2 Then
                Nch1 = Nch1 + 1
                Respu1 = SendCmdToLast("i" & Format(Nch1, "00") & Microsoft.VisualBasic.Left("Vendedor: " & vendedor, Nch), 50)
            End If
            dirs = ""
            ' Packages take at most 15 characters plus a space, and transport takes Nch - 16 = 23
            ' characters, so the shared line is at most 39 characters.
            If CajasBul <> Nothing Then dirs = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then dirs = dirs & Microsoft.VisualBasic.Left("Transp: " & Transporte, Nch - 16)
            ' The line is sent only when at least one of the two parts was added.
            If dirs.Length > 1 Then
                Nch1 = Nch1 + 1
                Respu1 = SendCmdToLast("i" & Format(Nch1, "00") & Microsoft.VisualBasic.Left(dirs, Nch), 50)
            End If

            If mensajeNuevo.Length > 2 Then
                Nch1 = Nch1 + 1
                Respu1 = SendCmdToLast("i" & Format(Nch1, "00") & Microsoft.VisualBasic.Left(mensajeNuevo.ToUpper(), Nch), 50)
            End If
            ' FisMsgDynamic is a class-level message that can span two footer lines, up to 78
            ' characters.
            If FisMsgDynamic.Length > 2 Then
                Nch1 = Nch1 + 1
                Respu1 = SendCmdToLast("i" & Format(Nch1, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString(), Nch), 50)
                If FisMsgDynamic.Length > Nch Then
                    Nch1 = Nch1 + 1
                    Respu1 = SendCmdToLast("i" & Format(Nch1, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString(), Nch + 1, Nch), 50)
                End If
            End If
            If Fis8 Then
                Nch1 = Nch1 + 1
                ' With Fis8, a line built from MontoTotalPropio by ColetillaTasaCambioFiscal is
                ' added, cut to 39 characters.
                Respu1 = SendCmdToLast("i" & Format(Nch1, "00") & Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), Nch), 50)
            End If
            ' Credit sales close with "109"; cash sales pass the payment amounts and details to
            ' BIO_MediosdePagos. Both wait 200 ms afterwards.
            If Cond_pago Then
                Respu1 = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(200)
            Else
                Respu1 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Threading.Thread.Sleep(200)
            End If

            ' The result depends on the shared PFNerror flag, not on Respu1. The port is closed
            ' only on success, and a failure cancels only when the read status reports True.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' Any exception shows a message box, cancels the transaction and sets PFNerror so that
            ' later callers see the failure.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as Tas_Legal, with these differences: empty customer fields print "No Aplica",
    ''' the header is always sent, there are three reference lines, the address uses one line only,
    ''' and the footer leaves out the dynamic message and the exchange-rate line.
    ''' </summary>
    Friend Function Tas_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim dg1 As DataGridView = CType(Obji, DataGridView)
        Dim MontoEfectivo As Double
        Dim Montorec As Double
        Dim TaxCode As Char
        Dim Respu1 As Boolean
        Dim nrc As Integer = 118
        ' "C+" replaces "F+" in every item and surcharge command, so the rows print as credit-note
        ' lines.
        Dim Ff As String = "C+"

        BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            Dim Nch2 As Short = 0
            Dim Nch As Integer = 30 * 1.3

            ' Comparing with "" also catches Nothing, so the "iR*" and "iS*" lines always have
            ' content.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            Respu1 = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)

            If Not Respu1 Then
                BIO_CancelTR()
                Return False
            End If

            Respu1 = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, Nch - 13), 50)
            If Not Respu1 Then
                BIO_CancelTR()
                Return False
            End If
            If clinti.Length > Nch - 12 Then Respu1 = SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), Nch - 12, Nch), 50)

            ' The reference lines do not cancel the document on their own; each failure sets
            ' PFNerror, which the check after the header turns into a cancel.
            If serialprt1 = "" Then serialprt1 = "N/A"
            Respu1 = SendCmdToLast("iF*" & Left(nota1, 15), 50)
            If Respu1 = False Then PFNerror = True
            ' Only the first 6 and last 2 characters of nota2 are sent, so "1234567890" is sent as
            ' "12345690".
            Respu1 = SendCmdToLast("iD*" & Left(nota2, 6) & Right(nota2, 2), 50)
            If Respu1 = False Then PFNerror = True
            Respu1 = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)
            If Respu1 = False Then PFNerror = True
            ' Unlike the invoice, an address longer than 39 characters is cut with no continuation
            ' line.
            If diri <> Nothing Then
                Nch2 = Nch2 + 1
                Respu1 = SendCmdToLast("i" & Format(Nch2, "00") & Microsoft.VisualBasic.Left(diri, Nch), 50)
            End If
            Dim direaddi1 As String = ""
            If tili <> Nothing Then direaddi1 = direaddi1 & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then direaddi1 = direaddi1 & "Operador: " & OperadorDiariodeTurno
            If direaddi1 <> "" Then
                Nch2 = Nch2 + 1
                Respu1 = SendCmdToLast("i" & Format(Nch2, "00") & Microsoft.VisualBasic.Left(direaddi1, Nch), 50)
            End If

            Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            For C = 0 To dg1.Rows.Count - 1
                If dg1.Item(5, C).Value = DevTaxNameSTR(0) Then
                    TaxCode = "0"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(1) Then
                    TaxCode = "1"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(2) Then
                    TaxCode = "2"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(3) Then
                    TaxCode = "3"
                ElseIf dg1.Item(5, C).Value = DevTaxNameSTR(5) Then
                    TaxCode = "4"
                Else
                    TaxCode = "0"
                End If
                MontoEfectivo = CDbl(dg1.Item(3, C).Value)
                Montorec = MontoEfectivo * CDbl(dg1.Item(0, C).Value)
                Dim ltx1 As String = CStr(dg1.Item(2, C).Value)
                If Fis1 Then ltx1 = ("|" & dg1.Item(1, C).Value.ToString() & "|") & CStr(dg1.Item(2, C).Value)
                If CDbl(dg1.Item(0, C).Value) <= 0 Then
                    Respu1 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(ltx1, nrc), 50)
                Else
                    Dim PriceItem As String = Format(MontoEfectivo, "0.00")
                    Dim QuantiItem As String = Format(CDbl(dg1.Item(0, C).Value), "0.000")
                    Dim cadeCalc As String = "G" & Ff & TaxCode & PriceItem & "||" & QuantiItem & "||" & Microsoft.VisualBasic.Left(ReemP(ltx1), nrc)
                    Dim Contador As Integer = 0
                    Respu1 = SendCmdToLast(cadeCalc, 50)
                    Do
                        Threading.Thread.Sleep(50)
                        Contador = Contador + 1
                    Loop Until Respu1 Or Contador = 15
                    If Contador = 15 And Not Respu1 Then
                        TotalWorkBs = Montorec
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If Fis3 And ltx1.Length > nrc Then Respu1 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(ltx1, nrc + 1, nrc), 50)

                If dg1.Item(12, C).Value <> "" Then
                    Dim inforiva() As String = Split(CStr(dg1.Item(12, C).Value & "|"), "|")
                    Respu1 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(inforiva(1), nrc), 50)
                End If
                If dg1.Item(13, C).Value <> "" Then
                    Dim inforEsp() As String = Split(CStr(dg1.Item(13, C).Value & "|"), "|")
                    Respu1 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(inforEsp(1), nrc), 50)
                End If
                If dg1.Item(14, C).Value <> "" Then
                    Dim inforMun() As String = Split(CStr(dg1.Item(14, C).Value & "|"), "|")
                    Respu1 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(inforMun(1), nrc), 50)
                End If

            Next

            If Tot_Recargo > 0 Then
                Dim Pprecio_rec As String = Format(prRec, "0.00")
                Dim Totalres As String = Format(Tot_Recargo, "0.00")
                Dim Qr1 As String = "1"
                Dim ltxrec2 As String = "G" & Ff & "0" & Totalres & "||" & Qr1 & "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & Pprecio_rec & " %)"), nrc)
                Respu1 = SendCmdToLast(ltxrec2, 50)
                Threading.Thread.Sleep(90)
            End If

            Respu1 = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If Not Respu1 Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 Then
                If SIcodigobarra Then
                    Dim cde1 As String
                    cde1 = BIO_CodigoBarra(PedNum, "y")
                    If cde1 <> "" Then Respu1 = SendCmdToLast(cde1, 50)
                End If
            End If

            If prdes > 0 Then
                Dim Totalres_Des As String = Format(CDbl(prdes), "0.00")
                Respu1 = SendCmdToLast("GP-*" & Totalres_Des, 50)
                Threading.Thread.Sleep(90)
                If Not Respu1 Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            Dim Emit1 As String = "CONTADO"

            If Cond_pago Then Emit1 = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, Nch)
            ' The first footer line starts with "ID UNICO:" and the order number, and the whole
            ' line is cut to 39 characters.
            Dim dirs As String = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum & " " & Emit1 & " ", Nch)
            Dim emdi1 As Short = 0
            emdi1 = emdi1 + 1
            Respu1 = SendCmdToLast("i" & Format(emdi1, "00") & Microsoft.VisualBasic.Left(dirs, Nch), 50)
            If vendedor.Length > 2 Then
                emdi1 = emdi1 + 1
                Respu1 = SendCmdToLast("i" & Format(emdi1, "00") & Microsoft.VisualBasic.Left("Vendedor: " & vendedor, Nch), 50)
            End If
            dirs = ""
            If CajasBul <> Nothing Then dirs = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then dirs = dirs & Microsoft.VisualBasic.Left("Transp: " & Transporte, Nch - 16)
            If dirs.Length > 1 Then
                emdi1 = emdi1 + 1
                Respu1 = SendCmdToLast("i" & Format(emdi1, "00") & Microsoft.VisualBasic.Left(dirs, Nch), 50)
            End If

            If mensajeNuevo.Length > 2 Then
                emdi1 = emdi1 + 1
                Respu1 = SendCmdToLast("i" & Format(emdi1, "00") & Microsoft.VisualBasic.Left(mensajeNuevo.ToUpper(), Nch), 50)
            End If

            If Cond_pago Then
                Respu1 = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(200)
            Else
                Respu1 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Threading.Thread.Sleep(200)
            End If

            ' Returns True only when PFNerror stayed False, so a failed reference line sent
            ' earlier still ends this method with False.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

End Class
