' Builds and sends two fiscal documents to a printer, one command string at a time through
' SendCmdToLast: a debit note whose items are marked "D+", and in Tas1140_Legal a legal document
' whose items are marked "F+". Both run in the same order: open the port and check its status,
' send numbered client header lines, send one command per grid row plus extra text lines, then the
' optional service surcharge, the command "3", an optional barcode, a total discount, footer
' lines, payment commands and finally close the port. The shared PFNerror flag carries failure
' between steps, and a failed critical step calls BIO_CancelTR and returns False. Grid rows are
' read by column index: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name, 12 to 14
' extra text.
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only when the whole debit note was sent and PFNerror is still False at the end.
    ''' Any return of False goes through BIO_CancelTR first, except in the final branch, where
    ''' cancelling depends on BIO_GetReadStatus.
    ''' </summary>
    Friend Function Pantum_LegNotaDebito(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double,
                                         Cond_pago As Boolean,
                             ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                             ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                             ByVal MontosPagados() As Double, MontosPagadosDet() As String, ByVal Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean

        Dim Tasa As Double

        Dim GridArti As DataGridView
        ' Obji must hold a DataGridView. The conversion happens before the Try block, so an object
        ' of another type raises an exception that this function's handler does not catch.
        GridArti = Obji

        Dim TasaPr As Char

        Dim sMemo As String
        Dim Reply As Boolean

        ' Longest description text placed in one item or text command. Longer descriptions are cut
        ' here, and are continued only when Fis3 is set.
        Dim Mid_descripcion As Integer = 127
        ' Movement marker placed after "G" in every item and surcharge command of this document.
        ' Tas1140_Legal uses "F+" in the same position.
        Dim PlusMov As String = "D+"
        Dim HasDescription As Boolean
        Dim NameArti As String
        Dim CodArti As String
        Dim tides As String
        Dim R_id As String
        Dim R_fiscal As String
        Dim i As Integer

        Dim am As Short
        Dim al As Short
        Dim be As Short
        Dim iTasaArticulo As Integer

        Dim montL As Double = Tot_Recargo
        Dim tipoPer As Double
        Dim tipoMont As Double

        Dim DetSiseRfc As String = ""
        Dim DetSiseTel As String = ""
        Dim DetSiseNam As String = ""
        Dim Maxstr As Integer
        ' Width of one header or footer text line, used as the cut length for every "i" command
        ' below.
        Maxstr = 40

        Dim DetTOTAL As String
        Dim CMDTotal As String

        BIO_Iniciopts()


        ' PFNerror is only set here, never cleared, so a True left by an earlier call also makes
        ' this function cancel at the check below.
        If BIO_GetReadStatus() Then
            PFNerror = True
        End If
        BIO_Checkflagf21()

        System.Threading.Thread.Sleep(10)

        If PFNerror = True Then
            BIO_CancelTR()
            Pantum_LegNotaDebito = False
            Exit Function
        End If


        '-----------------------------------------------

        Try
            Maxstr = 40
            ' In VB string comparison Nothing equals "", so a client name or ID that is empty or
            ' Nothing is printed as "No Aplica" before it is sent.
            If clinti = Nothing Or cii = Nothing Then
                If clinti = "" Then clinti = "No Aplica"
                If cii = "" Then cii = "No Aplica"
            End If

            ' The ID is cut to 30 characters, and a rejected ID or name aborts at once. This is
            ' unlike the note and serial lines below, which only set PFNerror.
            Reply = SendCmdToLast("iR*" + Microsoft.VisualBasic.Left(cii, 30), 50)
            If Reply = False Then
                BIO_CancelTR()
                Pantum_LegNotaDebito = False
                Exit Function
            End If

            Reply = SendCmdToLast("iS*" + Microsoft.VisualBasic.Left(clinti, (Maxstr - 13)), 50)
            If Reply = False Then
                BIO_CancelTR()
                Pantum_LegNotaDebito = False
                Exit Function
            End If

            ' The name is split at Maxstr - 13 = 27 characters. For example, a 35-character name
            ' sends characters 1 to 27 with "iS*" and then characters 28 to 35, in upper case,
            ' with "i00".
            If clinti.Length > (Maxstr - 13) Then
                Reply = SendCmdToLast("i00" + Microsoft.VisualBasic.Mid(UCase(clinti), (Maxstr - 13) + 1, Maxstr), 50)
            End If

            If serialprt1 = "" Then serialprt1 = "N/A"
            ' A failure here and in the next two commands only sets PFNerror. The transaction is
            ' cancelled after the address and phone lines are sent.
            Reply = SendCmdToLast("iF*" + Microsoft.VisualBasic.Left(nota1, 15), 50)
            If Reply = False Then

                PFNerror = True
            End If

            ' Sends the first six and the last two characters of nota2, so "ABCDEFGHIJ" becomes
            ' "ABCDEFIJ". A value shorter than eight characters overlaps in the two halves.
            Reply = SendCmdToLast("iD*" + Microsoft.VisualBasic.Left(nota2, 6) + Microsoft.VisualBasic.Right(nota2, 2), 50)
            If Reply = False Then

                PFNerror = True
            End If

            Reply = SendCmdToLast("iI*" + Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Reply = False Then

                PFNerror = True
            End If


            ' al numbers the header lines from 01 upward as two digits. The address takes the
            ' first free number, and the phone/operator line takes the next one.
            If diri <> Nothing Then
                al = al + 1
                Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(al, "00") + Microsoft.VisualBasic.Left(diri, Maxstr), 50)
            End If

            Dim dato As String
            dato = ""
            ' The phone and the shift operator share one line, cut to 40 characters, so a long
            ' phone text can push the operator name off the line.
            If tili <> Nothing Then dato = dato + "Tlf: " + tili + " "
            If OperadorDiariodeTurno <> "" Then dato = dato + "Operador: " + OperadorDiariodeTurno

            If dato <> "" Then
                al = al + 1
                Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(al, "00") + Microsoft.VisualBasic.Left(dato, Maxstr), 50)
            End If


            System.Threading.Thread.Sleep(50)


            ' This is the point where failures of the nota1, nota2 and serial commands finally
            ' cancel the document, before any item is sent.
            If PFNerror Then
                BIO_CancelTR()
                Pantum_LegNotaDebito = False
                Exit Function
            End If


            '------------------------------------------------
            For i = 0 To GridArti.Rows.Count - 1
                ' Maps the tax name in column 5 to the rate digit of the item command.
                ' DevTaxNameSTR(0) to (3) give "0" to "3", DevTaxNameSTR(5) gives "4", and any
                ' other name, including the one at index 4, falls back to "0".
                If GridArti.Item(5, i).Value = DevTaxNameSTR(0) Then
                    TasaPr = "0"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(1) Then
                    TasaPr = "1"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(2) Then
                    TasaPr = "2"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(3) Then
                    TasaPr = "3"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(5) Then
                    TasaPr = "4"
                Else
                    TasaPr = "0"
                End If

                ' tipoPer is the unit price and tipoMont is price times quantity. tipoMont is used
                ' only to set TotalWorkBs when a row fails.
                tipoPer = GridArti.Item(3, i).Value
                tipoMont = tipoPer * GridArti.Item(0, i).Value

                R_fiscal = GridArti.Item(2, i).Value
                ' With Fis1 set, the code in column 1 is put in front of the description, as
                ' "|code|description".
                If Fis1 = True Then
                    R_fiscal = "|" + GridArti.Item(1, i).Value.ToString + "|" + GridArti.Item(2, i).Value
                End If

                ' Rows with zero or negative quantity are not sold. Their description is printed
                ' as a plain "@" text line.
                If GridArti.Item(0, i).Value <= 0 Then
                    Reply = SendCmdToLast("@" + Microsoft.VisualBasic.Left(R_fiscal, Mid_descripcion), 50)
                Else
                    Dim MiValorLinea As String
                    Dim MiCantidad As String
                    Dim MidescripcionLine As String
                    Dim DataTR As Integer

                    MiValorLinea = Format(tipoPer, "0.00")
                    MiCantidad = Format(GridArti.Item(0, i).Value, "0.000")
                    ' For price 12.5, quantity 2, rate digit "1" and description "PAN", the
                    ' command is "GD+112.50||2.000||PAN". The description passes through ReemP
                    ' before it is cut to 127 characters.
                    MidescripcionLine = "G" + PlusMov + TasaPr + MiValorLinea + "||" + MiCantidad + "||" + Microsoft.VisualBasic.Left(ReemP(R_fiscal), Mid_descripcion)

                    DataTR = 0
                    Reply = SendCmdToLast(MidescripcionLine, 50)
                    ''controlando velocidad con la cual se envian los mensajes
                    Do
                        System.Threading.Thread.Sleep(50)
                        DataTR = DataTR + 1
                    Loop Until Reply = True Or DataTR = 15
                    ' A rejected item stores that row's amount in TotalWorkBs, reads the status,
                    ' cancels the document and returns False. Rows after it are not sent.
                    If DataTR = 15 And Reply = False Then
                        TotalWorkBs = tipoMont
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Pantum_LegNotaDebito = False
                        Exit Function
                    End If
                    '----------------------------- fin controlando 
                End If
                ' With Fis3 set, a description longer than 127 characters gets a second "@" line
                ' with characters 128 to 254.
                If Fis3 = True And R_fiscal.Length > Mid_descripcion Then
                    Reply = SendCmdToLast("@" + Mid(R_fiscal, Mid_descripcion + 1, Mid_descripcion), 50)
                End If

                If Not GridArti.Item(12, i).Value = "" Then
                    Dim armline As String()
                    ' Adding "|" before the split makes index 1 always exist. "A|Lote 5" prints
                    ' "@*** Lote 5", while a value with no "|" gives an empty index 1 and prints
                    ' just "@*** ".
                    armline = Split(GridArti.Item(12, i).Value & "|", "|")
                    Reply = SendCmdToLast("@*** " + Microsoft.VisualBasic.Left(armline(1), Mid_descripcion), 50)
                End If
                If Not GridArti.Item(13, i).Value = "" Then
                    Dim armline As String()
                    armline = Split(GridArti.Item(13, i).Value & "|", "|")
                    Reply = SendCmdToLast("@*** " + Microsoft.VisualBasic.Left(armline(1), Mid_descripcion), 50)
                End If
                If Not GridArti.Item(14, i).Value = "" Then
                    Dim armline As String()
                    armline = Split(GridArti.Item(14, i).Value & "|", "|")
                    Reply = SendCmdToLast("@*** " + Microsoft.VisualBasic.Left(armline(1), Mid_descripcion), 50)
                End If

            Next

            '---------------- Totales -----------------------------


            If Tot_Recargo > 0 Then
                Dim MiValorLinea As String
                Dim MiCantidad As String
                Dim MidescripcionLine As String

                MiValorLinea = Format(prRec, "0.00")
                MiCantidad = Format(Tot_Recargo, "0.00")
                ' The surcharge goes out as one item at rate "0" with quantity 1. For prRec 10 and
                ' Tot_Recargo 5.5, the command is "GD+05.50||1||SERVICIO (10.00 %)".
                MidescripcionLine = "G" & PlusMov & "0" & MiCantidad & "||1||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & MiValorLinea & " %)"), Mid_descripcion)

                Reply = SendCmdToLast(MidescripcionLine, 50)
                System.Threading.Thread.Sleep(90)
            End If

            '---- Codigo Control ---criterio union  ----
            Reply = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)


            ' Only the reply to "3" is checked here. The replies of the surcharge and of the extra
            ' text lines above are overwritten without being checked.
            If Reply = False Then
                BIO_CancelTR()
                Pantum_LegNotaDebito = False
                Exit Function
            End If


            '----------- Codigo de Barra

            If Fis5 = True Then
                ' The barcode is sent only when both Fis5 and SIcodigobarra are set, and only when
                ' BIO_CodigoBarra returns a non-empty command for this order number.
                If SIcodigobarra = True Then

                    Dim RetCod As String
                    RetCod = BIO_CodigoBarra(PedNum, "y")
                    If Not RetCod = "" Then
                        Reply = SendCmdToLast(RetCod, 50)
                    End If

                End If
            End If
            '---------- Descuento en Total 
            If prdes > 0 Then
                Dim Mi_val_descuntot As String
                Mi_val_descuntot = Format(prdes, "0.00")

                ' The discount is sent as a percentage of the total, for example prdes 5 gives
                ' "GP-*5.00". Tot_Desc is not used, and a rejected discount cancels the document.
                Reply = SendCmdToLast("GP-*" & Mi_val_descuntot, 50)
                System.Threading.Thread.Sleep(90)
                If Reply = False Then
                    BIO_CancelTR()
                    Pantum_LegNotaDebito = False
                    Exit Function
                End If
            End If

            Dim vta As String
            vta = "CONTADO"

                ' The sale condition defaults to "CONTADO". On credit it becomes the due-date
                ' text, cut to 40 characters.
                If Cond_pago Then vta = Left("CREDITO, Vence: " & FechaVence, Maxstr)

            Dim det As String
            ' The order number and the condition are joined with no separator, so PedNum 123 in
            ' cash gives "ID UNICO: 123CONTADO ". The line continues the al numbering after the
            ' header lines.
            det = Left("ID UNICO: " & PedNum & vta & " ", Maxstr)
            al = al + 1
            Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(al, "00") + Microsoft.VisualBasic.Left(det, Maxstr), 50)

            ' be starts a separate numbering, from 01, for the seller, packages/transport and
            ' message lines. Each of these is sent only when its text is long enough.
            If vendedor.Length > 2 Then
                be = be + 1
                Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(be, "00") + Microsoft.VisualBasic.Left("Vendedor: " + vendedor, Maxstr), 50)
            End If
            det = ""
            ' The packages part is cut to 15 characters plus a space, and transport to Maxstr - 16
            ' = 24, so together they fit the 40-character line. When both are empty the line is
            ' skipped.
            If CajasBul <> Nothing Then det = Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then det = det & Left("Transp: " & Transporte, (Maxstr - 16))

            If det.Length > 1 Then
                be = be + 1
                Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(be, "00") + Microsoft.VisualBasic.Left(det, Maxstr), 50)
            End If
            If mensajeNuevo.Length > 2 Then
                be = be + 1
                Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(be, "00") + Microsoft.VisualBasic.Left(mensajeNuevo.ToUpper, Maxstr), 50)
            End If

            ' Credit without IGTF sends only "109". Credit with an IGTF amount, and every cash
            ' sale, pass the payment breakdown to BIO_MediosdePagos.
            If Cond_pago Then
                If NmontoIGTF > 0 Then

                    Reply = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)

                Else
                    Reply = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)

                End If
            Else
                Reply = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If

            ' The extra "199" command is sent only when VlFlag50 is exactly 1.
            If VlFlag50 = 1 Then
                Reply = SendCmdToLast("199", 50)
            End If

            ' The result depends only on PFNerror, not on the last Reply. The port is closed only
            ' on success.
            If PFNerror = False Then
                BIO_Closeport()
                Pantum_LegNotaDebito = True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Pantum_LegNotaDebito = False
            End If

        Catch ex As Exception
            ' Any exception in the sending steps shows this message, cancels the document, sets
            ' PFNerror and returns False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Pantum_LegNotaDebito = False
        End Try


    End Function
    ''' <summary>
    ''' Takes the same arguments as the debit-note function except the printer serial. Items are
    ''' marked "F+", and it also prints nota1, FisMsgDynamic and the exchange-rate line as footer
    ''' text.
    ''' </summary>
    Friend Function Tas1140_Legal(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double,
                                         Cond_pago As Boolean,
                             ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
                             ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                             ByVal MontosPagados() As Double, MontosPagadosDet() As String, ByVal Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, NmontoIGTF As Double) As Boolean


        Dim Tasa As Double

        Dim GridArti As DataGridView
        GridArti = Obji

        Dim TasaPr As Char

        Dim sMemo As String
        Dim Reply As Boolean

        Dim Mid_descripcion As Integer = 127
        Dim PlusMov As String = "F+"
        Dim HasDescription As Boolean
        Dim NameArti As String
        Dim CodArti As String
        Dim tides As String
        Dim R_id As String
        Dim R_fiscal As String
        Dim i As Integer

        Dim am As Short
        Dim al As Short
        Dim be As Short
        Dim iTasaArticulo As Integer

        Dim montL As Double = Tot_Recargo
        Dim tipoPer As Double
        Dim tipoMont As Double

        Dim DetSiseRfc As String = ""
        Dim DetSiseTel As String = ""
        Dim DetSiseNam As String = ""
        Dim Maxstr As Integer
        Maxstr = 40

        Dim DetTOTAL As String
        Dim CMDTotal As String

        BIO_Iniciopts()


        ' A busy status gets one retry: wait 100 ms, start the ports again, and read the status
        ' again. Only the second reading decides PFNerror, so a clear second read also resets a
        ' True left by an earlier call.
        If BIO_GetReadStatus() Then
            PFNerror = True
            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()

            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        End If

        ' BIO_Checkflagf21 runs only when the port is usable. In the debit-note function it runs
        ' before the error check.
        If PFNerror = True Then
            BIO_CancelTR()
            Tas1140_Legal = False
            Exit Function
        Else
            BIO_Checkflagf21()
            System.Threading.Thread.Sleep(20)
        End If


        '-----------------------------------------------

        Try

            Maxstr = 40
            ' The whole client block is sent only when both the name and the ID are present. There
            ' is no "No Aplica" default here, so an empty value skips the client lines.
            If clinti <> Nothing And cii <> Nothing Then

                Reply = SendCmdToLast("iR*" + Microsoft.VisualBasic.Left(cii, 30), 50)
                If Reply = False Then
                    BIO_CancelTR()
                    Tas1140_Legal = False
                    Exit Function
                End If

                Reply = SendCmdToLast("iS*" + Microsoft.VisualBasic.Left(clinti, Maxstr), 50)
                If Reply = False Then
                    BIO_CancelTR()
                    Tas1140_Legal = False
                    Exit Function
                End If
                ' Here the name is split at 40. A continuation from character 41 is sent only for
                ' names longer than 40.
                If clinti.Length > Maxstr Then
                    Reply = SendCmdToLast("i00" + Microsoft.VisualBasic.Mid(UCase(clinti), Maxstr + 1, Maxstr), 50)
                End If

                If diri <> Nothing Then
                    ' am numbers the header lines of this document. The address can take two
                    ' numbers when it is longer than 40 characters.
                    am = am + 1
                    Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left(diri, Maxstr), 50)
                    ' Addresses longer than 40 characters get a second line from character 41.
                    If diri.Length > Maxstr Then
                        am = am + 1
                        Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Mid(diri, Maxstr + 1, Maxstr), 50)
                    End If
                End If

                Dim dato As String
                dato = ""
                If tili <> Nothing Then dato = dato + "Tlf: " + tili + " "
                If OperadorDiariodeTurno <> "" Then dato = dato + "Operador: " + OperadorDiariodeTurno

                If dato <> "" Then
                    am = am + 1
                    Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left(dato, Maxstr), 50)
                End If
            End If

            Dim detafi As String
            detafi = ""
            ' The message line is always sent and always takes a header number, even when
            ' mensajeNuevo is empty.
            detafi = Microsoft.VisualBasic.Left(mensajeNuevo, Maxstr)

            am = am + 1
            Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left(detafi, Maxstr), 50)


            detafi = ""
            ' Transporte and CajasBul are printed here as a guest line, not as transport and
            ' packages. The line is skipped when Transporte is empty.
            If Transporte <> "" Then detafi = detafi & Left("Huesped: " & Transporte & " " & CajasBul, Maxstr)

            If detafi.Length > 1 Then
                am = am + 1
                Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left(detafi, Maxstr), 50)
            End If

            detafi = ""
            ' The seller line takes a number even when vendedor has two characters or fewer, in
            ' which case an empty text is sent.
            am = am + 1
            If vendedor.Length > 2 Then detafi = detafi & Left("Vend: " & vendedor, Maxstr)
            Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left(detafi, Maxstr), 50)


            detafi = Left("ID UNICO: " & PedNum, Maxstr)

            am = am + 1
            Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left(detafi, Maxstr), 50)

            ' The extra ID line and the sale-condition line are added only while am is below 9.
            ' Both are sent with the same number.
            If am < 9 Then
                am = am + 1
                Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left(detafi, Maxstr), 50)

                If Cond_pago Then
                    Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, Maxstr), 50)
                Else

                    Reply = SendCmdToLast("i" + Microsoft.VisualBasic.Format(am, "00") + Microsoft.VisualBasic.Left("VENTA DE CONTADO", Maxstr), 50)

                End If
            End If


            ' Header commands in this function do not set PFNerror, so this check only stops on an
            ' error raised before the header.
            If PFNerror Then
                BIO_CancelTR()
                Tas1140_Legal = False
                Exit Function
            End If


            '------------------------------------------------
            For i = 0 To GridArti.Rows.Count - 1

                ' Same tax mapping as the debit note: indexes 0 to 3 and 5 give "0" to "4", and
                ' anything else is sent as "0".
                If GridArti.Item(5, i).Value = DevTaxNameSTR(0) Then
                    TasaPr = "0"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(1) Then
                    TasaPr = "1"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(2) Then
                    TasaPr = "2"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(3) Then
                    TasaPr = "3"
                ElseIf GridArti.Item(5, i).Value = DevTaxNameSTR(5) Then
                    TasaPr = "4"
                Else
                    TasaPr = "0"
                End If

                tipoPer = GridArti.Item(3, i).Value
                tipoMont = tipoPer * GridArti.Item(0, i).Value


                R_fiscal = GridArti.Item(2, i).Value
                If Fis1 = True Then
                    R_fiscal = "|" + GridArti.Item(1, i).Value.ToString + "|" + GridArti.Item(2, i).Value
                End If

                If GridArti.Item(0, i).Value <= 0 Then
                    Reply = SendCmdToLast("@" + Microsoft.VisualBasic.Left(R_fiscal, Mid_descripcion), 50)
                Else
                    Dim MiValorLinea As String
                    Dim MiCantidad As String
                    Dim MidescripcionLine As String
                    Dim DataTR As Integer

                    MiValorLinea = Format(tipoPer, "0.00")
                    MiCantidad = Format(GridArti.Item(0, i).Value, "0.000")
                    ' Same item format as the debit note but with "F+", for example
                    ' "GF+112.50||2.000||PAN" for price 12.5, quantity 2 and rate "1".
                    MidescripcionLine = "G" + PlusMov + TasaPr + MiValorLinea + "||" + MiCantidad + "||" + Microsoft.VisualBasic.Left(ReemP(R_fiscal), Mid_descripcion)

                    DataTR = 0
                    Reply = SendCmdToLast(MidescripcionLine, 50)
                    ''controlando velocidad con la cual se envian los mensajes
                    Do
                        System.Threading.Thread.Sleep(50)
                        DataTR = DataTR + 1
                    Loop Until Reply = True Or DataTR = 15
                    ' A rejected item stores the row amount in TotalWorkBs, reads the status and
                    ' calls BIO_CancelTR. No return value is set at this point.
                    If DataTR = 15 And Reply = False Then
                        TotalWorkBs = tipoMont
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                    End If
                    '----------------------------- fin controlando 
                End If
                If Fis3 = True And R_fiscal.Length > Mid_descripcion Then
                    Reply = SendCmdToLast("@" + Mid(R_fiscal, Mid_descripcion + 1, Mid_descripcion), 50)
                End If

                If Not GridArti.Item(12, i).Value = "" Then
                    Dim armline As String()
                    armline = Split(GridArti.Item(12, i).Value & "|", "|")
                    Reply = SendCmdToLast("@*** " + Microsoft.VisualBasic.Left(armline(1), Mid_descripcion), 50)
                End If
                If Not GridArti.Item(13, i).Value = "" Then
                    Dim armline As String()
                    armline = Split(GridArti.Item(13, i).Value & "|", "|")
                    Reply = SendCmdToLast("@*** " + Microsoft.VisualBasic.Left(armline(1), Mid_descripcion), 50)
                End If
                If Not GridArti.Item(14, i).Value = "" Then
                    Dim armline As String()
                    armline = Split(GridArti.Item(14, i).Value & "|", "|")
                    Reply = SendCmdToLast("@*** " + Microsoft.VisualBasic.Left(armline(1), Mid_descripcion), 50)
                End If

            Next

            '---------------- Totales -----------------------------


            If Tot_Recargo > 0 Then
                Dim MiValorLinea As String
                Dim MiCantidad As String
                Dim MidescripcionLine As String

                MiValorLinea = Format(prRec, "0.00")
                MiCantidad = Format(Tot_Recargo, "0.00")
                ' The surcharge line takes the same form as the debit note's with "F+", for
                ' example "GF+05.50||1||SERVICIO (10.00 %)".
                MidescripcionLine = "G" & PlusMov & "0" & MiCantidad & "||1||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & MiValorLinea & " %)"), Mid_descripcion)

                Reply = SendCmdToLast(MidescripcionLine, 50)
                System.Threading.Thread.Sleep(90)
            End If


            '---- Codigo Control ---criterio union  ----
            Reply = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)


            ' Only the reply to "3" decides here whether the document is cancelled.
            If Reply = False Then
                BIO_CancelTR()
                Tas1140_Legal = False
                Exit Function
            End If


            '----------- Codigo de Barra

            If Fis5 Then
                If SIcodigobarra = True Then

                    Dim RetCod As String
                    RetCod = BIO_CodigoBarra(PedNum, "y")
                    If Not RetCod = "" Then
                        Reply = SendCmdToLast(RetCod, 50)
                    End If

                End If
            End If
            '---------- Descuento en Total 
            If prdes > 0 Then
                Dim Mi_val_descuntot As String
                Mi_val_descuntot = Format(prdes, "0.00")

                ' Same total discount command as the debit note, but with a 50 ms pause instead of
                ' 90 ms before the reply is checked.
                Reply = SendCmdToLast("GP-*" & Mi_val_descuntot, 50)
                System.Threading.Thread.Sleep(50)
                If Reply = False Then
                    BIO_CancelTR()
                    Tas1140_Legal = False
                    Exit Function
                End If
            End If

            '----------INICIO TEXTO ALTERNO----------------------   

            If Len(nota1) > 2 Then
                ' be numbers the footer lines from 01. nota1 is printed as the first of them when
                ' it is longer than two characters.
                be = be + 1
                Reply = SendCmdToLast("i" & Microsoft.VisualBasic.Format(be, "00") & Microsoft.VisualBasic.Left(nota1, Maxstr), 50)
            End If

            ' Messages longer than 40 characters continue on a second line from character 41.
            If FisMsgDynamic.Length > 2 Then
                be = be + 1
                Reply = SendCmdToLast("i" & Microsoft.VisualBasic.Format(be, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, Maxstr), 50)

                If FisMsgDynamic.Length > Maxstr Then
                    be = be + 1
                    Reply = SendCmdToLast("i" & Microsoft.VisualBasic.Format(be, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString, Maxstr + 1, Maxstr), 50)
                End If
            End If

            '--------IMPRIMIR MENSAJE  DE TASA DE CAMBIO FISCAL--------

            If Fis8 Then
                ' With Fis8 set, the footer gets the text ColetillaTasaCambioFiscal builds from
                ' MontoTotalPropio, cut to 40 characters.
                be = be + 1
                Reply = SendCmdToLast("i" & Microsoft.VisualBasic.Format(be, "00") & Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), Maxstr), 50)
            End If


            ' Payment handling matches the debit note: "109" for credit without IGTF, and the
            ' payment breakdown for cash or for credit with IGTF.
            If Cond_pago Then

                If NmontoIGTF > 0 Then

                    Reply = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)

                Else

                    Reply = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)

                End If
            Else
                Reply = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If


            If VlFlag50 = 1 Then
                Reply = SendCmdToLast("199", 50)
            End If

            ' As in the debit note, success depends only on PFNerror, and the port is closed only
            ' on success.
            If PFNerror = False Then
                BIO_Closeport()
                Tas1140_Legal = True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Tas1140_Legal = False
            End If

        Catch ex As Exception
            ' Exceptions are handled as in the debit note: show the message, cancel, set PFNerror
            ' and return False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Tas1140_Legal = False
        End Try


    End Function

End Class
