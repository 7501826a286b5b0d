' Prints fiscal documents on a Bematech printer from the rows of a DataGridView: one method issues
' a credit note, the other a sales coupon or invoice. Both follow the same fixed sequence: check
' the printer with BM_Papel and call BM_AnularCupon, open the document, send one item per grid
' row, add an optional surcharge line, start the closing, register payment, and finish with a
' footer built from pieces cut to 38 characters. The shared PFNerror flag carries the error state
' between steps and is left True whenever a method returns False. Inside each Try block, every
' detected failure calls BM_AnularCupon before returning False.
Imports System.IO.Ports

Imports System.Text

Partial Public Class FiscalPrinters_Bematech

    ''' <summary>
    ''' Issues a credit note. The discount percentage prdes is taken off each item price before the
    ''' item is sent, so the closing needs no discount command and the discount appears only as a
    ''' footer line. The method returns True only when the footer closing call returns 1.
    ''' </summary>
    Friend Function BM_LegNotaCrDepreciada(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' Obji must hold a DataGridView; the implicit conversion runs before the Try, so a wrong
        ' type throws straight to the caller with no message and no cancel.
        Dim Rows1 As DataGridView = Obji
        Dim Pami As Double
        Dim msgFiscal As New StringBuilder
        Dim ccond As String

        PFNerror = False
        Dim Resp As Integer
        Dim ivaTipo As String
        ' A False from BM_Papel is the only way this method refuses to start; when it is True,
        ' BM_AnularCupon is called before anything is opened.
        Dim Pap1 As Boolean = BM_Papel()
        If Pap1 Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        ' Returns before any document is opened, so there is nothing to cancel at this point.
        If PFNerror Then 'SI NO RESPONDE LA IMPRESORA....
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If
        Pap1 = False
        Resp = 0
        ' FechaVence is split by position: the first two characters, characters four and five, and
        ' the last two after trimming. Text laid out as dd/mm/yyyy therefore yields dd, mm and yy;
        ' the three fixed strings that follow are passed unchanged alongside them.
        Dim x01 As String = Left(FechaVence.ToString, 2)
        Dim x02 As String = Mid(FechaVence.ToString, 4, 2)
        Dim x03 As String = Right(Trim(FechaVence.ToString), 2)
        Dim xf As String = "12"
        Dim xh As String = "00"
        Dim xs As String = "00"
        ' Any result other than 1 returns False at once, with no message and no BM_AnularCupon.
        Resp = Bematech_FI_AbreNotaDeCredito(clinti, serialprt1, cii, x01, x02, x03, xf, xh, xs, nota1)
        If Resp <> 1 Then
            PFNerror = True
            Return False
        End If
        ' Called only after the note has opened, and outside the Try, so an exception here reaches
        ' the caller rather than the cancel handler below.
        BM_NumeroNC()
        Try
            Dim moneda As String
            Dim I As Integer
            ' Rows are sent in grid order with one printer call each; Visual Basic evaluates the
            ' upper bound once, when the loop starts.
            For I = 0 To Rows1.Rows.Count - 1

                ' The tax name in column 5 selects the code sent to the printer. Indexes 0, 1, 2,
                ' 3 and 5 of DevTaxNameSTR are checked in turn, and the three rates go out as text
                ' formatted 00.00. Any other name, including index 4, falls back to II.
                If Rows1.Item(5, I).Value = DevTaxNameSTR(0) Then 'SIN IVA
                    ivaTipo = "II"
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(1) Then
                    ivaTipo = Format(Iva1, "00.00")
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(2) Then
                    ivaTipo = Format(Iva2, "00.00")
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(3) Then
                    ivaTipo = Format(Iva3, "00.00")
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(5) Then 'EXCENTO
                    ivaTipo = "PP"
                Else
                    ivaTipo = "II" 'sin iva
                End If
                Pami = Rows1.Item(3, I).Value
                ' With a price of 100 and a prdes of 10, o1 is 10 and the item goes out at 90;
                ' each step passes through My_Formati with decTot. A prdes of 0 leaves the price
                ' unchanged.
                Dim o1 As Double = CDbl(My_Formati(Pami * prdes / 100, decTot))
                Pami = Pami - o1
                Pami = My_Formati(Pami, decTot)
                Dim descri As String = Rows1.Item(2, I).Value
                Dim Lardes As Integer = 29
                Dim Cantida As String = ""
                Dim Tipcant As String = "I"
                ' Column 0 is formatted with no decimals. Column 1 is sent only when Fis1 is set,
                ' cut to 13 characters; otherwise an empty string takes its place.
                Dim pre1 As String = My_Formati(Rows1.Item(0, I).Value, 0)
                If Fis1 Then
                    Cantida = Left(Rows1.Item(1, I).Value, 13)
                End If
                If UCase(Rows1(6, I).Value) <> DevUniMedidaStr(0) Then
                    Tipcant = "F"
                    pre1 = My_Formati(Rows1.Item(0, I).Value, 3)
                End If
                Resp = 0

                ' Descriptions are cut to 29 characters; shorter ones pass unchanged.
                descri = Left(descri, Lardes)
                Dim deciT As Short = decTot
                ' Any dot in the price text becomes a comma, so a formatted 90.00 goes out as
                ' 90,00.
                Dim pre2 As String = Replace(My_Formati(Pami, 2), ".", ",")
                moneda = "%"
                ' Zero is formatted as 00.00 with commas stripped; on a comma-decimal locale this
                ' gives 0000, the same text the surcharge line sends as a literal.
                Dim Cednum As String = Replace(Format(0, "00.00"), ",", "")

                Resp = Bematech_FI_VendeArticulo(Cantida, descri, ivaTipo, Tipcant, pre1, deciT, pre2, moneda, Cednum)

                ' A result of 1 is success. The values -2 and -3 get their own messages, and any
                ' other value gets a generic one. Every non-1 value is caught by the check below,
                ' which cancels the note and returns False, so one bad row stops the whole
                ' document.
                If Resp = 1 Then
                    PFNerror = False
                ElseIf Resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True

                ElseIf Resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()

                    PFNerror = True
                    Return False
                End If
            Next

            ' The surcharge is sent as one extra item whose description carries prRec. For
            ' example, a prRec of 10 and a Tot_Recargo of 12.5 give SERVICIO (10.00 %) priced at
            ' 12,50; the separator inside the parentheses follows the locale.
            If Tot_Recargo > 0 Then
                Dim pj As String = Format(CDbl(prRec), "00.00")
                If Resp <> 1 Then
                    PFNerror = True
                End If
                Resp = 0
                Dim Codigo As String = "Ser"
                Dim cimal As String = "SERVICIO (" & pj & " %)"
                Dim ixa As String = "II"
                Dim icfi As String = "I"
                Dim ccn1 As String = 1
                Dim deci As Integer = 2
                Dim rec1 As String = Replace(Format(Tot_Recargo, "0.00"), ".", ",")

                moneda = "%"

                Dim pre3 As String = "0000"

                ' Uses the same item call and error handling as the rows: any result other than 1
                ' cancels the note and returns False.
                Resp = Bematech_FI_VendeArticulo(Codigo, cimal, ixa, icfi, ccn1, deci, rec1, moneda, pre3)

                If Resp = 1 Then
                    PFNerror = False
                ElseIf Resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True

                ElseIf Resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()

                    PFNerror = True
                    Return False
                End If
            End If
            ' Zero is sent when there is no foreign-currency tax, so the closing always starts
            ' through this call. A failure or exception sets PFNerror.
            Try
                ' Formatting with 0.00 rounds to two places, so 3.456 goes out as 3.46 on a
                ' dot-decimal locale.
                If NmontoIGTF > 0 Then
                    Dim TotAle As String = Format(NmontoIGTF, "0.00")
                    Resp = Bematech_FI_IniciaCierreCuponIGTF(TotAle)
                Else
                    Dim TotAle As String = 0
                    Resp = Bematech_FI_IniciaCierreCuponIGTF(TotAle)
                End If
                ' This inner Try only records a failure and does not return. The payment step
                ' still runs, and the flag is acted on at the check after payment.
                If Resp <> 1 Then PFNerror = True
            Catch ex As Exception
                PFNerror = True
            End Try

            Resp = 0
            ' Cond_pago chooses credit terms. With no IGTF amount, a single CREDITO payment of
            ' Mipago1 is registered, described as Vence followed by FechaVence. With an IGTF
            ' amount, or when Cond_pago is False, payment goes through Bm_MediosdePagos, and its
            ' True result becomes Resp 1. Each payment command is followed by a 50-millisecond
            ' pause.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then 'Efectuando el pago del monto Imponible antes..... IGTF
                    Pap1 = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                    If Pap1 Then
                        Resp = 1
                    End If
                Else
                    Dim Dato1 As String = "CREDITO"
                    Dim Dato2 As String = Format(Mipago1, "0.00")
                    Dim Dato3 As String = "Vence " & FechaVence

                    Resp = Bematech_FI_EfectuaFormaPagoDescripcionForma(Dato1, Dato2, Dato3)

                    Threading.Thread.Sleep(50)

                End If


            Else
                Pap1 = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Threading.Thread.Sleep(50)
                If Pap1 Then
                    Resp = 1
                End If
            End If
            'Verificamos el resultado del pago
            If Resp <> 1 Then
                PFNerror = True
            End If
            ' Catches a failed payment as well as a failed closing start, since both leave
            ' PFNerror True; the message title shows the payment result code.
            If PFNerror Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & Resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            msgFiscal.Length = 0
            msgFiscal.Length = 0
            ' The footer is built in this order: discount line, exchange-rate line, mensajeNuevo
            ' with PedNum, extra payment data, then transport text. Only the first two pieces end
            ' with a line break; the rest are appended directly.
            If prdes > 0 Then
                Dim prd As String = Format(CDbl(prdes), "00.00")
                ' Each footer piece is cut to 38 characters after being built, so any text past
                ' that point is dropped.
                msgFiscal.Append(Left("Descuento Global: % " & prd & " - " & Tot_Desc, 38) & vbNewLine)
            End If
            If Fis8 Then
                msgFiscal.Append(Left(ColetillaTasaCambioFiscal(MontoTotalPropio), 38) & vbNewLine)
            End If

            ' Visual Basic treats Nothing as an empty string in this comparison, so an empty
            ' mensajeNuevo is skipped too. PedNum is added after two spaces, before the cut.
            If mensajeNuevo <> Nothing Then
                msgFiscal.Append(Left(mensajeNuevo & "  " & PedNum, 38))
            End If

            ' The output of BM_ExtraDatosdePagos is appended whole, without the 38-character cut
            ' applied to the other pieces.
            Dim extraPago As String = BM_ExtraDatosdePagos(MontosPagadosDet)
            If extraPago <> "" Then
                msgFiscal.Append(extraPago)
            End If

            ' Transporte gets at most two 38-character chunks: a 90-character text prints
            ' characters 1 to 38 and 39 to 76, and the last 14 are dropped.
            If Transporte <> Nothing Then
                msgFiscal.Append(Left(Transporte, 38))
                If Transporte.Length > 38 Then
                    msgFiscal.Append(Mid(Transporte, 39, 38))
                End If

            End If
            Resp = 0
            Dim u1 As String = msgFiscal.ToString
            ' The whole footer goes in one call; only a result of 1 lets the method report
            ' success.
            Resp = Bematech_FI_FinalizarCierreCupon(u1)


            'Verificamos el estado de la impresora
            If Resp <> 1 Then
                PFNerror = True
            End If
            If PFNerror Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & Resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            If PFNerror = False Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            ' Any exception inside the Try, such as a grid cell that cannot convert to a number,
            ' shows its message plus a cancel notice, cancels the document and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Issues a sales document from the same grid. A non-empty cii opens it with cii, clinti, and
    ''' diri joined to tili by a space; otherwise a coupon opens with an empty string. Unlike the
    ''' credit note, item prices go out undiscounted and prdes is applied once, as a percentage, at
    ''' the start of the closing. The footer also carries an operator line and FisMsgDynamic, and
    ''' BM_RJ11 is called only after a successful finish.
    ''' </summary>
    Friend Function BM_Legal2100(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal NmontoIGTF As Double) As Boolean

        Dim Rows1 As DataGridView = Obji
        Dim Pami As Double
        Dim msgFiscal As New StringBuilder
        Dim ccond As String
        PFNerror = False
        Dim Resp As Integer
        Dim ivaTipo As String
        Dim Pap1 As Boolean = BM_Papel()
        If Pap1 Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror Then 'SI NO RESPONDE LA IMPRESORA....
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If
        Pap1 = False

        Resp = 0
        Dim o2 As String

        ' An empty cii equals Nothing in Visual Basic, so it also takes the coupon path.
        If cii <> Nothing Then
            o2 = diri & " " & tili
            Resp = Bematech_FI_AbreComprobanteDeVentaEx(cii, clinti, o2)
        Else
            o2 = ""
            Resp = Bematech_FI_AbreCupon(o2)
        End If
        ' As in the credit note, a failed opening returns without a message or a cancel.
        If Resp <> 1 Then
            PFNerror = True
            Return False
        End If
        ' Runs only after a successful opening, and outside the Try, so an exception here reaches
        ' the caller directly.
        BM_NumeroFCT()
        Try
            Dim I As Integer
            For I = 0 To Rows1.Rows.Count - 1

                If Rows1.Item(5, I).Value = DevTaxNameSTR(0) Then 'SIN IVA
                    ivaTipo = "II"
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(1) Then
                    ivaTipo = Format(Iva1, "00.00")
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(2) Then
                    ivaTipo = Format(Iva2, "00.00")
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(3) Then
                    ivaTipo = Format(Iva3, "00.00")
                ElseIf Rows1.Item(5, I).Value = DevTaxNameSTR(5) Then 'EXCENTO
                    ivaTipo = "PP"
                Else
                    ivaTipo = "II" 'sin iva
                End If
                ' Column 3 is only passed through My_Formati with decTot here; no per-item
                ' discount is taken off.
                Pami = Rows1.Item(3, I).Value
                Pami = My_Formati(Pami, decTot)

                Dim descri As String = Rows1.Item(2, I).Value
                Dim Lardes As Integer = 29
                Dim Cantida As String = ""
                Dim Tipcant As String = "I"
                Dim pre1 As String = My_Formati(Rows1.Item(0, I).Value, 0)
                If Fis1 Then
                    Cantida = Left(Rows1.Item(1, I).Value, 13)
                End If
                If UCase(Rows1(6, I).Value) <> DevUniMedidaStr(0) Then
                    Tipcant = "F"
                    pre1 = My_Formati(Rows1.Item(0, I).Value, 3)
                End If
                Resp = 0
                Dim moneda As String

                descri = Left(descri, Lardes)
                Dim deciT As Short = decTot
                Dim pre2 As String = Replace(My_Formati(Pami, 2), ".", ",")
                moneda = "%"
                Dim Cednum As String = Replace(Format(0, "00.00"), ",", "")

                Resp = Bematech_FI_VendeArticulo(Cantida, descri, ivaTipo, Tipcant, pre1, deciT, pre2, moneda, Cednum)

                If Resp = 1 Then
                    PFNerror = False
                ElseIf Resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True

                ElseIf Resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()

                    PFNerror = True
                    Return False
                End If
            Next

            If Tot_Recargo > 0 Then
                Dim pj As String = Format(CDbl(prRec), "00.00")
                If Resp <> 1 Then
                    PFNerror = True
                End If
                Resp = 0
                Dim Codigo As String = "Ser"
                Dim cimal As String = "SERVICIO (" & pj & " %)"
                Dim ixa As String = "II"
                Dim icfi As String = "I"
                Dim ccn1 As String = 1
                Dim deci As Integer = 2
                Dim rec1 As String = Replace(Format(Tot_Recargo, "0.00"), ".", ",")
                Dim moneda As String

                moneda = "%"

                Dim pre3 As String = "0000"

                Resp = Bematech_FI_VendeArticulo(Codigo, cimal, ixa, icfi, ccn1, deci, rec1, moneda, pre3)

                If Resp = 1 Then
                    PFNerror = False
                ElseIf Resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True

                ElseIf Resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()

                    PFNerror = True
                    Return False
                End If
            End If

            Resp = 0

            ' A prdes of 5 formats as 05.00; with commas removed, a comma-decimal locale sends
            ' 0500 together with D and %. When prdes is 0, no closing-start call is made here and
            ' the code goes straight to payment.
            If prdes > 0 Then
                Dim prD As String = (Format(CDbl(prdes), "00.00"))
                Dim tipo As String = "D"
                Dim moneda As String
                moneda = "%"
                Dim DescMonto As String = Replace(prD, ",", "")

                ' A failed call only sets the flag; payment still runs, and the check after
                ' payment cancels the document.
                Resp = Bematech_FI_IniciaCierreCupon(tipo, moneda, DescMonto)
                If Resp <> 1 Then
                    PFNerror = True
                End If
            End If

            Resp = 0
            ' Payment selection matches the credit note: CREDITO with the due-date text when
            ' Cond_pago is True and NmontoIGTF is 0, Bm_MediosdePagos otherwise. This method
            ' passes NmontoIGTF only to Bm_MediosdePagos.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then 'Efectuando el pago del monto Imponible antes..... IGTF
                    Pap1 = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                    If Pap1 Then
                        Resp = 1
                    End If
                Else
                    Dim Dato1 As String = "CREDITO"
                    Dim Dato2 As String = Format(Mipago1, "0.00")
                    Dim Dato3 As String = "Vence " & FechaVence

                    Resp = Bematech_FI_EfectuaFormaPagoDescripcionForma(Dato1, Dato2, Dato3)

                    Threading.Thread.Sleep(50)
                End If
            Else
                Pap1 = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Threading.Thread.Sleep(50)
                If Pap1 Then
                    Resp = 1
                End If
            End If
            If Resp <> 1 Then
                PFNerror = True
            End If
            If PFNerror Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & Resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            ' The footer is rebuilt from empty: exchange-rate line, operator line, mensajeNuevo
            ' with PedNum, extra payment data, FisMsgDynamic, then Transporte.
            msgFiscal.Length = 0

            If Fis8 Then
                msgFiscal.Append(Left(ColetillaTasaCambioFiscal(MontoTotalPropio), 38) & vbNewLine)
            End If
            ' The operator line counts the Operador: prefix within its 38 characters.
            If OperadorDiariodeTurno <> "" Then
                msgFiscal.Append(Left("Operador: " & OperadorDiariodeTurno, 38) & vbNewLine)
            End If
            If mensajeNuevo <> Nothing Then
                msgFiscal.Append(Left(mensajeNuevo & "  " & PedNum, 38))
            End If
            Dim extraPago As String = BM_ExtraDatosdePagos(MontosPagadosDet)
            If extraPago <> "" Then
                msgFiscal.Append(extraPago)
            End If
            ' FisMsgDynamic prints only when longer than 2 characters and is chunked like
            ' Transporte, so at most 76 of its characters appear.
            If FisMsgDynamic.Length > 2 Then
                msgFiscal.Append(Left(FisMsgDynamic.ToString, 38))
                If FisMsgDynamic.Length > 38 Then
                    msgFiscal.Append(Mid(FisMsgDynamic.ToString, 39, 38))
                End If
            End If

            If Transporte <> Nothing Then
                msgFiscal.Append(Left(Transporte, 38))
                If Transporte.Length > 38 Then
                    msgFiscal.Append(Mid(Transporte, 39, 38))
                End If
            End If
            Resp = 0
            Dim u1 As String = msgFiscal.ToString
            ' The whole footer goes in one call, and only a result of 1 leads to success.
            Resp = Bematech_FI_FinalizarCierreCupon(u1)


            'Verificamos el estado de la impresora
            If Resp <> 1 Then
                PFNerror = True
            End If
            If PFNerror Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & Resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            If PFNerror = False Then
                ' BM_RJ11 runs only on this success path, after the footer call returned 1, and
                ' never after a cancel.
                BM_RJ11()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            ' Any exception inside the Try shows its message plus a cancel notice, cancels the
            ' document and returns False, leaving PFNerror True.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally
        End Try
    End Function
End Class
