' Prints credit and debit notes on a fiscal printer by sending one-line text commands through
' SendCmdToLast. The two functions follow the same sequence and differ only in the "C+" or "D+"
' item prefix. Each one opens the port and checks the printer status. It then sends the customer
' and referenced-document header lines, the numbered info lines, one item command per grid row, an
' optional surcharge line, then "3", an optional barcode, an optional discount, a footer message
' and the payment commands. Failures feed the shared PFNerror flag, which these functions only
' ever set to True, and every return of False before the final check calls BIO_CancelTR.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports System.Threading
Partial Public Class FiscalPrinters_TheFactory

#Region "NOTAS CREDITO Y DEBITO THEFACTORY"
    Friend Function Tas1140_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double,
                                 ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                                 ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double,
                                 ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim e As DataGridView
        ' The cast runs before the Try, so an Obji that is not a DataGridView throws to the
        ' caller. A Nothing Obji passes here and fails later at e.Rows inside the Try, where it is
        ' caught.
        e = CType(Obji, Global.System.Windows.Forms.DataGridView)
        Dim VlLetra As Char
        Dim VlCant, VlMonto As Double
        Dim Resp As Boolean
        Dim VlCadena As String
        ' MaxiLargo is the cut length for item descriptions and "@" text lines. Text beyond it
        ' reaches the printer on a second "@" line only when Fis3 is set.
        Dim MaxiLargo As Integer = 127
        ' FiscCom is placed after "G" in each item and surcharge command, so "C+" here against
        ' "D+" in the debit version is what separates the two note types.
        Dim FiscCom As String = "C+"
        ' conta numbers the "iNN" info lines from 01. cont2 is a separate counter used only by the
        ' footer message, so that message is always sent as "i01".
        Dim conta As Short
        Dim cont2 As Short
        Dim resp2 As Boolean

        ' PFNerror is checked only after BIO_Checkflagf21 has run, so whatever the shared flag
        ' holds at that point stops the note before any header is sent. A True read status also
        ' marks the job as failed.
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            ' NO PASA DE 40 CARACTERES
            Dim maximo = 40
            ' Empty name or id become "No Aplica", so these header commands never carry empty
            ' text. The name is cut to 40 characters and the id to 30.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            Resp = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, maximo), 50)
            ' Name and id failures abort at once. The referenced-document lines below only set
            ' PFNerror, and the job goes on until the checkpoint after the info lines.
            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If
            Resp = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If
            ' serialprt1 gets the same default. nota1 is cut to 15 characters and serialprt1 to
            ' 32.
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            Resp = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)  'Agrgando Datos de factura que se modifica
            If Resp = False Then PFNerror = True
            Resp = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Resp = False Then PFNerror = True
            ' Keeps the first six and last two characters of nota2, so "0123456789" becomes
            ' "01234589". With fewer than eight characters the parts overlap, and "ABCDEFG" gives
            ' "ABCDEFFG".
            Resp = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)
            If Resp = False Then PFNerror = True

            ' Info lines are numbered with two digits after "i". With PedNum 1234 the first line
            ' is "i01ID UNICO: 1234". The results of these numbered lines are not checked.
            Dim Que As String = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, maximo)
            conta = conta + CShort(1)
            Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Left(Que, maximo), 50)

            ' In VB a string compared with Nothing counts "" as equal, so empty and Nothing
            ' addresses both skip this block. A 95-character address goes out as i02 with
            ' characters 1–40 and i03 with 41–80, and the last 15 characters are dropped.
            If diri <> Nothing Then
                conta = conta + CShort(1)
                Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Left(diri, maximo), 50)
                If diri.Length > maximo Then
                    conta = conta + CShort(1)
                    Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Mid(diri, maximo + 1, maximo), 50)
                End If
            End If
            Dim v As String = ""

            ' Phone and operator share one line, "Tlf: <phone> Operador: <name>", which is cut to
            ' 40 characters as a whole. A long phone number can therefore push the operator name
            ' off the line.
            If tili <> Nothing Then v = v & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then v = v & "Operador: " & OperadorDiariodeTurno

            If v <> "" Then
                conta = conta + CShort(1)
                Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Left(v, maximo), 50)
            End If

            Thread.Sleep(50)
            ' This checkpoint catches the "iF", "iI" and "iD" failures and anything set earlier.
            ' The numbered info results play no part in it.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            Dim j As Integer
            'Aqui comienza impresion de detalle factura
            'Por cada detalle de la factura hay que hacer lo siguiente
            For j = 0 To e.Rows.Count - 1
                ' Maps column 5 to a tax digit. Entries 0–3 of DevTaxNameSTR give "0"–"3" and
                ' entry 5 gives "4". Anything else, entry 4 included, falls back to "0". Under
                ' Option Strict Off these comparisons bind at run time.
                If e.Item(5, j).Value = DevTaxNameSTR(0) Then
                    VlLetra = CChar("0")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(1) Then
                    VlLetra = CChar("1")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(2) Then
                    VlLetra = CChar("2")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(3) Then
                    VlLetra = CChar("3")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(5) Then
                    VlLetra = CChar("4")
                Else
                    VlLetra = CChar("0")
                End If
                ' Column 3 goes into the two-decimal field and column 0 into the three-decimal
                ' field. VlMonto is their product and is used only when the line fails.
                VlCant = e.Item(3, j).Value
                VlMonto = VlCant * e.Item(0, j).Value
                VlCadena = e.Item(2, j).Value
                ' With Fis1 set, the code from column 1 is placed in front between bars, as in
                ' "|A1|Desc".
                If Fis1 Then VlCadena = "|" & e.Item(1, j).Value.ToString & "|" & e.Item(2, j).Value
                ' Agregar Linea con codigo de producto y descripcion de producto

                If e.Item(0, j).Value <= 0 Then
                    Resp = SendCmdToLast("@" & Microsoft.VisualBasic.Left(VlCadena, MaxiLargo), 50)
                Else
                    Dim Sprcio As String = Microsoft.VisualBasic.Format(CDbl(VlCant), "0.00")
                    Dim canti As String = Microsoft.VisualBasic.Format(CDbl(e.Item(0, j).Value), "0.000")
                    Dim comando, Linea As String
                    ' Example: tax digit 1, column 3 = 12.5, column 0 = 2 and description "Desc"
                    ' give "GC+112.50||2.000||" followed by ReemP("Desc") cut to 127 characters.
                    Linea = "G" & FiscCom & VlLetra & Sprcio & "||" & canti & "||" & Microsoft.VisualBasic.Left(ReemP(VlCadena), MaxiLargo)
                    Dim VLc As Integer = 0
                    Resp = SendCmdToLast(Linea, 50)
                    ' Resp is not reassigned inside this loop. A success leaves after one 50 ms
                    ' pause, and a failure runs all 15 pauses.
                    Do
                        Thread.Sleep(50)
                        VLc = VLc + 1
                    Loop Until Resp = True Or VLc = 15
                    ' A line that fails keeps its amount (price × quantity) in TotalWorkBs, reads
                    ' the printer status, cancels the note and returns False.
                    If VLc = 15 And Resp = False Then
                        'Posible correcion aqui para que no se vaya totalmente el ticket sin firmar
                        TotalWorkBs = VlMonto  ' Valorizo para evitar error con eventos criticos en Impresión de Tk
                        BIO_GetReadStatus() ' Take Log Error Message from Prt
                        BIO_CancelTR()  'End Tickets whith Status
                        Return False
                    End If
                End If
                ' The overflow test and Mid use VlCadena before ReemP, while the item line uses
                ' ReemP's output. Characters past position 254 are dropped.
                If Fis3 And VlCadena.Length > MaxiLargo Then
                    Resp = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(VlCadena, MaxiLargo + 1, MaxiLargo), 50)
                End If
                ' Columns 12–14 hold bar-separated text, and only the part after the first bar is
                ' printed. The appended bar makes index 1 always exist: "A|B" gives "B", while "X"
                ' sends a bare "@*** " line.
                If e.Item(12, j).Value <> "" Then
                    Dim TodoDivivido() As String
                    TodoDivivido = Split(e.Item(12, j).Value & "|", "|")
                    Resp = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(TodoDivivido(1), MaxiLargo), 50)
                End If
                If e.Item(13, j).Value <> "" Then
                    Dim TodoDivivido() As String
                    TodoDivivido = Split(e.Item(13, j).Value & "|", "|")
                    Resp = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(TodoDivivido(1), MaxiLargo), 50)
                End If
                If e.Item(14, j).Value <> "" Then
                    Dim TodoDivivido() As String
                    TodoDivivido = Split(e.Item(14, j).Value & "|", "|")
                    Resp = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(TodoDivivido(1), MaxiLargo), 50)
                End If
            Next
            'Impresion de recargo
            If Tot_Recargo > 0 Then
                ' The surcharge uses tax digit 0 and quantity 1, with prRec shown in the label.
                ' prRec 10 and Tot_Recargo 5 give "GC+05.00||1||" plus ReemP("SERVICIO (10.00
                ' %)"). Its result is not checked.
                Dim porcrecbollo As String = Microsoft.VisualBasic.Format(CDbl(prRec), "0.00")
                Dim StRecargo = Microsoft.VisualBasic.Format(CDbl(Tot_Recargo), "0.00")
                Dim Cantidad As String = "1"
                Dim comando, Linea As String
                Linea = "G" & FiscCom & "0" & StRecargo & "||" & Cantidad & "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & porcrecbollo & " %)"), MaxiLargo)
                Resp = SendCmdToLast(Linea, 50)
                System.Threading.Thread.Sleep(90)
            End If

            ' "3" must succeed before the barcode, discount and payment steps run. If it fails,
            ' the note is cancelled.
            Resp = SendCmdToLast("3", 50)
            Thread.Sleep(50)

            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If
            ' The barcode needs both Fis5 and SIcodigobarra, and is sent only when BIO_CodigoBarra
            ' returns text. Its result is overwritten before anything reads it.
            If Fis5 Then
                If SIcodigobarra Then
                    Dim cod_orden As String = BIO_CodigoBarra(PedNum, "y")
                    If cod_orden <> "" Then Resp = SendCmdToLast(cod_orden, 50)
                End If
            End If

            If prdes > 0 Then
                ' prdes 7.5 is sent as "GP-*7.50". A failure here cancels the note and returns
                ' False.
                Dim Sprcio As String = Microsoft.VisualBasic.Format(CDbl(prdes), "0.00")
                Resp = SendCmdToLast("GP-*" & Sprcio, 50)
                Thread.Sleep(50)
                If Resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            'Vaciando mensaje fijo en la factura
            If mensajeNuevo.Length > 2 Then
                ' A Nothing mensajeNuevo throws on .Length, and the Catch handles it as a failed
                ' note. The footer result goes to resp2 and is never read.
                cont2 = cont2 + CShort(1)
                resp2 = SendCmdToLast("i" & Microsoft.VisualBasic.Format(cont2, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, maximo), 50)
            End If

            'El MontoTotalPropio fue cambiado ya que debido a las nuevas actualizacion se tuvo que cambiar el txttotalp
            If Cond_pago = True Then
                ' BIO_MediosdePagos runs when Cond_pago is False, or when it is True with an
                ' NmontoIGTF above zero. Cond_pago True with no such amount sends only "109". A
                ' False result marks the job failed, but printing still goes on to "199".
                If NmontoIGTF > 0 Then
                    Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    Resp = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If Resp = False Then PFNerror = True

            'Parte final de facturación imprimiendo información comercial
            If VlFlag50 = 1 Then
                Resp = SendCmdToLast("199", 50)
                If Resp = False Then PFNerror = True
            End If

            ' Only PFNerror decides the result. A failed payment or "199" sets it, and the port
            ' is closed only on this path.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                ' The port is not closed on this path. BIO_CancelTR runs only if a fresh status
                ' read returns True; otherwise the function returns False without cancelling.
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Any exception inside the Try, including late-bound conversion errors on grid cells,
            ' shows this message, cancels the note and sets PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a debit note with the same steps, limits and failure handling as the credit note
    ''' above. Only FiscCom changes, so item and surcharge lines start with "GD+". The two functions
    ''' must be edited together to stay in step.
    ''' </summary>
    Friend Function Tas1140_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double,
                                 ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                                 ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                                 ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double,
                                 ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim e As DataGridView
        e = CType(Obji, Global.System.Windows.Forms.DataGridView)
        Dim VlLetra As Char
        Dim VlCant, VlMonto As Double
        Dim Resp As Boolean
        Dim VlCadena As String
        Dim MaxiLargo As Integer = 127
        Dim FiscCom As String = "D+"
        Dim conta As Short
        Dim cont2 As Short
        Dim resp2 As Boolean

        ' Same startup as the credit note: any True status, or a flag already set after
        ' BIO_Checkflagf21, cancels before any header goes out.
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then PFNerror = True
        BIO_Checkflagf21()
        Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            ' NO PASA DE 40 CARACTERES
            Dim maximo = 40
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"

            ' Name and id failures return at once. The three referenced-document lines only set
            ' PFNerror, which is tested after the info lines.
            Resp = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, maximo), 50)
            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If
            Resp = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            Resp = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)  'Agrgando Datos de factura que se modifica
            If Resp = False Then PFNerror = True
            Resp = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Resp = False Then PFNerror = True
            Resp = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)
            If Resp = False Then PFNerror = True

            Dim Que As String = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, maximo)
            conta = conta + CShort(1)
            Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Left(Que, maximo), 50)

            ' Empty or Nothing addresses are skipped. Longer ones take two numbered lines of 40
            ' characters, and anything past 80 is lost.
            If diri <> Nothing Then
                conta = conta + CShort(1)
                Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Left(diri, maximo), 50)
                If diri.Length > maximo Then
                    conta = conta + CShort(1)
                    Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Mid(diri, maximo + 1, maximo), 50)
                End If
            End If
            Dim v As String = ""

            If tili <> Nothing Then v = v & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then v = v & "Operador: " & OperadorDiariodeTurno

            If v <> "" Then
                conta = conta + CShort(1)
                Resp = SendCmdToLast("i" & Microsoft.VisualBasic.Format(conta, "00") & Microsoft.VisualBasic.Left(v, maximo), 50)
            End If

            Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            Dim j As Integer
            ' Same tax mapping as the credit note: entry 5 gives "4", and entry 4 or an unknown
            ' name gives "0".
            For j = 0 To e.Rows.Count - 1
                If e.Item(5, j).Value = DevTaxNameSTR(0) Then
                    VlLetra = CChar("0")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(1) Then
                    VlLetra = CChar("1")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(2) Then
                    VlLetra = CChar("2")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(3) Then
                    VlLetra = CChar("3")
                ElseIf e.Item(5, j).Value = DevTaxNameSTR(5) Then
                    VlLetra = CChar("4")
                Else
                    VlLetra = CChar("0")
                End If
                VlCant = e.Item(3, j).Value
                VlMonto = VlCant * e.Item(0, j).Value
                VlCadena = e.Item(2, j).Value
                If Fis1 Then VlCadena = "|" & e.Item(1, j).Value.ToString & "|" & e.Item(2, j).Value
                ' Agregar Linea con codigo de producto y descripcion de producto

                If e.Item(0, j).Value <= 0 Then
                    Resp = SendCmdToLast("@" & Microsoft.VisualBasic.Left(VlCadena, MaxiLargo), 50)
                Else
                    Dim Sprcio As String = Microsoft.VisualBasic.Format(CDbl(VlCant), "0.00")
                    Dim canti As String = Microsoft.VisualBasic.Format(CDbl(e.Item(0, j).Value), "0.000")
                    Dim comando, Linea As String
                    ' Example: tax digit 0, column 3 = 3 and column 0 = 1.5 give
                    ' "GD+03.00||1.500||" plus the ReemP description.
                    Linea = "G" & FiscCom & VlLetra & Sprcio & "||" & canti & "||" & Microsoft.VisualBasic.Left(ReemP(VlCadena), MaxiLargo)
                    Dim VLc As Integer = 0
                    ' This wait does not resend the line. A failure waits about 750 ms, then
                    ' cancels and returns False.
                    Resp = SendCmdToLast(Linea, 50)
                    Do
                        Thread.Sleep(50)
                        VLc = VLc + 1
                    Loop Until Resp = True Or VLc = 15
                    If VLc = 15 And Resp = False Then
                        'Posible correcion aqui para que no se vaya totalmente el ticket sin firmar
                        TotalWorkBs = VlMonto  ' Valorizo para evitar error con eventos criticos en Impresión de Tk
                        BIO_GetReadStatus() ' Take Log Error Message from Prt
                        BIO_CancelTR()  'End Tickets whith Status
                        Return False
                    End If
                End If
                If Fis3 And VlCadena.Length > MaxiLargo Then
                    Resp = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(VlCadena, MaxiLargo + 1, MaxiLargo), 50)
                End If
                ' Only the text after the first bar of columns 12–14 is printed, one "@*** " line
                ' per non-empty cell.
                If e.Item(12, j).Value <> "" Then
                    Dim TodoDivivido() As String
                    TodoDivivido = Split(e.Item(12, j).Value & "|", "|")
                    Resp = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(TodoDivivido(1), MaxiLargo), 50)
                End If
                If e.Item(13, j).Value <> "" Then
                    Dim TodoDivivido() As String
                    TodoDivivido = Split(e.Item(13, j).Value & "|", "|")
                    Resp = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(TodoDivivido(1), MaxiLargo), 50)
                End If
                If e.Item(14, j).Value <> "" Then
                    Dim TodoDivivido() As String
                    TodoDivivido = Split(e.Item(14, j).Value & "|", "|")
                    Resp = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(TodoDivivido(1), MaxiLargo), 50)
                End If
            Next
            'Impresion de recargo
            If Tot_Recargo > 0 Then
                Dim porcrecbollo As String = Microsoft.VisualBasic.Format(CDbl(prRec), "0.00")
                Dim StRecargo = Microsoft.VisualBasic.Format(CDbl(Tot_Recargo), "0.00")
                Dim Cantidad As String = "1"
                Dim comando, Linea As String
                ' The surcharge line mirrors the credit version with the "GD+" prefix and tax
                ' digit 0.
                Linea = "G" & FiscCom & "0" & StRecargo & "||" & Cantidad & "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & porcrecbollo & " %)"), MaxiLargo)
                Resp = SendCmdToLast(Linea, 50)
                System.Threading.Thread.Sleep(90)
            End If

            ' A failed "3" cancels the note. The later barcode result is not checked.
            Resp = SendCmdToLast("3", 50)
            Thread.Sleep(50)

            If Resp = False Then
                BIO_CancelTR()
                Return False
            End If
            If Fis5 Then
                If SIcodigobarra Then
                    Dim cod_orden As String = BIO_CodigoBarra(PedNum, "y")
                    If cod_orden <> "" Then Resp = SendCmdToLast(cod_orden, 50)
                End If
            End If

            If prdes > 0 Then
                Dim Sprcio As String = Microsoft.VisualBasic.Format(CDbl(prdes), "0.00")
                Resp = SendCmdToLast("GP-*" & Sprcio, 50)
                Thread.Sleep(50)
                If Resp = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            'Vaciando mensaje fijo en la factura
            If mensajeNuevo.Length > 2 Then
                ' The footer always goes out as "i01", cut to 40 characters, and only when it is
                ' longer than two characters.
                cont2 = cont2 + CShort(1)
                resp2 = SendCmdToLast("i" & Microsoft.VisualBasic.Format(cont2, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, maximo), 50)
            End If

            'El MontoTotalPropio fue cambiado ya que debido a las nuevas actualizacion se tuvo que cambiar el txttotalp
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50)
                Else
                    Resp = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                Resp = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50)
            End If
            If Resp = False Then PFNerror = True

            'Parte final de facturación imprimiendo información comercial
            If VlFlag50 = 1 Then
                Resp = SendCmdToLast("199", 50)
                If Resp = False Then PFNerror = True
            End If

            ' True requires that PFNerror stayed False through every step, including "199" when
            ' VlFlag50 is 1.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' The same handler as the credit note: message box, cancel, flag set, and False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

#End Region

End Class
