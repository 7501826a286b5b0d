#Region "Imports"
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Imports Hotel.ModComprobarBD
Imports Hotel.Mensajes
Imports Hotel.Conexion
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DFiscalCOM
Imports Hotel.Funciones.Edo_Habitacion
Imports Hotel.Funciones.Facturar
Imports System.Web
Imports System.Web.UI
Imports System.Net.Mail
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports Hotel.ModMain.Loyalty
Imports Hotel.ModRestaurant.Catalogo

Imports Hotel.FiscalPrinters_TheFactory
Imports Hotel.FiscalPrinters_TheFactory.ModTheFactory

Imports System.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Serialization
Imports System.Net.Security

#End Region

Partial Public Class FiscalPrinters_TheFactory
#Region "FiscalPrint280"

#Region "FiscalPrint280"


#Region "281B Legal"

    ''' <summary>
    ''' Prints a sales invoice in this order: customer header lines, items, surcharge, subtotal "3",
    ''' barcode, discount, footer lines, then payment. Returns True only if PFNerror is still False
    ''' at the end. The port is closed only on that path.
    ''' </summary>
    Friend Function BIO_280_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim Ava As DataGridView = Obji
        Dim montoIVa, Montu, Mipago As Double
        Dim Imp_tx As Char
        Dim timeoutpolicy As Boolean
        Dim SL As Short
        Dim SLPie As Short
        Dim Long_max_linea As Integer = 120

        'iniciamos las opts y enviamos a poner la impresora en receive listening las pruebas cajones y barras tambien
        BIO_Iniciopts()
        ' A True status before anything is sent sets the error flag, so the document is cancelled
        ' before it starts. This method never clears PFNerror, so an earlier error also stops it
        ' here.
        If BIO_GetReadStatus() Then PFNerror = True

        ' si la impresora esta lista para vender, continuamos respondiendo para que se enceud con el llamado en MODEMAIN
        BIO_Checkflagf21()
        ' Short pause after the flag check so the printer can answer before PFNerror is read.
        Threading.Thread.Sleep(10)

        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Dim longmax2l As Integer = 40

        Try

            'datos del cliente
            If clinti <> Nothing And cii <> Nothing Then

                'Poner Rif del Cliente
                timeoutpolicy = SendCmdToLast("iR*" + Left(cii, 30), 50)

                If timeoutpolicy = False Then
                    BIO_CancelTR()
                    Return False
                End If
                ' Sino trajo ya como 25 o 30 caracteres el nombre, enviarlo en 2 renglones este Max de 40, 
                'NOTA: no es obligatorio hacerlo en 2 renglones, hay impresoras que si validan el max de 40 carac y truncan o dan error de longitud, pero a veses cuando el nombre es muy largo en una sola l;inea peude salirse
                timeoutpolicy = SendCmdToLast("iS*" + Left(clinti, longmax2l - 13), 50)
                If timeoutpolicy = False Then
                    BIO_CancelTR()
                    Return False
                End If

                ' The name is split at 27 characters (40 - 13). For a 50-character name,
                ' characters 1-27 go with iS* and 28-50 go uppercased on line i00. This send's
                ' result is not checked.
                If clinti.Length > (longmax2l - 13) Then timeoutpolicy = SendCmdToLast("i00" + Mid(UCase(clinti), longmax2l - 13 + 1, longmax2l), 50)

                ' In VB, comparing a string with Nothing treats Nothing as "", so an empty address
                ' is skipped too.
                If diri <> Nothing Then
                    SL += 1
                    timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(diri, longmax2l), 50)
                    ' The second address line carries characters 41-80. Anything past 80 is not
                    ' printed.
                    If diri.Length > longmax2l Then
                        SL += 1
                        timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Mid(diri, longmax2l + 1, longmax2l), 50)
                    End If
                End If

                If tili <> Nothing Then
                    SL += 1
                    timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left("Tlf: " + tili, longmax2l), 50)
                End If

                ' se imprime el mensaje que tiene configurado en la adm. de su impresora, si tiene mensaje, luego despues se manda el Solicitado
            End If


            Dim MIfiscal1 As String = ""
            MIfiscal1 = Left(mensajeNuevo, longmax2l)
            SL += 1
            timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(MIfiscal1, longmax2l), 50)


            'envio vendedor 
            MIfiscal1 = ""
            SL += 1
            ' The line number is used even when the vendor is 2 characters or fewer. In that case
            ' an empty line is sent with that number.
            If vendedor.Length > 2 Then MIfiscal1 += Left("Vend: " + vendedor, longmax2l)
            timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(MIfiscal1, longmax2l), 50)

            MIfiscal1 = Left("ID UNICO: " & PedNum, longmax2l)
            SL += 1
            timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(MIfiscal1, longmax2l), 50)


            'enviamos el Transporte
            MIfiscal1 = ""
            If Transporte <> "" Then MIfiscal1 += Left("Huesped: " + Transporte + " " + CajasBul, longmax2l)
            ' The guest line is only sent when Transporte was not empty.
            If MIfiscal1.Length > 1 Then
                SL += 1
                timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(MIfiscal1, longmax2l), 50)
            End If

            ' enviamos la condicion de pago
            If SL < 9 Then
                SL += 1
                timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(MIfiscal1, longmax2l), 50)
                If Cond_pago = True Then
                    timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left("VENTA A CREDITO, Vence: " + FechaVence, longmax2l), 50)
                Else
                    timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left("VENTA DE CONTADO", longmax2l), 50)
                End If
            End If


            'traer linea por linea del grid en factura de restaurante.
            Threading.Thread.Sleep(50)
            ' Abort before any item is sent if the error flag was set during the header.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If


            Dim i As Integer
            For i = 0 To Ava.Rows.Count - 1
                ' Tax column 5 maps DevTaxNameSTR(0) to " ", (1) to "!", (2) to a double quote,
                ' and (3) to (5) all to "#". An unknown name falls back to " ", the same as index
                ' 0.
                If Ava.Item(5, i).Value = DevTaxNameSTR(0) Then
                    Imp_tx = " "
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(1) Then
                    Imp_tx = "!"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(2) Then
                    Imp_tx = Chr(34)
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(3) Then
                    Imp_tx = "#"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(4) Then
                    Imp_tx = "#"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(5) Then
                    Imp_tx = "#"
                Else
                    Imp_tx = " "
                End If

                ' Column 3 is the unit price and column 0 the quantity. montoIVa is only used for
                ' TotalWorkBs.
                Montu = CDbl(Ava.Item(3, i).Value)
                montoIVa = CDbl(Montu * CDbl(Ava.Item(0, i).Value))

                'trae el codigo, el serial
                Dim MonPro As String
                MonPro = Ava.Item(2, i).Value
                ' With Fis1, the column 1 code is put in front of the description, joined by "-".
                If Fis1 = True Then MonPro = Ava.Item(1, i).Value.ToString + "-" & Ava.Item(2, i).Value ' codigo y producto

                ' envia el item al fiscal
                Mipago = Montu

                ' Rows with quantity zero or less go out as "@" text lines, not as sale items.
                If CDbl(Ava.Item(0, i).Value) <= 0 Then
                    timeoutpolicy = SendCmdToLast("@" + Left(MonPro, Long_max_linea), 50)
                Else
                    ' Separators are stripped so each field is digits only. A quantity of 2.5
                    ' formats as 00002.500 and is sent as 00002500: five integer and three decimal
                    ' digits.
                    Dim MboS As String = Replace(Replace(Format(Mipago, IdBsFormat), ",", ""), ".", "")
                    Dim MboU As String = Replace(Replace(Format(CDbl(Ava.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                    Dim MbosU As String = Imp_tx + MboS + MboU + Left(ReemP(MonPro), Long_max_linea)
                    Dim timeoutpolic As Integer = 0
                    ' The item is sent again on each pass, up to 15 times 50 ms apart, until the
                    ' printer accepts it.
                    Do
                        timeoutpolicy = SendCmdToLast(MbosU, 50)
                        Threading.Thread.Sleep(50)
                        timeoutpolic += 1
                    Loop While Not (timeoutpolicy = True Or timeoutpolic = 15)
                    ' On failure the document is cancelled here and no further rows are sent.
                    If timeoutpolic = 15 And timeoutpolicy = False Then
                        TotalWorkBs = montoIVa
                        Dim Abb As Boolean = BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' imprime lo del nombre del prod (como descri, si es mas de 40 carac, imprime 2 renglones, ptro metodo para e 3 renglones) atentos con q ya  haya usado el 2 renglones
                If Fis3 = True And MonPro.Length > Long_max_linea Then
                    ' With Fis3, characters 121-240 of the description follow as an "@" text line.
                    timeoutpolicy = SendCmdToLast("@" + Mid(MonPro, Long_max_linea + 1, Long_max_linea), 50)
                End If

                ' si se necesita poner un mensajito en la casilla de serales para imprimir en parte de abajo 
                ' se Pone el vendedor en 2 casillas, atencion...
                If (Ava.Item(12, i).Value) <> "" Then
                    ' Appending "|" makes sure index 1 exists. "A|B" prints "*** B". A value with
                    ' no "|" prints "*** " alone.
                    Dim txParti() As String = Split(Ava.Item(12, i).Value & "|", "|")
                    Dim Mf1 As String = ""
                    Mf1 = "*** " + Left(txParti(1), Long_max_linea)
                    timeoutpolicy = SendCmdToLast("@" + Mf1, 50)
                End If

                ' Same rule as column 12, for column 13.
                If (Ava.Item(13, i).Value) <> "" Then
                    Dim txParti() As String = Split(Ava.Item(13, i).Value & "|", "|")
                    Dim Mf1 As String = ""
                    Mf1 = "*** " + Left(txParti(1), Long_max_linea)
                    timeoutpolicy = SendCmdToLast("@" + Mf1, 50)
                End If

                ' Same rule as column 12, for column 14.
                If (Ava.Item(14, i).Value) <> "" Then
                    Dim txParti() As String = Split(Ava.Item(14, i).Value & "|", "|")
                    Dim Mf1 As String = ""
                    Mf1 = "*** " + Left(txParti(1), Long_max_linea)
                    timeoutpolicy = SendCmdToLast("@" + Mf1, 50)
                End If


            Next

            ' si hay recargos se pone en ceros y en dolarls, ya q ,estos se manejan en el sistema, no en fiscal.
            ' se acentua centimos, se ponen 5 ceros por el 1 y 3 ceros por los centimos
            If Tot_Recargo > 0 Then
                ' The surcharge is sent as one item with tax code " " and quantity 1. prRec 10
                ' shows as "SERVICIO (10.00 %)".
                Dim MboS As String = Format(CDbl(prRec), "00.00")
                Dim MboU As String = Format(Tot_Recargo, IdBsFormat)
                Dim MboV As String = Format(1, "00000.000")
                timeoutpolicy = SendCmdToLast(" " + Replace(Replace(MboU, ",", ""), ".", "") + Replace(Replace(MboV, ",", ""), ".", "") + "SERVICIO (" + MboS + " %)", 50)
                Threading.Thread.Sleep(50)
            End If

            'imprime el cierre de la transaccion
            timeoutpolicy = SendCmdToLast("3", 50)
            ' The subtotal must be accepted before barcode, discount and payment. A failure
            ' cancels the document.
            Threading.Thread.Sleep(50)
            If timeoutpolicy = False Then
                BIO_CancelTR()
                Return False
            End If

            ' The barcode is printed only when both Fis5 and SIcodigobarra are set and
            ' BIO_CodigoBarra returns a command.
            If Fis5 = True Then
                If SIcodigobarra = True Then
                    'iO codigo de barras
                    Dim TModbar As String = BIO_CodigoBarra(PedNum, "y")
                    If TModbar <> "" Then timeoutpolicy = SendCmdToLast(TModbar, 50)
                End If
            End If

            ' Colocamos el descuento, luego de generar el subtotal como lo pide el fiscal
            If prdes > 0 Then
                ' se coloca el descuento si lo hay
                Dim MboS As String = Format(CDbl(prdes), "00.00")
                ' The discount percentage goes after the subtotal as two integer and two decimal
                ' digits, with any comma removed.
                timeoutpolicy = SendCmdToLast("p-" + Replace(MboS, ",", ""), 50)
                Threading.Thread.Sleep(50)
                If timeoutpolicy = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If mensajeNuevo.Length > 2 Then
                ' Footer lines keep their own counter, starting again at 01, separate from the
                ' header's SL.
                SLPie += 1
                timeoutpolicy = SendCmdToLast("i" + Format(SLPie, "00") + Left(nota1, longmax2l), 50)
            End If

            If ModMain.FisMsgDynamic.Length > 2 Then

                SLPie += 1
                timeoutpolicy = SendCmdToLast("i" + Format(SLPie, "00") + Left(ModMain.FisMsgDynamic.ToString(), longmax2l), 50)

                ' Messages longer than 40 characters continue on a second footer line with
                ' characters 41-80.
                If ModMain.FisMsgDynamic.Length > longmax2l Then

                    SLPie += 1
                    timeoutpolicy = SendCmdToLast("i" + Format(SLPie, "00") + Mid(ModMain.FisMsgDynamic.ToString(), longmax2l + 1, longmax2l), 50)

                End If

            End If


            If Fis8 = True Then
                'Coletilla mandar cambio de Tasa, esto al final de los Renglones.. antes de mandar mario de pagos.
                SLPie += 1
                ' The exchange-rate note is the last footer line, sent just before payment.
                timeoutpolicy = SendCmdToLast("i" + Format(SLPie, "00") + Left(ModMain.ColetillaTasaCambioFiscal(MontoTotalPropio, 0), longmax2l), 50)
            End If

            ' bifurcacion de pago en efectivo o con transferencia bancaria y bs.
            If Cond_pago = True Then
                ' A credit sale closes with "109" instead of the payment breakdown. Neither
                ' branch's result is checked here; success is decided by PFNerror.
                timeoutpolicy = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
            Else
                timeoutpolicy = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Threading.Thread.Sleep(50)
            End If

            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                ' On error, the document is cancelled only if the status read returns True.
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            ' Any exception cancels the document and leaves PFNerror set for the caller.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ' nota de credito
    Friend Function BIO_280_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        ' Prints a credit note against an earlier invoice. Item and surcharge commands carry a
        ' leading "d", and the tax codes are digits. Name and RIF are always sent, falling back to
        ' "No Aplica".
        Dim Ava As DataGridView = Obji
        Dim montoIVa, Montu, Mipago As Double
        Dim Imp_tx As Char
        Dim timeoutpolicy As Boolean
        Dim SL As Short
        Dim SLPie As Short
        Dim Long_max_linea As Integer = 120

        'iniciamos las opts y enviamos a poner la impresora en receive listening las pruebas cajones y barras tambien
        BIO_Iniciopts()
        If BIO_GetReadStatus() Then PFNerror = True

        ' si la impresora esta lista para vender, continuamos respondiendo para que se enceud con el llamado en MODEMAIN
        BIO_Checkflagf21()
        Threading.Thread.Sleep(10)

        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Dim longmax2l As Integer = 40

        Try

            'datos del cliente
            If clinti = "" Then clinti = "No Aplica"
            ' = "" is also True for Nothing in VB, so a missing value gets the fallback as well.
            If cii = "" Then cii = "No Aplica"

            timeoutpolicy = SendCmdToLast("iS*" + Left(clinti, longmax2l - 13), 50)

            If timeoutpolicy = False Then
                BIO_CancelTR()
                Return False
            End If

            timeoutpolicy = SendCmdToLast("iR*" + Left(cii, 30), 50)

            If timeoutpolicy = False Then
                BIO_CancelTR()
                Return False
            End If


            If timeoutpolicy = False Then
                BIO_CancelTR()
                Return False
            End If

            ' The printer serial gets the same fallback so iI* is never sent empty.
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' 
            ' NOTA DE CREDITO VARIABLES A FACTURA
            ' 1. SERIAL DE LA IMPRESORA
            ' 2. SERIAL DE LA FACTURA
            ' SERIAL AFECTADO Y PRECIO DE LA FACTURA
            ' FECHA EMITE FACTURA AFECTADA
            ' 

            ' envio factura afectada 
            timeoutpolicy = SendCmdToLast("iF*" + Left(nota1, 15), 50)
            ' A failed iF*, iI* or iD* only marks PFNerror. The document is then cancelled at the
            ' check after the header, before any item is sent.
            If timeoutpolicy = False Then PFNerror = True

            ' envio serial de la impresora (el recibe puede ser 56 pero solo imprime 32)
            timeoutpolicy = SendCmdToLast("iI*" + Left(serialprt1, 32), 50)
            If timeoutpolicy = False Then PFNerror = True

            ' envio la fecha de la factura
            timeoutpolicy = SendCmdToLast("iD*" + Left(nota2, 6) + Right(nota2, 2), 50)
            ' The date sent above keeps only the first six and last two characters of nota2.
            If timeoutpolicy = False Then PFNerror = True

            Dim MIfiscal1 As String = ""
            ' On a credit note, the unique ID is the first numbered header line, 01.
            MIfiscal1 = Left("ID UNICO: " & PedNum, longmax2l)
            SL += 1
            timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(MIfiscal1, longmax2l), 50)

            If diri <> Nothing Then
                SL += 1
                timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left(diri, longmax2l), 50)
                If diri.Length > longmax2l Then
                    SL += 1
                    timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Mid(diri, longmax2l + 1, longmax2l), 50)
                End If
            End If

            If tili <> Nothing Then
                SL += 1
                timeoutpolicy = SendCmdToLast("i" + Format(SL, "00") + Left("Tlf: " + tili, longmax2l), 50)
            End If

            Threading.Thread.Sleep(50)
            ' Abort before any item if any of the affected-invoice sends failed.
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If


            Dim i As Integer
            For i = 0 To Ava.Rows.Count - 1
                ' DevTaxNameSTR(0) to (2) map to digits 0 to 2, and (3) to (5) all map to 3. An
                ' unknown name falls back to 0.
                If Ava.Item(5, i).Value = DevTaxNameSTR(0) Then
                    Imp_tx = "0"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(1) Then
                    Imp_tx = "1"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(2) Then
                    Imp_tx = "2"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(3) Then
                    Imp_tx = "3"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(4) Then
                    Imp_tx = "3"
                ElseIf Ava.Item(5, i).Value = DevTaxNameSTR(5) Then
                    Imp_tx = "3"
                Else
                    Imp_tx = "0"
                End If

                Montu = CDbl(Ava.Item(3, i).Value)
                montoIVa = CDbl(Montu * CDbl(Ava.Item(0, i).Value))

                Dim MonPro As String
                MonPro = Ava.Item(2, i).Value
                If Fis1 = True Then MonPro = Ava.Item(1, i).Value.ToString + "-" & Ava.Item(2, i).Value ' codigo y producto

                ' envia el item al fiscal
                Mipago = Montu

                If CDbl(Ava.Item(0, i).Value) <= 0 Then
                    timeoutpolicy = SendCmdToLast("@" + Left(MonPro, Long_max_linea), 50)
                Else

                    Dim MboS As String = Replace(Replace(Format(Mipago, IdBsFormat), ",", ""), ".", "")
                    Dim MboU As String = Replace(Replace(Format(CDbl(Ava.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' The "d" prefix makes each item a credit-note line. Fields are the same as on
                    ' the invoice: tax, price digits, eight quantity digits, description.
                    Dim MbosU As String = "d" + Imp_tx + MboS + MboU + Left(ReemP(MonPro), Long_max_linea)
                    Dim timeoutpolic As Integer = 0
                    Do
                        timeoutpolicy = SendCmdToLast(MbosU, 50)
                        Threading.Thread.Sleep(50)
                        timeoutpolic += 1
                    Loop While Not (timeoutpolicy = True Or timeoutpolic = 15)
                    If timeoutpolic = 15 And timeoutpolicy = False Then
                        TotalWorkBs = montoIVa
                        Dim Abb As Boolean = BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' imprime lo del nombre del prod (como descri, si es mas de 40 carac, imprime 2 renglones, ptro metodo para e 3 renglones) atentos con q ya  haya usado el 2 renglones
                If Fis3 = True And MonPro.Length > Long_max_linea Then
                    timeoutpolicy = SendCmdToLast("@" + Mid(MonPro, Long_max_linea + 1, Long_max_linea), 50)
                End If

            Next


            ' si hay recargos se pone en ceros y en dolarls, ya q ,estos se manejan en el sistema, no en fiscal.
            ' se acentua centimos, se ponen 5 ceros por el 1 y 3 ceros por los centimos
            If Tot_Recargo > 0 Then
                Dim MboS As String = Format(CDbl(prRec), "00.00")
                Dim MboU As String = Format(Tot_Recargo, IdBsFormat)
                Dim MboV As String = Format(1, "00000.000")
                ' The surcharge goes as a credit line with tax digit 0 and quantity 1.
                timeoutpolicy = SendCmdToLast("d0" + Replace(Replace(MboU, ",", ""), ".", "") + Replace(Replace(MboV, ",", ""), ".", "") + "SERVICIO (" + MboS + " %)", 50)
                Threading.Thread.Sleep(50)
            End If


            'imprime el cierre de la transaccion
            timeoutpolicy = SendCmdToLast("3", 50)
            Threading.Thread.Sleep(50)
            If timeoutpolicy = False Then
                BIO_CancelTR()
                Return False
            End If

            If Fis5 = True Then
                If SIcodigobarra = True Then
                    'codigo de barras
                    Dim TModbar As String = BIO_CodigoBarra(PedNum, "y")
                    If TModbar <> "" Then timeoutpolicy = SendCmdToLast(TModbar, 50)
                End If
            End If

            ' Colocamos el descuento, luego de generar el subtotal como lo pide el fiscal
            If prdes > 0 Then
                ' se coloca el descuento si lo hay
                Dim MboS As String = Format(CDbl(prdes), "00.00")
                timeoutpolicy = SendCmdToLast("p-" + Replace(MboS, ",", ""), 50)
                Threading.Thread.Sleep(50)
                If timeoutpolicy = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' On the credit note, the footer prints mensajeNuevo itself.
            If mensajeNuevo.Length > 2 Then
                SLPie += 1
                timeoutpolicy = SendCmdToLast("i" + Format(SLPie, "00") + Left(mensajeNuevo, longmax2l), 50)
            End If

            If Cond_pago = True Then
                timeoutpolicy = SendCmdToLast("109", 50)
                Threading.Thread.Sleep(50)
            Else
                timeoutpolicy = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, 0)
                Threading.Thread.Sleep(50)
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
#End Region

#End Region

End Class
