' Prints legal fiscal documents on a printer driven through text commands sent with SendCmdToLast,
' one function for a sale and one for a credit note. Each function runs the same sequence: start
' the session and check printer status, send header text lines, send one item command per grid row
' plus optional serial and overflow lines, add an optional surcharge line and percentage discount,
' send footer lines, then close with either a fixed command or the payment routine. Progress is
' judged by the Boolean each command returns and by the shared flag ModMain.PFNerror, which any
' step may set and which decides the final result. The port is closed only on success; otherwise
' BIO_CancelTR is sent.
Imports System.IO.Ports
Imports System.Threading

Partial Public Class FiscalPrinters_TheFactory
#Region "Star7000 Print Formatos Legales Hotel"

    ''' <summary>
    ''' Prints a sale document from the rows of a DataGridView passed as Obji and returns True only
    ''' when ModMain.PFNerror is still False at the end. Header lines are numbered through the local
    ''' counter c and footer lines through the separate counter i, both starting at 0 so the first
    ''' numbered line of each group is "01".
    ''' </summary>
    Friend Function Star7000_Legal(ByVal det_Pago As String, ByVal Obji As System.Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim Tdes As System.Windows.Forms.DataGridView
        ' Obji must hold a DataGridView: column 0 is quantity, 1 a code, 2 the description, 3 the
        ' unit price, 5 a tax name and 12 to 14 serial text. The assignment sits before the Try,
        ' so a failed conversion leaves the method as an exception instead of reaching the Catch.
        Tdes = Obji

        Dim subto As Double
        Dim totalItem As Double

        ' C1 is the width of one header or footer text line. Text longer than C1 characters
        ' gets a second line from character C1 + 1. For example, a 70-character address prints
        ' characters 1–40, then 41–70.
        Const C1 As Integer = 40
        ' PrWidth caps item text at 120 characters per printed line; text beyond that can go on
        ' one extra line when ModMain.Fis3 is set.
        Const PrWidth As Integer = 120
        ' Prefix placed after "G" in every item and surcharge command of this method; the
        ' credit-note method uses "C+" in the same place.
        Const x As String = "F+"
        Const Wait As Integer = 50

        Dim tt As Char
        Dim targ As Boolean
        Dim i As Short
        Dim c As Short

        ' A True result from BIO_GetReadStatus is treated here as an error and sets the shared
        ' flag, so the check below cancels before any document text is sent.
        BIO_Iniciopts()
        If Me.BIO_GetReadStatus() Then
            ModMain.PFNerror = True
        End If
        Me.BIO_Checkflagf21()
        Thread.Sleep(10)
        'Cambio1
        If ModMain.PFNerror = True Then
            Me.BIO_CancelTR()
            Return False
        End If
        Try
            'Escribir Cliente
            If clinti <> Nothing And cii <> Nothing Then
                ' A False result from either client command aborts the whole document with
                ' BIO_CancelTR, while the later numbered lines ignore their results.
                targ = Me.SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), Wait)
                If targ = False Then
                    Me.BIO_CancelTR()
                    Return False
                End If
                targ = Me.SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, C1), Wait)
                If targ = False Then
                    Me.BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > C1 Then
                    targ = Me.SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), C1 + 1, C1), Wait)
                End If

                If diri <> Nothing Then
                    c = (c + 1)
                    ' Addresses wrap into at most two lines: for a 70-character diri, characters
                    ' 1–40 go out as line "01" and 41–70 as line "02", and anything past 80
                    ' characters is dropped.
                    targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(diri, C1), Wait)
                    If diri.Length > C1 Then
                        c = (c + 1)
                        targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Mid(diri, C1 + 1, C1), Wait)
                    End If
                End If
                If tili <> Nothing Then
                    c = (c + 1)
                    targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, C1), Wait)
                End If
            End If
            Dim mensaje1 As String = ""
            mensaje1 = Microsoft.VisualBasic.Left(mensajeNuevo, C1)

            c = (c + 1)
            targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(mensaje1, C1), Wait)

            mensaje1 = ""
            c = (c + 1)
            ' The seller line is filled only for names of three or more characters; a shorter name
            ' still uses a line number but sends an empty text after it.
            If vendedor.Length > 2 Then
                mensaje1 &= Microsoft.VisualBasic.Left("Vend: " & vendedor, C1)
            End If
            targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(mensaje1, C1), Wait)

            ' PedNum is printed as the unique ID, for example 1523 gives "ID UNICO: 1523".
            mensaje1 = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, C1)
            c = (c + 1)

            targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(mensaje1, C1), Wait)

            mensaje1 = ""
            If Transporte <> "" Then
                mensaje1 &= Microsoft.VisualBasic.Left("Huesped: " & Transporte & " " & CajasBul, C1)
            End If
            ' The guest line is sent only when Transporte was non-empty, so the counter advances
            ' only for a printed guest line.
            If mensaje1.Length > 1 Then
                c = (c + 1)
                targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(mensaje1, C1), Wait)
            End If
            ' The payment-condition line is added only while fewer than nine numbered header lines
            ' have been used: a credit sale with its due date when Cond_pago is True, a cash sale
            ' otherwise.
            If c < 9 Then
                c = (c + 1)
                targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(mensaje1, C1), Wait)
                If Cond_pago = True Then
                    targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, C1), Wait)
                Else
                    targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", C1), Wait)
                End If
            End If
            Thread.Sleep(50)
            'CAMBIO2
            If ModMain.PFNerror = True Then
                Me.BIO_CancelTR()
                Return False
            End If

            For f = 0 To Tdes.Rows.Count - 1
                ' The tax name in column 5 is matched against ModMain.DevTaxNameSTR entries 0, 1,
                ' 2, 3 and 5, giving codes "0" to "4"; entry 4 is never checked, and an unmatched
                ' name falls back to code "0".
                If Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(0) Then
                    tt = "0"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(1) Then
                    tt = "1"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(2) Then
                    tt = "2"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(3) Then
                    tt = "3"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(5) Then
                    tt = "4"
                Else
                    tt = "0"
                End If
                subto = CDbl(Tdes.Item(3, f).Value)
                totalItem = subto * CDbl(Tdes.Item(0, f).Value)
                Dim TextoArti As String = CType(Tdes.Item(2, f).Value, String)
                If ModMain.Fis1 = True Then
                    ' With ModMain.Fis1 set, the item text becomes code and description wrapped in
                    ' bars, for example code 77 and "SOAP" give "|77|SOAP".
                    TextoArti = "|" & Tdes.Item(1, f).Value.ToString & "|" & Tdes.Item(2, f).Value
                End If
                ' A row with zero or negative quantity prints only as a text line, so it adds
                ' nothing to the document's amounts.
                If CDbl(Tdes.Item(0, f).Value) <= 0 Then
                    'Criterio solo impresión 
                    targ = Me.SendCmdToLast("@" & Microsoft.VisualBasic.Left(TextoArti, PrWidth), Wait)
                Else
                    'G+?0000010000||0001000||ARTICULO
                    Dim Cad1 As String = Format(subto, "0.00")
                    Dim cad2 As String = Format(CDbl(Tdes.Item(0, f).Value), "0.000")
                    ' Worked example: price 12.5, quantity 2 and tax code "1" give
                    ' "GF+112.50||2.000||" followed by the item text passed through ModMain.ReemP
                    ' and cut to 120 characters.
                    Dim cart As String = "G" & x & tt & Cad1 & "||" & cad2 & "||" & Microsoft.VisualBasic.Left(ModMain.ReemP(TextoArti), PrWidth)
                    Dim nn As Integer = 0
                    targ = Me.SendCmdToLast(cart, Wait)
                    ' When the item command returns False, the loop waits 15 × 50 ms; it then
                    ' stores the line total in TotalWorkBs, reads status and sends BIO_CancelTR,
                    ' and processing continues with the next row.
                    Do
                        Thread.Sleep(50)
                        nn += 1
                    Loop Until targ = True Or nn = 15
                    If nn = 15 And targ = False Then
                        Me.TotalWorkBs = totalItem
                        Me.BIO_GetReadStatus()
                        Me.BIO_CancelTR()
                    End If
                End If

                ' Only a second chunk is ever printed, characters 121–240, so item text longer
                ' than 240 characters loses its end.
                If ModMain.Fis3 = True And TextoArti.Length > PrWidth Then
                    targ = Me.SendCmdToLast("@" & Microsoft.VisualBasic.Mid(TextoArti, PrWidth + 1, PrWidth), Wait)
                End If
                'SerialesProductos
                If Tdes.Item(12, f).Value <> "" Then
                    ' A "|" is appended before splitting so that element 1 always exists:
                    ' "A|SN123" becomes "A|SN123|" and prints "SN123", while a value without a
                    ' bar, such as "X", prints an empty serial line.
                    Dim Sseriales As String = Tdes.Item(12, f).Value & "|"
                    Dim Tseriales() As String = Split(Sseriales, "|")
                    targ = Me.SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Tseriales(1), PrWidth), Wait)
                End If
                If Tdes.Item(13, f).Value <> "" Then
                    'SerialP1
                    Dim Sseriales As String = Tdes.Item(13, f).Value & "|"
                    Dim Tseriales() As String = Split(Sseriales, "|")
                    targ = Me.SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Tseriales(1), PrWidth), Wait)
                End If
                If Tdes.Item(14, f).Value <> "" Then
                    'SerialP2
                    Dim Sseriales As String = Tdes.Item(14, f).Value & "|"
                    Dim Tseriales() As String = Split(Sseriales, "|")
                    targ = Me.SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Tseriales(1), PrWidth), Wait)
                End If
            Next

            ' The surcharge is sent as one item with tax code "0" and quantity "1"; for prRec 10
            ' and Tot_Recargo 25.5 the command is "GF+025.50||1||" plus "SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then
                Dim prcre As String = Format(prRec, "0.00")
                Dim MTRe As String = Format(Tot_Recargo, "0.00")
                Dim rtaa As String = "1"
                'G+?0000010000||0001000||ARTICULO
                Dim carti As String = "G" & x & "0" & MTRe & "||" & rtaa & "||" & Microsoft.VisualBasic.Left(ModMain.ReemP("SERVICIO (" & prcre & " %)"), PrWidth)
                targ = Me.SendCmdToLast(carti, Wait)
                Thread.Sleep(90)
            End If
            ' This command's result is the only one after the item loop that can end the document
            ' early; a False here cancels and returns False.
            targ = Me.SendCmdToLast("3", Wait)
            Thread.Sleep(50)
            'CAMBIO3
            If targ = False Then
                Me.BIO_CancelTR()
                Return False
            End If
            ' CÓDIGO DE BARRAS PARA LA NOTA DE ENTREGA.
            If ModMain.Fis5 = True Then
                If ModMain.SIcodigobarra = True Then
                    Dim cbarra As String = BIO_CodigoBarra(PedNum, "y")
                    If cbarra <> "" Then
                        targ = Me.SendCmdToLast(cbarra, Wait)
                    End If
                End If
            End If

            If prdes > 0 Then

                ' The discount goes out as a percentage, not an amount: prdes 5 is sent as
                ' "GP-*5.00". Tot_Desc is not sent at any point.
                Dim porcd As String = Format(CDbl(prdes), "0.00")
                targ = Me.SendCmdToLast("GP-*" & porcd, Wait)
                Thread.Sleep(50)
                'CAMBIO4
                If targ = False Then
                    Me.BIO_CancelTR()
                    Return False
                End If
            End If
            'FISMSGDYNAMIC
            If Len(nota1) > 2 Then
                i = (i + 1)
                targ = Me.SendCmdToLast("i" & Format(i, "00") & Microsoft.VisualBasic.Left(nota1, C1), Wait)
            End If

            ' The dynamic message is split like the address: at most two footer lines of 40
            ' characters each.
            If FisMsgDynamic.Length > 2 Then
                i = (i + 1)
                targ = Me.SendCmdToLast("i" & Format(i, "00") & Microsoft.VisualBasic.Left(ModMain.FisMsgDynamic.ToString(), C1), Wait)
                If FisMsgDynamic.Length > C1 Then
                    i = (i + 1)
                    targ = Me.SendCmdToLast("i" & Format(i, "00") & Microsoft.VisualBasic.Mid(ModMain.FisMsgDynamic.ToString(), C1 + 1, C1), Wait)
                End If
            End If
            'COLETILLAS
            If ModMain.Fis8 = True Then
                i = (i + 1)
                ' With Fis8 set, one footer line comes from ModMain.ColetillaTasaCambioFiscal for
                ' the document total, cut to 40 characters.
                targ = Me.SendCmdToLast("i" & Format(i, "00") & Microsoft.VisualBasic.Left(ModMain.ColetillaTasaCambioFiscal(MontoTotalPropio, 0), C1), Wait)
            End If
            'CierraFCT  0
            If Cond_pago = True Then
                targ = Me.SendCmdToLast("109", Wait)
                Thread.Sleep(200)
            Else
                targ = Me.BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Thread.Sleep(200)
            End If
            'CAMBIO5
            If ModMain.PFNerror = False Then
                Me.BIO_Closeport()
                Return True
            Else
                If Me.BIO_GetReadStatus() = True Then
                    Me.BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception


            ' Any exception after the Try starts shows a message box, cancels the document and
            ' sets the shared flag, so callers that read PFNerror also see the failure.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            Me.BIO_CancelTR()
            ModMain.PFNerror = True
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Prints a credit note with the same item, surcharge, discount and closing steps as
    ''' Star7000_Legal, but with the "C+" item prefix, a fixed set of reference fields in place of
    ''' the seller, guest and payment-condition lines, and only mensajeNuevo as footer text.
    ''' </summary>
    Friend Function Star7000_LegNotaCr(ByVal det_Pago As String, ByVal Obji As System.Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim Tdes As System.Windows.Forms.DataGridView
        Tdes = Obji

        Dim subto As Double
        Dim totalItem As Double

        Const C1 As Integer = 40
        Const PrWidth As Integer = 120
        Const x As String = "C+"
        Const Wait As Integer = 50

        Dim tt As Char
        Dim targ As Boolean
        Dim i As Short
        Dim c As Short

        BIO_Iniciopts()
        If Me.BIO_GetReadStatus() Then
            ModMain.PFNerror = True
        End If
        Me.BIO_Checkflagf21()
        Thread.Sleep(10)
        'Cambio1
        If ModMain.PFNerror = True Then
            Me.BIO_CancelTR()
            Return False
        End If
        Try

            ' Empty client name and ID are replaced with "No Aplica", so these two header commands
            ' are always sent, unlike in the sale, where they are skipped.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            targ = Me.SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, C1), Wait)
            If targ = False Then
                Me.BIO_CancelTR()
                Return False
            End If
            targ = Me.SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), Wait)
            If targ = False Then
                Me.BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' Results of the three reference commands only set the shared flag instead of
            ' returning at once; the document is then cancelled at the checkpoint after the header
            ' lines.
            targ = Me.SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), Wait)
            If targ = False Then
                ModMain.PFNerror = True
            End If
            targ = Me.SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), Wait)
            If targ = False Then
                ModMain.PFNerror = True
            End If
            ' Only the first six and last two characters of nota2 are sent: "1234567890" becomes
            ' "12345690", and a text of eight or fewer characters passes through unchanged.
            targ = Me.SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), Wait)
            If targ = False Then
                ModMain.PFNerror = True
            End If

            'Escribir Cliente
            Dim mensaje1 As String = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, C1)
            c = (c + 1)
            targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(mensaje1, C1), Wait)

            If diri <> Nothing Then
                c = (c + 1)
                targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left(diri, C1), Wait)
                If diri.Length > C1 Then
                    c = (c + 1)
                    targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Mid(diri, C1 + 1, C1), Wait)
                End If
            End If
            If tili <> Nothing Then
                c = (c + 1)
                targ = Me.SendCmdToLast("i" & Format(c, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, C1), Wait)
            End If
            Thread.Sleep(50)
            'CAMBIO2
            If ModMain.PFNerror = True Then
                Me.BIO_CancelTR()
                Return False
            End If

            ' The item loop matches the sale version step for step, so a change in column use, tax
            ' mapping or serial handling needs to be made in both methods.
            For f = 0 To Tdes.Rows.Count - 1
                If Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(0) Then
                    tt = "0"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(1) Then
                    tt = "1"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(2) Then
                    tt = "2"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(3) Then
                    tt = "3"
                ElseIf Tdes.Item(5, f).Value = ModMain.DevTaxNameSTR(5) Then
                    tt = "4"
                Else
                    tt = "0"
                End If
                subto = CDbl(Tdes.Item(3, f).Value)
                totalItem = subto * CDbl(Tdes.Item(0, f).Value)
                Dim TextoArti As String = CType(Tdes.Item(2, f).Value, String)
                If ModMain.Fis1 = True Then
                    TextoArti = "|" & Tdes.Item(1, f).Value.ToString & "|" & Tdes.Item(2, f).Value
                End If
                If CDbl(Tdes.Item(0, f).Value) <= 0 Then
                    'Criterio solo impresión 
                    targ = Me.SendCmdToLast("@" & Microsoft.VisualBasic.Left(TextoArti, PrWidth), Wait)
                Else
                    'G+?0000010000||0001000||ARTICULO
                    Dim Cad1 As String = Format(subto, "0.00")
                    Dim cad2 As String = Format(CDbl(Tdes.Item(0, f).Value), "0.000")
                    Dim cart As String = "G" & x & tt & Cad1 & "||" & cad2 & "||" & Microsoft.VisualBasic.Left(ModMain.ReemP(TextoArti), PrWidth)
                    Dim nn As Integer = 0
                    targ = Me.SendCmdToLast(cart, Wait)
                    Do
                        Thread.Sleep(50)
                        nn += 1
                    Loop Until targ = True Or nn = 15
                    If nn = 15 And targ = False Then
                        Me.TotalWorkBs = totalItem
                        Me.BIO_GetReadStatus()
                        Me.BIO_CancelTR()
                    End If
                End If

                If ModMain.Fis3 = True And TextoArti.Length > PrWidth Then
                    targ = Me.SendCmdToLast("@" & Microsoft.VisualBasic.Mid(TextoArti, PrWidth + 1, PrWidth), Wait)
                End If
                'SerialesProductos
                If Tdes.Item(12, f).Value <> "" Then
                    Dim Sseriales As String = Tdes.Item(12, f).Value & "|"
                    Dim Tseriales() As String = Split(Sseriales, "|")
                    targ = Me.SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Tseriales(1), PrWidth), Wait)
                End If
                If Tdes.Item(13, f).Value <> "" Then
                    'SerialP1
                    Dim Sseriales As String = Tdes.Item(13, f).Value & "|"
                    Dim Tseriales() As String = Split(Sseriales, "|")
                    targ = Me.SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Tseriales(1), PrWidth), Wait)
                End If
                If Tdes.Item(14, f).Value <> "" Then
                    'SerialP2
                    Dim Sseriales As String = Tdes.Item(14, f).Value & "|"
                    Dim Tseriales() As String = Split(Sseriales, "|")
                    targ = Me.SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(Tseriales(1), PrWidth), Wait)
                End If
            Next

            If Tot_Recargo > 0 Then
                Dim prcre As String = Format(prRec, "0.00")
                Dim MTRe As String = Format(Tot_Recargo, "0.00")
                Dim rtaa As String = "1"
                'G+?0000010000||0001000||ARTICULO
                Dim carti As String = "G" & x & "0" & MTRe & "||" & rtaa & "||" & Microsoft.VisualBasic.Left(ModMain.ReemP("SERVICIO (" & prcre & " %)"), PrWidth)
                targ = Me.SendCmdToLast(carti, Wait)
                Thread.Sleep(90)
            End If
            targ = Me.SendCmdToLast("3", Wait)
            Thread.Sleep(50)
            'CAMBIO3
            If targ = False Then
                Me.BIO_CancelTR()
                Return False
            End If
            ' CÓDIGO DE BARRAS PARA LA NOTA DE ENTREGA.
            If ModMain.Fis5 = True Then
                If ModMain.SIcodigobarra = True Then
                    Dim cbarra As String = BIO_CodigoBarra(PedNum, "y")
                    If cbarra <> "" Then
                        targ = Me.SendCmdToLast(cbarra, Wait)
                    End If
                End If
            End If

            If prdes > 0 Then

                Dim porcd As String = Format(CDbl(prdes), "0.00")
                targ = Me.SendCmdToLast("GP-*" & porcd, Wait)
                Thread.Sleep(50)
                'CAMBIO4
                If targ = False Then
                    Me.BIO_CancelTR()
                    Return False
                End If
            End If
            'FISMSGDYNAMIC
            If mensajeNuevo.Length > 2 Then
                i = (i + 1)
                targ = Me.SendCmdToLast("i" & Format(i, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, C1), Wait)
            End If
            'CierraFCT  0
            If Cond_pago = True Then
                targ = Me.SendCmdToLast("109", Wait)
                Thread.Sleep(200)
            Else
                targ = Me.BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Thread.Sleep(200)
            End If
            'CAMBIO5
            If ModMain.PFNerror = False Then
                Me.BIO_Closeport()
                Return True
            Else
                If Me.BIO_GetReadStatus() = True Then
                    Me.BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception


            ' Same failure handling as the sale document: message box, BIO_CancelTR, shared flag
            ' set and False returned.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            Me.BIO_CancelTR()
            ModMain.PFNerror = True
            Return False

        End Try
    End Function


#End Region


End Class
