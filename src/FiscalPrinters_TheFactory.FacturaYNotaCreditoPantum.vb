' Prints two kinds of fiscal printer document by sending text commands one at a time through
' SendCmdToLast. One kind has item records with the F+ prefix. The other uses C+ and also sends
' the reference fields iF*, iD* and iI*. Both follow the same order: open and check the port, send
' the customer header, send one record per grid row with its note lines, add an optional service
' charge, send "3", add an optional barcode and percentage discount, send numbered footer lines,
' then register payments or send "109". The shared PFNerror flag decides the final result, and
' BIO_Closeport is reached only on the success path.
Imports System.IO.Ports

Partial Public Class FiscalPrinters_TheFactory


    ''' <summary>
    ''' Reads DGVServ rows by column: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name,
    ''' and 12 to 14 note texts. Returns True only when PFNerror is False after the payment step.
    ''' </summary>
    Friend Function Pantum_Legal(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
                    clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String,
                    vendedor As String, Transporte As String, CajasBul As String,
                    MontosPagados() As Double, MontosPagadosDet() As String,
                    Mipago1 As Double,
                    mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, NmontoIGTF As Double) As Boolean

        ' Obji must hold a DataGridView. This conversion runs before the Try block, so a wrong
        ' object throws out of the method instead of reaching the Catch.
        Dim DGVServ As DataGridView = Obji
        Dim numlineascliente As Int16
        Dim numlineaspie As Int16
        Dim cantidadx As Double, precioUnit As Double

        Dim posx As Integer
        Dim Resp01 As Boolean
        Dim DevAlicuota0 As Char
        Dim Largo As Integer, Tpcarac As Integer, doctxt As String
        ' Largo caps item description text at 127 characters per printer line. Tpcarac, set to 40
        ' below, caps header and footer lines.
        Largo = 127
        doctxt = "F+"

        'PREPARACION DE MENSAJES SUPERIOR  Y DE COMPRADOR
        numlineascliente = 0
        BIO_Iniciopts()

        ' A True read status after opening counts as a port error. The ports are restarted once
        ' after 100 ms and checked again, and only that second check decides PFNerror.
        If BIO_GetReadStatus() = True Then
            PFNerror = True
            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()
            If BIO_GetReadStatus() = True Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        End If

        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If


        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(20)
        Try

            'IMPRESION DE DATOS DE CLIENTE

            Tpcarac = 40

            ' In VB a String compared to Nothing with <> treats Nothing as "", so an empty name or
            ' ID also skips the whole customer block.
            If clinti <> Nothing And cii <> Nothing Then
                ' The ID is cut to 30 characters before it is sent as the iR* field.
                Resp01 = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
                If Resp01 = False Then
                    BIO_CancelTR()
                    Return False
                End If

                ' The iS* field takes Tpcarac - 13 = 27 characters. A 35-character name sends
                ' characters 1 to 27 here and characters 28 to 35, uppercased, on the i00 line
                ' below.
                Resp01 = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, Tpcarac - 13), 50)
                If Resp01 = False Then
                    BIO_CancelTR()
                    Return False
                End If

                If clinti.Length > Tpcarac - 13 Then
                    Resp01 = SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), Tpcarac - 13 + 1, Tpcarac), 50)
                End If

                If diri <> Nothing Then
                    numlineascliente = numlineascliente + 1
                    ' The address takes 40 characters per line. Addresses longer than 40
                    ' characters continue from character 41 on the next numbered header line.
                    Resp01 = SendCmdToLast("i" & Format(numlineascliente, "00") & Microsoft.VisualBasic.Left(diri, Tpcarac), 50)
                    If diri.Length > Tpcarac Then
                        numlineascliente = numlineascliente + 1
                        Resp01 = SendCmdToLast("i" & Format(numlineascliente, "00") & Microsoft.VisualBasic.Mid(diri, Tpcarac + 1, Tpcarac), 50)
                    End If
                End If

                Dim linea As String = ""
                ' Phone and operator share one header line, for example "Tlf: 5551234 Operador:
                ' ANA". The line is cut to 40 characters, so a long operator name loses its end.
                If tili <> Nothing Then
                    linea = linea & "Tlf: " & tili & " "
                End If

                If OperadorDiariodeTurno <> "" Then
                    linea = linea & "Operador: " & OperadorDiariodeTurno
                End If

                If linea <> "" Then
                    numlineascliente = numlineascliente + 1
                    Resp01 = SendCmdToLast("i" & Format(numlineascliente, "00") & Microsoft.VisualBasic.Left(linea, Tpcarac), 50)
                End If

            End If

            System.Threading.Thread.Sleep(50)

            ' Resp01 from the address and phone lines is not checked, so only PFNerror can stop
            ' the method at this point.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            Dim cnt As Integer
            For cnt = 0 To DGVServ.Rows.Count - 1
                ' Tax names at DevTaxNameSTR indexes 0 to 3 map to codes "0" to "3", and index 5
                ' maps to "4". Any other value, index 4's name included, falls to "0".
                Select Case DGVServ.Item(5, cnt).Value
                    Case DevTaxNameSTR(0)
                        DevAlicuota0 = "0"
                    Case DevTaxNameSTR(1)
                        DevAlicuota0 = "1"
                    Case DevTaxNameSTR(2)
                        DevAlicuota0 = "2"
                    Case DevTaxNameSTR(3)
                        DevAlicuota0 = "3"
                    Case DevTaxNameSTR(5)
                        DevAlicuota0 = "4"
                    Case Else
                        DevAlicuota0 = "0"
                End Select

                precioUnit = DGVServ.Item(3, cnt).Value
                cantidadx = DGVServ.Item(0, cnt).Value
                ' pr1 is read only on the failure path below, where it is stored in TotalWorkBs.
                Dim pr1 As Double = precioUnit * cantidadx

                Dim linea As String = DGVServ.Item(2, cnt).Value
                ' With Fis1 set, the printed text becomes "|code|description", so the code is sent
                ' in front of the description.
                If Fis1 = True Then 'INFORMAR CODIGOS
                    linea = "|" & DGVServ.Item(1, cnt).Value.ToString & "|" & DGVServ.Item(2, cnt).Value
                End If

                ' A row with quantity zero or less is sent as a plain "@" text line, not as a sale
                ' record. No price or tax is registered for it.
                If DGVServ.Item(0, cnt).Value <= 0 Then
                    Resp01 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(linea, Largo), 50)
                Else
                    Dim preciox As String = Format(precioUnit, "0.00")
                    Dim strCantRec As String = Format(CDbl(DGVServ.Item(0, cnt).Value), "0.000")

                    ' Example: rate "1", price 12.5 and quantity 2 give "GF+112.50||2.000||"
                    ' followed by the description. The price uses two decimals and the quantity
                    ' three.
                    Dim strRecord As String = "G" + doctxt + DevAlicuota0 + preciox + "||" + strCantRec + "||" & Microsoft.VisualBasic.Left(ReemP(linea), Largo)
                    Dim NumIntentos As Integer = 0

                    Resp01 = SendCmdToLast(strRecord, 50)
                    ' Waits 50 ms per pass, for at most 15 passes (750 ms), sending the line again
                    ' while it fails. It leaves after the first pass when the send succeeded.
                    Do
                        System.Threading.Thread.Sleep(50)
                        NumIntentos = NumIntentos + 1
                        If Resp01 = False Then Resp01 = SendCmdToLast(strRecord, 50)
                    Loop Until (Resp01 = True) Or NumIntentos = 15

                    ' After 15 failed passes, the line total (12.50 × 2 = 25 in the example above)
                    ' is left in TotalWorkBs. The status is read and the transaction cancelled
                    ' before returning False.
                    If NumIntentos = 15 And Resp01 = False Then
                        TotalWorkBs = pr1
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False

                    End If

                End If

                ' With Fis3 set, description characters 128 to 254 go on a second "@" line.
                ' Anything beyond that is not printed.
                If Fis3 = True And linea.Length > Largo Then
                    Resp01 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(linea, Largo + 1, Largo), 50)
                End If

                'DESC
                If DGVServ.Item(12, cnt).Value <> "" Then
                    ' Appending "|" guarantees at least two parts, so RestD(1) always exists.
                    ' "5%|Descuento 5" prints "@*** Descuento 5". A value with no "|" prints "@***
                    ' " alone.
                    Dim RestD = Split(DGVServ.Item(12, cnt).Value & "|", "|")
                    Resp01 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(RestD(1), Largo), 50)
                End If
                'Recargo
                If DGVServ.Item(13, cnt).Value <> "" Then
                    Dim RestD = Split(DGVServ.Item(13, cnt).Value & "|", "|")
                    Resp01 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(RestD(1), Largo), 50)
                End If
                'Promo
                If DGVServ.Item(14, cnt).Value <> "" Then
                    Dim RestD = Split(DGVServ.Item(14, cnt).Value & "|", "|")
                    Resp01 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(RestD(1), Largo), 50)
                End If


            Next

            ' The service charge is sent as one more G record with rate code "0", price
            ' Tot_Recargo and "1" in the quantity slot. Example: prRec 10 and Tot_Recargo 25 give
            ' "GF+025.00||1||SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then
                Dim strRec As String
                Dim strPrec As String
                Dim IDAlic1 As String = "1"
                Dim PrecD As String = Format(CDbl(prRec), "0.00")
                Dim prec2 As String = Format(CDbl(Tot_Recargo), "0.00")
                strRec = "G" + doctxt + "0" + prec2 + "||" + IDAlic1 + "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & PrecD & " %)"), Largo)
                Resp01 = SendCmdToLast(strRec, 50)
                System.Threading.Thread.Sleep(90)
            End If

            ' "3" follows every item and charge line. It is the first send after the loop whose
            ' failure aborts the document.
            Resp01 = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)

            If Resp01 = False Then
                BIO_CancelTR()
                Return False
            End If


            'DESCUENTO
            If Fis5 Then
                ' The barcode is sent only when Fis5 and SIcodigobarra are both set and
                ' BIO_CodigoBarra returns non-empty text.
                If SIcodigobarra = True Then
                    Dim TextoBarcode As String = BIO_CodigoBarra(PedNum, "y")
                    If TextoBarcode <> "" Then
                        Resp01 = SendCmdToLast(TextoBarcode, 50)
                    End If
                End If
            End If
            ' The discount goes after "3" as a percentage, so prdes 5 sends "GP-*5.00". A failed
            ' discount cancels the whole document.
            If prdes > 0 Then
                Dim strDescP As String
                strDescP = Format(CDbl(prdes), "0.00")
                Resp01 = SendCmdToLast("GP-*" & strDescP, 50)
                System.Threading.Thread.Sleep(90)
                If Resp01 = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Credit sales show the due date, cut to 40 characters. Otherwise the text is
            ' "CONTADO".
            Dim textcond As String = "CONTADO"
            If Cond_pago = True Then
                textcond = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, Tpcarac)
            End If

            Dim linea1 As String
            linea1 = ""
            linea1 = "Pedido: " & PedNum & " " & textcond & " "

            ' numlineaspie starts at 0 as an Int16 default and is separate from the header
            ' counter. Footer lines are therefore numbered i01, i02 and so on, in the order they
            ' are sent.
            numlineaspie = numlineaspie + 1
            Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left(linea1, Tpcarac), 50)


            ' Names of two characters or fewer are left out. A Nothing vendedor or mensajeNuevo
            ' throws on .Length and ends in the Catch block.
            If vendedor.Length > 2 Then
                numlineaspie = numlineaspie + 1
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left("Vendedor: " & vendedor, Tpcarac), 50)
            End If

            linea1 = ""
            If CajasBul <> Nothing Then
                ' "Bultos: " plus the value is cut to 15 characters, leaving 7 for the count, plus
                ' a space (16). Transport gets Tpcarac - 16 = 24 characters, so the combined line
                ' fits in 40.
                linea1 = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                linea1 = linea1 & Microsoft.VisualBasic.Left("Transp: " & Transporte, Tpcarac - 16)
            End If

            ' linea1 stays empty when neither packages nor transport is given, and then no footer
            ' line is used.
            If linea1.Length > 1 Then
                numlineaspie = numlineaspie + 1
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left(linea1, Tpcarac), 50)
            End If

            If mensajeNuevo.Length > 2 Then
                numlineaspie = numlineaspie + 1
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, Tpcarac), 50)
            End If

            ' The dynamic message can take up to 80 characters over two footer lines. The second
            ' line starts at character 41.
            If FisMsgDynamic.Length > 2 Then
                numlineaspie = numlineaspie + 1
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, Tpcarac), 50)
                If FisMsgDynamic.Length > Tpcarac Then
                    numlineaspie = numlineaspie + 1
                    Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString, Tpcarac + 1, Tpcarac), 50)
                End If
            End If

            ' With Fis8 set, the text from ColetillaTasaCambioFiscal for MontoTotalPropio, cut to
            ' 40 characters, takes one more footer line.
            If Fis8 Then
                numlineaspie = numlineaspie + 1
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") &
                Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), Tpcarac), 50)
            End If


            ' Payments are registered for cash sales and for credit sales with a positive IGTF
            ' amount. A credit sale without IGTF is ended with "109" instead.
            If Cond_pago = True Then

                If NmontoIGTF > 0 Then

                    Resp01 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)

                Else
                    Resp01 = SendCmdToLast("109", 50) ' 109 PARA CERRAR
                    System.Threading.Thread.Sleep(50)
                End If

            Else
                Resp01 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If

            ' "199" is sent only when VlFlag50 equals 1, after the payment step.
            If VlFlag50 = 1 Then
                Resp01 = SendCmdToLast("199", 50)
            End If
            ' Resp01 from the footer and payment sends is not checked here, so the result rests on
            ' PFNerror alone. The port is closed only on success.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception
            ' Any exception inside the Try shows the message, cancels the transaction and leaves
            ' PFNerror True for later callers.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Follows the same steps as Pantum_Legal with the C+ record prefix. It always sends the
    ''' customer ID and name, adds the iF*, iD* and iI* fields, prints the address on one line only,
    ''' and starts the footer with an ID line.
    ''' </summary>
    Friend Function Pantum_LegNotaCr(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
                   clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String,
                   vendedor As String, Transporte As String, CajasBul As String,
                   MontosPagados() As Double, MontosPagadosDet() As String,
                   Mipago1 As Double,
                   mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean
        Dim DGVServ As DataGridView = Obji
        Dim numlineascliente As Int16
        Dim numlineaspie As Int16
        Dim cantidadx As Double, precioUnit As Double

        Dim posx As Integer
        Dim Resp01 As Boolean
        Dim DevAlicuota0 As Char
        Dim Largo As Integer, Tpcarac As Integer, doctxt As String
        Largo = 127
        doctxt = "C+"

        'PREPARACION DE MENSAJES SUPERIOR  Y DE COMPRADOR
        numlineascliente = 0
        BIO_Iniciopts()
        ' Checks the status only once, with no port restart. A True status sets PFNerror, and the
        ' method returns after BIO_Checkflagf21.
        If BIO_GetReadStatus() = True Then
            PFNerror = True
        End If

        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try

            'IMPRESION DE DATOS DE CLIENTE

            Tpcarac = 40

            'INICIO DE DATOS CLIENTE
            If clinti = "" Then
                ' Empty or Nothing values become "No Aplica", so the iR* and iS* commands are
                ' always sent and can always be checked.
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If

            Resp01 = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Resp01 = False Then
                BIO_CancelTR()
                Return False
            End If

            Resp01 = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, Tpcarac - 13), 50)
            If Resp01 = False Then
                BIO_CancelTR()
                Return False
            End If

            If clinti.Length > Tpcarac - 13 Then
                Resp01 = SendCmdToLast("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), Tpcarac - 13 + 1, Tpcarac), 50)
            End If

            If serialprt1 = "" Then
                ' An empty serial is sent as "N/A" in the iI* field below.
                serialprt1 = "N/A"
            End If

            ' nota1 is cut to 15 characters. Failures here and in the next two fields only set
            ' PFNerror, and the check after the header acts on it.
            Resp01 = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)
            If Resp01 = False Then
                PFNerror = True
            End If

            ' The field joins the first 6 and last 2 characters of nota2, so "ABCDEFGHIJ" sends
            ' "ABCDEFIJ". A 4-character "ABCD" sends "ABCDCD" because the two parts overlap.
            Resp01 = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)
            If Resp01 = False Then
                PFNerror = True
            End If

            ' The serial is cut to 32 characters.
            Resp01 = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)
            If Resp01 = False Then
                PFNerror = True
            End If

            If diri <> Nothing Then
                numlineascliente = numlineascliente + 1
                ' Unlike the other method, an address over 40 characters is cut and not continued
                ' on a second line.
                Resp01 = SendCmdToLast("i" & Format(numlineascliente, "00") & Microsoft.VisualBasic.Left(diri, Tpcarac), 50)
            End If

            Dim linea As String = ""
            If tili <> Nothing Then
                linea = linea & "Tlf: " & tili & " "
            End If

            If OperadorDiariodeTurno <> "" Then
                linea = linea & "Operador: " & OperadorDiariodeTurno
            End If

            If linea <> "" Then
                numlineascliente = numlineascliente + 1
                Resp01 = SendCmdToLast("i" & Format(numlineascliente, "00") & Microsoft.VisualBasic.Left(linea, Tpcarac), 50)
            End If

            System.Threading.Thread.Sleep(50)

            ' Stops here when the port check or any of the iF*, iD* or iI* sends failed.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            Dim cnt As Integer
            ' Tax codes, item records and note lines are built exactly as in Pantum_Legal, but the
            ' sale records carry the C+ prefix.
            For cnt = 0 To DGVServ.Rows.Count - 1
                Select Case DGVServ.Item(5, cnt).Value
                    Case DevTaxNameSTR(0)
                        DevAlicuota0 = "0"
                    Case DevTaxNameSTR(1)
                        DevAlicuota0 = "1"
                    Case DevTaxNameSTR(2)
                        DevAlicuota0 = "2"
                    Case DevTaxNameSTR(3)
                        DevAlicuota0 = "3"
                    Case DevTaxNameSTR(5)
                        DevAlicuota0 = "4"
                    Case Else
                        DevAlicuota0 = "0"
                End Select

                precioUnit = DGVServ.Item(3, cnt).Value
                cantidadx = DGVServ.Item(0, cnt).Value
                Dim pr1 As Double = precioUnit * cantidadx

                Dim lineaart As String = DGVServ.Item(2, cnt).Value
                If Fis1 = True Then 'INFORMAR CODIGOS
                    lineaart = "|" & DGVServ.Item(1, cnt).Value.ToString & "|" & DGVServ.Item(2, cnt).Value
                End If

                If DGVServ.Item(0, cnt).Value <= 0 Then
                    Resp01 = SendCmdToLast("@" & Microsoft.VisualBasic.Left(lineaart, Largo), 50)
                Else
                    Dim preciox As String = Format(precioUnit, "0.00")
                    Dim strCantRec As String = Format(CDbl(DGVServ.Item(0, cnt).Value), "0.000")

                    Dim strRecord As String = "G" + doctxt + DevAlicuota0 + preciox + "||" + strCantRec + "||" & Microsoft.VisualBasic.Left(ReemP(lineaart), Largo)
                    Dim NumIntentos As Integer = 0

                    Resp01 = SendCmdToLast(strRecord, 50)
                    Do
                        System.Threading.Thread.Sleep(50)
                        NumIntentos = NumIntentos + 1
                    Loop Until (Resp01 = True) Or NumIntentos = 15

                    If NumIntentos = 15 And Resp01 = False Then
                        TotalWorkBs = pr1
                        BIO_GetReadStatus()
                        BIO_CancelTR()

                    End If

                End If

                If Fis3 = True And lineaart.Length > Largo Then
                    Resp01 = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(lineaart, Largo + 1, Largo), 50)
                End If

                'DESC
                If DGVServ.Item(12, cnt).Value <> "" Then
                    Dim RestD = Split(DGVServ.Item(12, cnt).Value & "|", "|")
                    Resp01 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(RestD(1), Largo), 50)
                End If
                'Recargo
                If DGVServ.Item(13, cnt).Value <> "" Then
                    Dim RestD = Split(DGVServ.Item(13, cnt).Value & "|", "|")
                    Resp01 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(RestD(1), Largo), 50)
                End If
                'Promo
                If DGVServ.Item(14, cnt).Value <> "" Then
                    Dim RestD = Split(DGVServ.Item(14, cnt).Value & "|", "|")
                    Resp01 = SendCmdToLast("@*** " & Microsoft.VisualBasic.Left(RestD(1), Largo), 50)
                End If


            Next

            ' The service charge line matches the other method's, for example
            ' "GC+025.00||1||SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then
                Dim strRec As String
                Dim strPrec As String
                Dim IDAlic1 As String = "1"
                Dim PrecD As String = Format(CDbl(prRec), "0.00")
                Dim prec2 As String = Format(CDbl(Tot_Recargo), "0.00")
                strRec = "G" + doctxt + "0" + prec2 + "||" + IDAlic1 + "||" & Microsoft.VisualBasic.Left(ReemP("SERVICIO (" & PrecD & " %)"), Largo)
                Resp01 = SendCmdToLast(strRec, 50)
                System.Threading.Thread.Sleep(90)
            End If

            Resp01 = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)

            If Resp01 = False Then
                BIO_CancelTR()
                Return False
            End If
            'DESCUENTO
            If Fis5 Then
                If SIcodigobarra = True Then
                    Dim TextoBarcode As String = BIO_CodigoBarra(PedNum, "y")
                    If TextoBarcode <> "" Then
                        Resp01 = SendCmdToLast(TextoBarcode, 50)
                    End If
                End If
            End If
            If prdes > 0 Then
                Dim strDescP As String
                strDescP = Format(CDbl(prdes), "0.00")
                Resp01 = SendCmdToLast("GP-*" & strDescP, 50)
                System.Threading.Thread.Sleep(90)
                If Resp01 = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            Dim textcond As String = "CONTADO"
            If Cond_pago = True Then
                textcond = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, Tpcarac)
            End If

            Dim linea1 As String

            ' This line is the first footer line, and vendor and later lines follow it on the
            ' same footer counter.
            linea1 = Microsoft.VisualBasic.Left("ID UNICO: " & PedNum, Tpcarac)

            numlineaspie = numlineaspie + 1
            ' PedNum 345 gives the command "i01ID UNICO: 345".
            Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left(linea1, Tpcarac), 50)

            If vendedor.Length > 2 Then
                numlineaspie = numlineaspie + 1
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left("Vendedor: " & vendedor, Tpcarac), 50)
            End If

            linea1 = ""
            If CajasBul <> Nothing Then
                linea1 = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                linea1 = linea1 & Microsoft.VisualBasic.Left("Transp: " & Transporte, Tpcarac - 16)
            End If

            If linea1.Length > 1 Then
                numlineaspie = numlineaspie + 1
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left(linea1, Tpcarac), 50)
            End If

            If mensajeNuevo.Length > 2 Then
                numlineaspie = numlineaspie + 1
                ' Unlike the other method, the message is uppercased before it is cut to 40
                ' characters.
                Resp01 = SendCmdToLast("i" & Format(numlineaspie, "00") & Microsoft.VisualBasic.Left(mensajeNuevo.ToUpper, Tpcarac), 50)
            End If
            ' Payment and closing follow the same three cases as in Pantum_Legal.
            If Cond_pago = True Then

                If NmontoIGTF > 0 Then

                    Resp01 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)

                Else
                    Resp01 = SendCmdToLast("109", 50) ' 109 PARA CERRAR
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                Resp01 = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If

            If VlFlag50 = 1 Then
                Resp01 = SendCmdToLast("199", 50)
            End If
            ' As in the other method, PFNerror alone picks the result, and the port is closed only
            ' on success.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception
            ' Exceptions are handled the same way as in Pantum_Legal: message box, cancel,
            ' PFNerror set to True.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

End Class
